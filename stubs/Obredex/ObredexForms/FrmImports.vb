' Stand-in for the maker's library (ObredexForms): FrmImports, the import window: reads lines from a
' file into the given grid.
Imports ObredexCommon.Obredex.Enums

Namespace ObredexForms

    Public Class FrmImports
        Inherits DevExpress.XtraEditors.XtraForm

        ''' <summary>Imports lines into view for the module's document.</summary>
        Public Sub New(view As DevExpress.XtraGrid.Views.Grid.GridView, modul As Moduller)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
