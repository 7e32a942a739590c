' Stand-in for the maker's library (ObredexComponents): userOdemePlan, the payment plan of a
' document (TODEMEPLAN rows: payment method, currency, due date, amount, note) in a grid.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Enums

Namespace ObredexComponents

    Public Class userOdemePlan
        Inherits DevExpress.XtraEditors.XtraUserControl

        ''' <summary>The plan's rows: ODETIP, ODEDOVKOD, ODEVADETAR, ODETUTAR, ODEACIKLAMA.</summary>
        Public ReadOnly GridViewOdemePlan As New GridView
        Private ReadOnly _grid As New GridControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            GridViewOdemePlan.Columns.AddRange({
                New GridColumn With {.FieldName = "ODETIP", .Caption = "Ödeme Şekli", .Visible = True},
                New GridColumn With {.FieldName = "ODEDOVKOD", .Caption = "Döviz Kodu", .Visible = True},
                New GridColumn With {.FieldName = "ODEVADETAR", .Caption = "Vade Tarihi", .Visible = True},
                New GridColumn With {.FieldName = "ODETUTAR", .Caption = "Tutar", .Visible = True},
                New GridColumn With {.FieldName = "ODEACIKLAMA", .Caption = "Açıklama", .Visible = True}})
            _grid.MainView = GridViewOdemePlan
            Controls.Add(_grid)
        End Sub

        ''' <summary>Loads the plan of record refNo of the module (TODEMEPLAN); refNo 0 = a new, empty plan.</summary>
        Public Sub Doldur(kaynak As Moduller, refNo As Integer)
            Throw New NotImplementedException()
        End Sub

        ''' <summary>Replaces the stored plan of record refNo with the grid's rows, on the caller's command (inside its transaction).</summary>
        Public Sub Kaydet(refNo As Integer, kaynak As Moduller, command As SqlCommand)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
