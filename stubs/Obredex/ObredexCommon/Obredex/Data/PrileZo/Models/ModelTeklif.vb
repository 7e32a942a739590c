' Stand-in for the maker's library (ObredexCommon.Obredex.Data.PrileZo.Models.ModelTeklif): the
' quotation models ManageTeklif takes: the header's key fields (TTEKFIS) and the extra rows of the
' header (TTEKFISTOPLAM) and of the lines (TTEKHARTOPLAM).
Namespace ObredexCommon.Obredex.Data.PrileZo.Models.ModelTeklif

    Public Class TTEKFIS
        Public Property TEKFISID As Integer
        Public Property TEKFISTAR As Date
        ''' <summary>Source module (a Moduller value: 101 sales, 125 service).</summary>
        Public Property TEKFISKAYNAK As Integer
        Public Property TEKFISCARKOD As String
        Public Property TEKFISEVRAKNO As String
        Public Property TEKFISEVRAKNO2 As String
    End Class

    ''' <summary>A row of TTEKFISTOPLAM (its TFTREFNO is the header's TEKFISID).</summary>
    Public Class TTEKFISTOPLAM
        ''' <summary>A TekFisTopKonu value.</summary>
        Public Property TFTKONU As Integer
        Public Property TFTBASLIK As String
        Public Property TFTACIKLAMA1 As String
        Public Property TFTTAMSAYI1 As Integer
        Public Property TFTTUTAR As Decimal
    End Class

    ''' <summary>A row of TTEKHARTOPLAM.</summary>
    Public Class TTEKHARTOPLAM
        ''' <summary>The line's TEKHARID.</summary>
        Public Property THTREFNO As Integer
        ''' <summary>The header's TEKFISID.</summary>
        Public Property THTTIPI As Integer
        Public Property THTTAR As Date
        ''' <summary>A TekHarTopKonu value.</summary>
        Public Property THTKONU As Integer
        Public Property THTBASLIK As String
        Public Property THTACIKLAMA1 As String
        Public Property THTSAYI1 As Decimal
    End Class

End Namespace
