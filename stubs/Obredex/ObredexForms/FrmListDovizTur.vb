' Stand-in for the maker's library (ObredexForms): FrmListDovizTur, the list of currency rate kinds
' (buying, selling ...). In pick mode (formDialog) a double-click or Enter on a row adds it to
' Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListDovizTur
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the rate kinds, in pick mode.</summary>
        Public Sub New()
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property DovTurKod As String
        End Class

    End Class

End Namespace
