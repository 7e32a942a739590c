' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Models.ModelSatinalmaGrup):
' TALEP, a purchase requisition line as ManegeSatinalma.CreateTalep takes it.
Namespace ObredexCommon.Obredex.Data.PrileZo.Models.ModelSatinalmaGrup

    Public Class TALEP
        Public Property TALACIKLAMA As String
        Public Property TALBIRIMAMIRI As String
        Public Property TALDEPO As String
        Public Property TALDOVTUR As String
        Public Property TALFIYAT As Decimal
        Public Property TALKODTIP As Integer
        Public Property TALMIKTAR As Decimal
        Public Property TALMIKTAR2 As Decimal
        Public Property TALSTKKOD As String
        Public Property TALSTKCINS As String
        Public Property TALSTKBRM As String
        Public Property TALTALEPEDEN As String
        Public Property TALTAR As Date
        Public Property TALTALEPTAR As Date
        ''' <summary>Module of the source record (a Moduller value).</summary>
        Public Property TALKAYNAK As Integer
        Public Property TALKAYNAKID As Integer
        Public Property TALONCARKOD As String
        Public Property TALONCARUNVAN As String
        Public Property TALONCARTIP As String
    End Class

End Namespace
