' Stand-in for the maker's library (ObredexCariForms): FrmListPotKart, the prospect card list. In
' pick mode (formDialog) a double-click or Enter on a row adds it to Result and closes with OK.

Namespace ObredexCariForms

    Public Class FrmListPotKart
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Which prospects: all, or those of quotations.</summary>
        Public Enum PotType
            Tum
            Teklif
        End Enum

        ''' <summary>The search box; a caller may fill it before the list opens.</summary>
        Public txtAra As New DevExpress.XtraEditors.TextEdit

        ''' <summary>The rows chosen in pick mode (callers read the first).</summary>
        Public Result As New List(Of IResult)

        ''' <summary>Lists the prospect cards (SATKART) of kind tip.</summary>
        Public Sub New(tip As PotType, formDialog As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Class IResult
            ''' <summary>Prospect code.</summary>
            Public Property SatKod As String
        End Class

    End Class

End Namespace
