' Stand-in for the maker's library (ObredexOrderForms): FrmSiparis, the sales order. The order module
' is not part of this program: the stand-in shows an order read-only, its header (SIPFIS) and
' its lines (SIPHAR).
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexOrderForms

    Public Class FrmSiparis
        Inherits DevExpress.XtraEditors.XtraForm

        Public ReadOnly txtEvrakNo As New TextBox With {.Location = New Point(100, 10), .Width = 160, .ReadOnly = True}
        Public ReadOnly txtTarih As New TextBox With {.Location = New Point(380, 10), .Width = 160, .ReadOnly = True}
        Public ReadOnly txtCari As New TextBox With {.Location = New Point(100, 38), .Width = 440, .ReadOnly = True}
        Public ReadOnly txtGenelToplam As New TextBox With {.Location = New Point(100, 66), .Width = 160, .ReadOnly = True}
        Public ReadOnly GridControl1 As New GridControl With {.Location = New Point(12, 98), .Size = New Size(616, 250), .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom}
        Public ReadOnly GridView1 As New GridView

        ''' <summary>Opens the order form.</summary>
        Public Sub New()
            Text = "Satış Siparişi"
            ClientSize = New Size(640, 360)
            For Each k In {"Sipariş No|12|13", "Tarih|300|13", "Müşteri|12|41", "Genel Toplam|12|69"}
                Dim p = k.Split("|"c)
                Controls.Add(New Label With {.Text = p(0), .Location = New Point(CInt(p(1)), CInt(p(2))), .AutoSize = True})
            Next
            Controls.AddRange({txtEvrakNo, txtTarih, txtCari, txtGenelToplam, GridControl1})
            GridControl1.MainView = GridView1
            GridView1.OptionsBehavior.Editable = False
            GridView1.OptionsView.ShowGroupPanel = False
            For Each k In {"SIPHARSIRANO|Sıra", "SIPHARSTKKOD|Kod", "SIPHARSTKCINS|Cinsi", "SIPHARMIKTAR|Miktar", "SIPHARSTKBRM|Birim", "SIPHARFIYAT|Fiyat", "SIPHARTUTAR|Tutar"}
                Dim p = k.Split("|"c)
                GridView1.Columns.Add(New GridColumn With {.FieldName = p(0), .Name = "col" & p(0), .Caption = p(1), .Visible = True})
            Next
        End Sub

        ''' <summary>Loads order refNo (SIPFISREFNO); tells so when there is none.</summary>
        Public Sub Eski(refNo As Integer)
            Dim fis = Vt.Tablo(Islemler.Command, "SELECT SIPFISEVRAKNO, SIPFISTAR, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGENTOPLAM FROM " & Islemler.SirketName & "..SIPFIS WHERE SIPFISREFNO=@p0", refNo)
            If fis.Rows.Count = 0 Then
                Call New Obredex.Editors.Messages(Islemler.ApplicationName).Mesaj("Sipariş Bulunamadı ...", True)
                Return
            End If
            Dim r = fis.Rows(0)
            Text = "Satış Siparişi (" & refNo & ")"
            txtEvrakNo.Text = r("SIPFISEVRAKNO").ToString.Trim
            txtTarih.Text = CDate(r("SIPFISTAR")).ToString("dd.MM.yyyy")
            txtCari.Text = r("SIPFISCARKOD").ToString.Trim & " - " & r("SIPFISCARUNVAN").ToString.Trim
            txtGenelToplam.Text = CDec(r("SIPFISGENTOPLAM")).ToString("n2")
            GridControl1.DataSource = Vt.Tablo(Islemler.Command, "SELECT SIPHARSIRANO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARMIKTAR, SIPHARSTKBRM, SIPHARFIYAT, SIPHARTUTAR FROM " & Islemler.SirketName & "..SIPHAR WHERE SIPHARSIPFISID=@p0 ORDER BY SIPHARSIRANO, SIPHARID", refNo)
        End Sub

    End Class

End Namespace
