' Stand-in for the maker's library (ObredexCrmForms.Modules.Teklif): FrmTeklifOnayRed, approves or
' rejects a quotation with a message, writing a TTEKFISONAY row (TEKFISONAYREFNO, TEKFISONAYFLAG a
' TeklifOnayDurum, TEKFISONAYMESAJ, TEKFISONAYTAR); the latest row is the quotation's state.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Namespace ObredexCrmForms.Modules.Teklif

    Public Class FrmTeklifOnayRed
        Inherits DevExpress.XtraEditors.XtraForm

        Public ReadOnly lblDurum As New Label With {.Location = New Point(12, 12), .AutoSize = True}
        Public ReadOnly rbOnayla As New RadioButton With {.Text = "Onayla", .Location = New Point(12, 38), .AutoSize = True}
        Public ReadOnly rbRedEt As New RadioButton With {.Text = "Red Et", .Location = New Point(120, 38), .AutoSize = True}
        Public ReadOnly txtMesaj As New TextBox With {.Location = New Point(12, 66), .Size = New Size(396, 70), .Multiline = True}
        Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet", .Location = New Point(252, 144), .Width = 75}
        Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Location = New Point(333, 144), .Width = 75, .DialogResult = DialogResult.Cancel}

        Private ReadOnly _refNo As Integer
        Private ReadOnly _tarih As Date
        Private ReadOnly _kaynak As Integer

        ''' <summary>Opens the decision on quotation refNo (source module kaynak) dated tarih.</summary>
        Public Sub New(refNo As Integer, tarih As Date, kaynak As Integer)
            _refNo = refNo
            _tarih = tarih
            _kaynak = kaynak
            Text = "Teklif Onay / Red - Kayıt No " & refNo
            ClientSize = New Size(420, 180)
            StartPosition = FormStartPosition.CenterParent
            Controls.AddRange({lblDurum, rbOnayla, rbRedEt, txtMesaj, btnKaydet, btnKapat})
            CancelButton = btnKapat
            Dim son = Vt.Tablo(Islemler.Command, "SELECT TOP 1 TEKFISONAYFLAG, TEKFISONAYMESAJ FROM " & Islemler.SirketName & "..TTEKFISONAY WHERE TEKFISONAYREFNO=@p0 ORDER BY TEKFISONAYTAR DESC, TEKFISONAYID DESC", refNo)
            Dim durum = If(son.Rows.Count = 0, TeklifOnayDurum.Bekliyor, CType(CInt(son.Rows(0)(0)), TeklifOnayDurum))
            lblDurum.Text = "Durum: " & Islemler.EnumToDescriptionStr(durum)
            If son.Rows.Count > 0 Then txtMesaj.Text = son.Rows(0)(1).ToString
            AddHandler btnKaydet.Click, AddressOf Kaydet
        End Sub

        ''' <summary>Records the approval or rejection with its message and closes with OK.</summary>
        Private Sub Kaydet(sender As Object, e As EventArgs)
            Dim msg As New Obredex.Editors.Messages(Islemler.ApplicationName)
            Try
                If Not rbOnayla.Checked AndAlso Not rbRedEt.Checked Then
                    msg.Mesaj("Lütfen Onay Ya Da Red Seçiniz ...", True)
                    Return
                End If
                Vt.Calistir(Islemler.Command, "INSERT INTO " & Islemler.SirketName & "..TTEKFISONAY (TEKFISONAYREFNO, TEKFISONAYKAYNAK, TEKFISONAYFLAG, TEKFISONAYMESAJ, TEKFISONAYTAR, TEKFISONAYKULKOD) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                            _refNo, _kaynak, CInt(If(rbOnayla.Checked, TeklifOnayDurum.Onaylandi, TeklifOnayDurum.RedEdildi)), txtMesaj.Text.Trim, _tarih, Islemler.KulKod)
                msg.Mesaj("İşlem Başarıyla Tamamlandı ...", False)
                DialogResult = DialogResult.OK
                Close()
            Catch ex As Exception
                msg.Hata(ex)
            End Try
        End Sub

    End Class

End Namespace
