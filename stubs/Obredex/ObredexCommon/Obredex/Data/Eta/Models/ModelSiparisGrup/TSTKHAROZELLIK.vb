' Stand-in for the maker's library (ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup):
' TSTKHAROZELLIK, an attribute of a stock on a document line (columns of TSTKHAROZELLIK).
Namespace ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup

    Public Class TSTKHAROZELLIK
        Public Property STKFISID As Integer
        Public Property STKHAROZSTKKOD As String
        Public Property STKHARDEGER As String
        Public Property STKHARDEGER2 As String
        Public Property STKHARDEGER3 As String
        Public Property STKHARDEGER4 As String
        Public Property STKHARDEGER5 As String
        Public Property STKHAROZELLIK As String
        Public Property STKMODUL As Integer
    End Class

End Namespace
