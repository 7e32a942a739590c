' Stand-in for the maker's library (ObredexCariForms): FrmListNCarKart, the customer list of the
' host application (TBLCASABIT, Logo/OneWare). In pick mode (formDialog) a double-click or Enter on
' a row adds it to Result and closes with OK.

Namespace ObredexCariForms

    Public Class FrmListNCarKart
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>The search box; a caller may fill it before the list opens.</summary>
        Public txtAra As New DevExpress.XtraEditors.TextEdit

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the host application's customers.</summary>
        Public Sub New(formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            Public Property CARI_KOD As String
        End Class

    End Class

End Namespace
