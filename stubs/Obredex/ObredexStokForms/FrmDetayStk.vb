' Stand-in for the maker's library (ObredexStokForms): FrmDetayStk, the details of a stock: its
' card (code, name, unit) and its movements (STKHAR, newest first) with the running direction
' (in / out), depot, quantity and price.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexStokForms

    Public Class FrmDetayStk
        Inherits DevExpress.XtraEditors.XtraForm

        Public ReadOnly lblKart As New Label With {.Dock = DockStyle.Top, .Height = 24}
        Public ReadOnly GridControl1 As New GridControl With {.Dock = DockStyle.Fill}
        Public ReadOnly GridView1 As New GridView

        ''' <summary>Shows the details of stock stkKod.</summary>
        Public Sub New(stkKod As String)
            Text = "Stok Detay - " & stkKod
            ClientSize = New Size(640, 400)
            GridView1.OptionsBehavior.Editable = False
            GridControl1.MainView = GridView1
            Controls.Add(GridControl1)
            Controls.Add(lblKart)
            Dim kart = Vt.Tablo(Islemler.Command, "SELECT STKCINSI, STKBIRIM FROM " & Islemler.SirketName & "..STKKART WHERE STKKOD=@p0", stkKod)
            lblKart.Text = stkKod & If(kart.Rows.Count = 0, "", " - " & kart.Rows(0)("STKCINSI").ToString.Trim & " (" & kart.Rows(0)("STKBIRIM").ToString.Trim & ")")
            GridControl1.DataSource = Vt.Tablo(Islemler.Command, "SELECT STKHARTAR, CASE STKHARGCFLAG WHEN 1 THEN 'Giriş' ELSE 'Çıkış' END AS YON, STKHARDEPOKOD, STKHARCARKOD, STKHARMIKTAR, STKHARFIYAT, STKHARDOVKOD " &
                                               "FROM " & Islemler.SirketName & "..STKHAR WHERE STKHARSTKKOD=@p0 ORDER BY STKHARTAR DESC, STKHARREFNO DESC", stkKod)
        End Sub

    End Class

End Namespace
