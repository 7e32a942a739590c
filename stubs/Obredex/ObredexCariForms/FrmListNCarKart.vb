' Stand-in for the maker's library (ObredexCariForms): FrmListNCarKart, the customer list of the
' host application (TBLCASABIT, Logo/OneWare) on ObredexForms.ListeFormu; txtAra is looked for in
' "code name", as the callers' own search does. In pick mode (formDialog) a double-click or Enter
' on a row adds it to Result and closes with OK.

Namespace ObredexCariForms

    Public Class FrmListNCarKart
        Inherits ObredexForms.ListeFormu

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the host application's customers.</summary>
        Public Sub New(formDialog As Boolean)
            MyBase.New("Cari Kartlar", formDialog, "SELECT CARI_KOD, ISNULL(CARI_ISIM, '') AS CARI_ISIM, ISNULL(CARI_IL, '') AS CARI_IL, ISNULL(VERGI_NUMARASI, '') AS VERGI_NUMARASI FROM TBLCASABIT WITH(NOLOCK) WHERE 1=1",
                       "CARI_KOD + ' ' + ISNULL(CARI_ISIM, '')", "CARI_KOD", "CARI_KOD|Cari Kodu", "CARI_ISIM|Cari Adı", "CARI_IL|İl", "VERGI_NUMARASI|Vergi No")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.CARI_KOD = Metin(satir, "CARI_KOD")})
        End Sub

        Public Class IResult
            Public Property CARI_KOD As String
        End Class

    End Class

End Namespace
