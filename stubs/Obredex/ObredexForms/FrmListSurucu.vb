' Stand-in for the maker's library (ObredexForms): FrmListSurucu, the driver list. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListSurucu
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the drivers.</summary>
        Public Sub New(formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property Surucukod As String
            Public Property SurucuAdi As String
            Public Property SurucuSoyadi As String
            Public Property SurucuKimlikNo As String
            Public Property SurucuAracPlaka As String
        End Class

    End Class

End Namespace
