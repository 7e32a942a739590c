' Stand-in for the maker's library (ObredexComponents): userStokBakiye, the balances of a stock per
' depot, in a grid: the stock movements (STKHAR) in minus out, by depot.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexComponents

    Public Class userStokBakiye
        Inherits DevExpress.XtraEditors.XtraUserControl

        Public ReadOnly GridView1 As New GridView
        Private ReadOnly _grid As New GridControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            GridView1.Columns.AddRange({
                New GridColumn With {.FieldName = "DEPKOD", .Caption = "Depo", .Visible = True},
                New GridColumn With {.FieldName = "DEPADI", .Caption = "Depo Adı", .Visible = True},
                New GridColumn With {.FieldName = "BAKIYE", .Caption = "Bakiye", .Visible = True}})
            GridView1.OptionsBehavior.Editable = False
            GridView1.OptionsView.ShowGroupPanel = False
            _grid.MainView = GridView1
            Controls.Add(_grid)
        End Sub

        ''' <summary>Shows the balances of stock stkKod per depot ("" clears the grid).</summary>
        Public Sub Getir(stkKod As String)
            If If(stkKod, "").Trim = "" Then
                _grid.DataSource = Nothing
                Return
            End If
            _grid.DataSource = Vt.Tablo(Islemler.Command, "SELECT H.STKHARDEPOKOD AS DEPKOD, ISNULL(MAX(D.DEPADI),'') AS DEPADI,
SUM(CASE WHEN H.STKHARGCFLAG=1 THEN H.STKHARMIKTAR WHEN H.STKHARGCFLAG=2 THEN -H.STKHARMIKTAR ELSE 0 END) AS BAKIYE
FROM " & Islemler.SirketName & "..STKHAR H LEFT JOIN " & Islemler.SirketName & "..DEPO D ON D.DEPKOD=H.STKHARDEPOKOD
WHERE H.STKHARSTKKOD=@p0 GROUP BY H.STKHARDEPOKOD ORDER BY H.STKHARDEPOKOD", stkKod.Trim)
        End Sub

    End Class

End Namespace
