' Stand-in for the maker's library (ObredexForms): FrmListTasiyici, the carrier list. In pick mode
' (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexForms

    Public Class FrmListTasiyici
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the carriers.</summary>
        Public Sub New(formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property TasKod As String
            Public Property TasUnvan As String
            ''' <summary>Tax number.</summary>
            Public Property TasVerHesNo As String
            ''' <summary>TC identity number.</summary>
            Public Property TasTcKimlikNo As String
            ''' <summary>Vehicle plate.</summary>
            Public Property TasEkChar1 As String
        End Class

    End Class

End Namespace
