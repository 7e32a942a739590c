Public Class FrmTanAmbarTests

    <Fact>
    Public Sub YeniKartAlanlariBosaltir()
        Ui(Sub()
               Dim frm = Ac(New FrmTanAmbar)
               frm.txtkod.Text = "A1"
               frm.txtdurum.Text = "Eski"
               frm.btnYeni.PerformClick()
               Assert.Equal("", frm.txtkod.Text)
               Assert.Equal("Yeni", frm.txtdurum.Text)
               Assert.False(frm.txtkod.Properties.ReadOnly)
           End Sub)
    End Sub

End Class
