' Stand-in for the maker's library (ObredexCommon.Obredex.Editors): HaneBoy, which gives grid
' columns and editors the number of decimal places they show.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Namespace ObredexCommon.Obredex.Editors

    Public Class HaneBoy

        Public Enum ButtonType
            None
            ''' <summary>The cell edits with a calculator.</summary>
            Calc
        End Enum

        ''' <summary>
        ''' Shows the column's numbers with this many decimals; Calc edits them with a
        ''' calculator (the column's own calculator editor, when it has one).
        ''' </summary>
        Public Shared Sub Column(kolon As GridColumn, hane As Integer, buton As ButtonType)
            kolon.DisplayFormat.FormatType = FormatType.Numeric
            kolon.DisplayFormat.FormatString = "n" & hane
            If buton = ButtonType.Calc Then
                Dim hesap = If(TryCast(kolon.ColumnEdit, RepositoryItemCalcEdit), New RepositoryItemCalcEdit)
                Column(hesap, hane)
                kolon.ColumnEdit = hesap
            End If
        End Sub

        ''' <summary>Shows and edits the editor's numbers with this many decimals.</summary>
        Public Shared Sub Column(editor As RepositoryItem, hane As Integer)
            editor.DisplayFormat.FormatType = FormatType.Numeric
            editor.DisplayFormat.FormatString = "n" & hane
            editor.EditFormat.FormatType = FormatType.Numeric
            editor.EditFormat.FormatString = "n" & hane
        End Sub

    End Class

End Namespace
