' Stand-in for the maker's library (ObredexCrmForms): FrmAktivite, the CRM activity card of a record
' (a quotation): lists the record's earlier activities (TEKAKT) and saves a new one through
' ManageAktivite; the latest activity is the quotation's state in the lists.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.PrileZo.Manage
Imports ObredexCommon.Obredex.Data.PrileZo.MdlAktivite
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCrmForms

    Public Class FrmAktivite
        Inherits DevExpress.XtraEditors.XtraForm

        Public ReadOnly cmbDurum As New ComboBox With {.Location = New Point(100, 10), .Width = 220}
        Public ReadOnly dtTarih As New DateTimePicker With {.Location = New Point(100, 38), .Width = 220, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd.MM.yyyy HH:mm"}
        Public ReadOnly txtNot As New TextBox With {.Location = New Point(100, 66), .Size = New Size(420, 60), .Multiline = True}
        Public ReadOnly chkHatirlat As New CheckBox With {.Text = "Hatırlat", .Location = New Point(100, 132), .AutoSize = True}
        Public ReadOnly dtHatTar As New DateTimePicker With {.Location = New Point(190, 130), .Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd.MM.yyyy HH:mm"}
        Public ReadOnly txtHatNot As New TextBox With {.Location = New Point(346, 130), .Width = 174}
        Public ReadOnly chkTamam As New CheckBox With {.Text = "Tamamlandı", .Location = New Point(100, 158), .AutoSize = True}
        Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet", .Location = New Point(364, 184), .Width = 75}
        Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Location = New Point(445, 184), .Width = 75, .DialogResult = DialogResult.Cancel}
        ''' <summary>The record's earlier activities, latest first.</summary>
        Public ReadOnly GridControl1 As New GridControl With {.Location = New Point(12, 216), .Size = New Size(508, 170), .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom}
        Public ReadOnly GridView1 As New GridView

        Private ReadOnly _refNo As Integer
        Private ReadOnly _kod As String
        Private ReadOnly _modul As Moduller

        ''' <summary>Opens the activities of record refNo (code kod) of the module.</summary>
        Public Sub New(refNo As Integer, kod As String, modul As Moduller)
            _refNo = refNo
            _kod = If(kod, "")
            _modul = modul
            Text = "Aktivite - Kayıt No " & refNo
            ClientSize = New Size(532, 398)
            StartPosition = FormStartPosition.CenterParent
            cmbDurum.Items.AddRange({"Bekliyor", "Kazanıldı", "Kaybedildi", "Satınalma Bekliyor"})
            Controls.Add(New Label With {.Text = "Durum", .Location = New Point(12, 13), .AutoSize = True})
            Controls.Add(New Label With {.Text = "Tarih", .Location = New Point(12, 41), .AutoSize = True})
            Controls.Add(New Label With {.Text = "Not", .Location = New Point(12, 69), .AutoSize = True})
            Controls.AddRange({cmbDurum, dtTarih, txtNot, chkHatirlat, dtHatTar, txtHatNot, chkTamam, btnKaydet, btnKapat, GridControl1})
            CancelButton = btnKapat
            GridControl1.MainView = GridView1
            GridView1.OptionsBehavior.Editable = False
            GridView1.OptionsView.ShowGroupPanel = False
            For Each k In {"TEKAKTTAR|Tarih", "TEKAKTDURUMU|Durum", "TEKAKTNOT|Not", "TEKAKTEKLEYEN|Ekleyen"}
                Dim parca = k.Split("|"c)
                GridView1.Columns.Add(New GridColumn With {.Name = "col" & parca(0), .FieldName = parca(0), .Caption = parca(1), .Visible = True})
            Next
            AddHandler btnKaydet.Click, AddressOf Kaydet
            Liste()
        End Sub

        ''' <summary>Starts a new activity on the quotation: state "Bekliyor", now, no note or reminder.</summary>
        Public Sub Yeni_teklifduz_activite()
            cmbDurum.Text = "Bekliyor"
            dtTarih.Value = Now
            txtNot.Text = ""
            chkHatirlat.Checked = False
            dtHatTar.Value = Now.AddDays(1)
            txtHatNot.Text = ""
            chkTamam.Checked = False
        End Sub

        Private Sub Liste()
            GridControl1.DataSource = Vt.Tablo(Islemler.Command, "SELECT TEKAKTTAR, TEKAKTDURUMU, TEKAKTNOT, TEKAKTEKLEYEN FROM " & Islemler.SirketName & "..TEKAKT WHERE TEKAKTMODUL=@p0 AND TEKAKTREFNO=@p1 ORDER BY TEKAKTTAR DESC, TEKAKTID DESC", CInt(_modul), _refNo)
        End Sub

        ''' <summary>Saves the activity (TEKAKT, in a transaction of its own) and closes with OK.</summary>
        Private Sub Kaydet(sender As Object, e As EventArgs)
            Dim msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
            Try
                If cmbDurum.Text.Trim = "" Then
                    msg.Mesaj("Lütfen Aktivite Durumunu Seçiniz ...", True)
                    Return
                End If
                Using baglanti As New SqlConnection(Islemler.ConnectionString)
                    baglanti.Open()
                    Dim islem = baglanti.BeginTransaction
                    Dim komut As New SqlCommand With {.Connection = baglanti, .Transaction = islem}
                    Call New ManageAktivite(komut, Islemler.SirketName).InsertAktivite(New Aktivite With {
                        .TEKAKTREFNO = _refNo, .TEKAKTSIRANO = 0, .TEKAKTKOD = _kod, .TEKAKTMODUL = _modul,
                        .TEKAKTDURUMU = cmbDurum.Text.Trim, .TEKAKTTAR = dtTarih.Value, .TEKAKTEKLEMETAR = Now, .TEKAKTGUNCELLEMETAR = Now,
                        .TEKAKTEKLEYEN = Islemler.KulKod, .TEKAKTGUNCELLEYEN = Islemler.KulKod,
                        .TEKAKTHATIRLAT = chkHatirlat.Checked, .TEKAKTHATNOT = If(chkHatirlat.Checked, txtHatNot.Text.Trim, ""),
                        .TEKAKTHATTAR = If(chkHatirlat.Checked, dtHatTar.Value, CType(Nothing, Date?)),
                        .TEKAKTTAMAM = chkTamam.Checked, .TEKAKTOKMESAJ = txtNot.Text.Trim, .TEKAKTNEDEN = 0, .TEKAKTNOT = txtNot.Text.Trim})
                    islem.Commit()
                End Using
                msg.Mesaj(msg.Saved, False)
                Liste()
                DialogResult = DialogResult.OK
                Close()
            Catch ex As Exception
                msg.Hata(ex)
            End Try
        End Sub

    End Class

End Namespace
