' Stand-in for the maker's library (ObredexCommon.Obredex.Params.ParamList): Parametre, how the
' parameter classes read a parameter: the row (group, name) of the company's TPARAMETRE, read on
' each access; no row means the default, 0 or "".
Namespace ObredexCommon.Obredex.Params.ParamList

    Friend Module Parametre

        Friend Function Metin(grup As String, ad As String) As String
            Dim deger = Vt.Deger(Islemler.Command, "SELECT PRMDEGER FROM " & Islemler.SirketName & "..TPARAMETRE WHERE PRMGRUP=@p0 AND PRMAD=@p1", grup, ad)
            Return If(deger Is Nothing, "", deger.ToString.Trim)
        End Function

        Friend Function Sayi(grup As String, ad As String) As Integer
            Dim deger = Metin(grup, ad)
            Return If(deger = "", 0, CInt(deger))
        End Function

    End Module

End Namespace
