' Stand-in for the maker's library (ObredexForms): FrmListOzkod, the list of a module's defined
' special codes (TOZELKOD of one module and slot) on ListeFormu. In pick mode a double-click or
' Enter on a row adds it to Result and closes with OK.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Namespace ObredexForms

    Public Class FrmListOzkod
        Inherits ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the special codes of the module's slot sira (1-3 header codes, 9 the line code), in pick mode.</summary>
        Public Sub New(sira As Integer, modul As Moduller)
            MyBase.New("Özel Kodlar", True, "SELECT OZKKOD, OZKACIKLAMA FROM " & Islemler.SirketName & "..TOZELKOD WITH(NOLOCK) WHERE OZKMODUL=@modul AND OZKSAHA=@saha",
                       "OZKKOD + ' ' + OZKACIKLAMA", "OZKKOD", "OZKKOD|Özel Kod", "OZKACIKLAMA|Açıklama")
            Parametreler("@modul") = CInt(modul)
            Parametreler("@saha") = sira
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.OzKod = Metin(satir, "OZKKOD")})
        End Sub

        Public Class IResult
            Public Property OzKod As String
        End Class

    End Class

End Namespace
