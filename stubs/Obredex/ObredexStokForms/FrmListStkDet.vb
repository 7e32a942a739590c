' Stand-in for the maker's library (ObredexStokForms): FrmListStkDet, the list of stocks' other
' codes (identical or similar). In pick mode (formDialog) a double-click or Enter on a row adds it
' to Result and closes with OK.
Imports ObredexCommon.Obredex.Enums.Eta

Namespace ObredexStokForms

    Public Class FrmListStkDet
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the other codes of kind tip (STKDETAY).</summary>
        Public Sub New(tip As StokDetayTip, formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Lists the other codes of kind tip of stock stkKod.</summary>
        Public Sub New(stkKod As String, tip As StokDetayTip, formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property DetayKod As String
        End Class

    End Class

End Namespace
