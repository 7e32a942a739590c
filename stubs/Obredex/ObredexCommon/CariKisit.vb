' Stand-in for the maker's library (ObredexCommon): CariKisit, the signed-in user's restriction on
' which customer cards (CARKART) he may see: the CARKOD rows of TCARIKISIT under his user code.
Namespace ObredexCommon

    Public Class CariKisit

        ''' <summary>
        ''' The SQL condition callers append after "WHERE 1=1 " on CARKART: "" when the user has no
        ''' rows in TCARIKISIT, otherwise " AND CARKOD IN (his codes)". The fragment goes into the
        ''' caller's text, so the user code is written into it as a quoted literal.
        ''' </summary>
        Public Shared Function Sorgu() As String
            If CInt(Vt.Deger(Islemler.Command, "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TCARIKISIT WHERE KULKOD=@p0", Islemler.KulKod)) = 0 Then Return ""
            Return " AND CARKOD IN (SELECT CARKOD FROM " & Islemler.SirketName & "..TCARIKISIT WHERE KULKOD='" & Islemler.KulKod.Replace("'", "''") & "')"
        End Function

    End Class

End Namespace
