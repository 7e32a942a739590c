' Stand-in for the maker's library (ObredexForms): FrmOdemePlanıHesapla, the instalment calculator:
' from an amount, a count of instalments, the first due date, a payment method and a currency it
' works out the plan (equal monthly instalments, the rounding remainder on the last), returned
' in Result when confirmed with btnTamam (OK).
Imports DevExpress.XtraEditors

Namespace ObredexForms

    Public Class FrmOdemePlanıHesapla
        Inherits XtraForm

        ''' <summary>The instalments of the plan, in order (filled on OK).</summary>
        Public Result As New List(Of IResult)

        Public ReadOnly txtTutar As New CalcEdit, txtTaksitSayisi As New TextEdit, txtIlkVade As New DateEdit
        Public ReadOnly txtOdemeSekli As New TextEdit, txtDovKod As New TextEdit
        Public ReadOnly btnTamam As New SimpleButton With {.Text = "Tamam"}

        ''' <summary>Opens the calculator (one instalment in TL, first due today).</summary>
        Public Sub New()
            Text = "Ödeme Planı Hesapla"
            ClientSize = New Size(320, 190)
            StartPosition = FormStartPosition.CenterParent
            txtTaksitSayisi.Text = "1"
            txtIlkVade.EditValue = Today
            txtDovKod.Text = "TL"
            Dim satirlar = {("Tutar", CType(txtTutar, Control)), ("Taksit Sayısı", txtTaksitSayisi), ("İlk Vade", txtIlkVade), ("Ödeme Şekli", txtOdemeSekli), ("Döviz Kodu", txtDovKod)}
            For i = 0 To satirlar.Length - 1
                Controls.Add(New Label With {.Text = satirlar(i).Item1, .Location = New Point(8, 11 + i * 28), .AutoSize = True})
                satirlar(i).Item2.Location = New Point(110, 8 + i * 28)
                satirlar(i).Item2.Width = 200
                Controls.Add(satirlar(i).Item2)
            Next
            btnTamam.Location = New Point(110, 150)
            Controls.Add(btnTamam)
            AddHandler btnTamam.Click, Sub() Hesapla()
        End Sub

        ''' <summary>Splits the amount into the instalments, a month apart, and closes with OK.</summary>
        Private Sub Hesapla()
            Dim sayi = CInt(Val(txtTaksitSayisi.Text)), tutar = CDec(If(txtTutar.EditValue, 0D)), vade = CDate(If(txtIlkVade.EditValue, Today))
            If sayi < 1 OrElse tutar <= 0 Then Return
            Dim taksit = Math.Round(tutar / sayi, 2)
            Result.Clear()
            For n = 1 To sayi
                Result.Add(New IResult With {.OdemeSekli = txtOdemeSekli.Text.Trim, .DovKod = txtDovKod.Text.Trim, .OdemeTarihi = vade.AddMonths(n - 1),
                           .OdenecekTutar = If(n = sayi, tutar - taksit * (sayi - 1), taksit), .Aciklama = n & ". Taksit"})
            Next
            DialogResult = DialogResult.OK
        End Sub

        Public Class IResult
            ''' <summary>Payment method.</summary>
            Public Property OdemeSekli As String
            Public Property DovKod As String
            Public Property OdemeTarihi As Date
            Public Property OdenecekTutar As Decimal
            Public Property Aciklama As String
        End Class

    End Class

End Namespace
