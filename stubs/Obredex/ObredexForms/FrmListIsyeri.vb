' Stand-in for the maker's library (ObredexForms): FrmListIsyeri, the workplace list. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListIsyeri
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the workplaces.</summary>
        Public Sub New(formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property ISYKOD As String
        End Class

    End Class

End Namespace
