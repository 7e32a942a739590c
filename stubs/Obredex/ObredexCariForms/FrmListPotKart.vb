' Stand-in for the maker's library (ObredexCariForms): FrmListPotKart, the prospect card list
' (SATKART) on ObredexForms.ListeFormu; txtAra is looked for in the code followed by the title, as
' the callers' own searches do. In pick mode (formDialog) a double-click or Enter on a row adds it
' to Result and closes with OK.
Imports ObredexCommon

Namespace ObredexCariForms

    Public Class FrmListPotKart
        Inherits ObredexForms.ListeFormu

        ''' <summary>Which prospects: all, or those of quotations.</summary>
        Public Enum PotType
            Tum
            Teklif
        End Enum

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>
        ''' Lists the prospect cards (SATKART). Both kinds list every prospect: SATKART keeps no kind,
        ''' and the Teklif callers (FrmTekSatFiyat) open this list for the matches they counted
        ''' over the whole table.
        ''' </summary>
        Public Sub New(tip As PotType, formDialog As Boolean)
            MyBase.New("Potansiyel Cari Kartlar", formDialog, "SELECT SATKOD, SATUNVAN, SATYETKILI FROM " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE 1=1",
                       "SATKOD + SATUNVAN", "SATKOD", "SATKOD|Kodu", "SATUNVAN|Ünvan", "SATYETKILI|Yetkili")
        End Sub

        Protected Overrides Sub Sec(satir As DataRow)
            Result.Add(New IResult With {.SatKod = Metin(satir, "SATKOD")})
        End Sub

        Public Class IResult
            ''' <summary>Prospect code.</summary>
            Public Property SatKod As String
        End Class

    End Class

End Namespace
