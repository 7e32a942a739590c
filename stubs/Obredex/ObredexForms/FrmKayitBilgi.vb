' Stand-in for the maker's library (ObredexForms): FrmKayitBilgi, the record history: who created
' and who last changed a record, and when (SIRKETLOG, as Genel.SetSirketLog writes it).
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Namespace ObredexForms

    Public Class FrmKayitBilgi
        Inherits DevExpress.XtraEditors.XtraForm

        Public ReadOnly txtEkleyen As New TextBox With {.Location = New Point(130, 10), .Width = 240, .ReadOnly = True}
        Public ReadOnly txtEklemeTarihi As New TextBox With {.Location = New Point(130, 38), .Width = 240, .ReadOnly = True}
        Public ReadOnly txtGuncelleyen As New TextBox With {.Location = New Point(130, 66), .Width = 240, .ReadOnly = True}
        Public ReadOnly txtGuncellemeTarihi As New TextBox With {.Location = New Point(130, 94), .Width = 240, .ReadOnly = True}

        ''' <summary>Shows the history of record refNo of the module (kod: the record's code, "" when it has none).</summary>
        Public Sub New(modul As Moduller, refNo As String, kod As String)
            Text = "Kayıt Bilgisi - Kayıt No " & refNo
            ClientSize = New Size(384, 128)
            StartPosition = FormStartPosition.CenterParent
            Dim satir = 0
            For Each baslik In {"Oluşturan", "Oluşturma Tarihi", "Son Değiştiren", "Son Değiştirme Tarihi"}
                Controls.Add(New Label With {.Text = baslik, .Location = New Point(12, 13 + 28 * satir), .AutoSize = True})
                satir += 1
            Next
            Controls.AddRange({txtEkleyen, txtEklemeTarihi, txtGuncelleyen, txtGuncellemeTarihi})
            Dim log = Vt.Tablo(Islemler.Command, "SELECT TOP 1 L.SIRLOGILKKULKOD, L.SIRLOGILKTAR, L.SIRLOGSONKULKOD, L.SIRLOGSONTAR,
ISNULL((SELECT TOP 1 KULADI FROM " & Islemler.MasterName & "..TKULDETAY WHERE KULKOD=L.SIRLOGILKKULKOD),'') AS ILKADI,
ISNULL((SELECT TOP 1 KULADI FROM " & Islemler.MasterName & "..TKULDETAY WHERE KULKOD=L.SIRLOGSONKULKOD),'') AS SONADI
FROM " & Islemler.SirketName & "..SIRKETLOG L WHERE L.SIRLOGMODUL=@p0 AND L.SIRLOGKYTREFNO=@p1 AND L.SIRLOGKYTKOD=@p2", CInt(modul), CInt(refNo), If(kod, ""))
            If log.Rows.Count = 0 Then
                txtEkleyen.Text = "Kayıt bilgisi bulunamadı"
                Return
            End If
            Dim r = log.Rows(0)
            txtEkleyen.Text = (r("SIRLOGILKKULKOD").ToString.Trim & " " & r("ILKADI").ToString.Trim).Trim
            txtEklemeTarihi.Text = CDate(r("SIRLOGILKTAR")).ToString("dd.MM.yyyy HH:mm")
            txtGuncelleyen.Text = (r("SIRLOGSONKULKOD").ToString.Trim & " " & r("SONADI").ToString.Trim).Trim
            txtGuncellemeTarihi.Text = CDate(r("SIRLOGSONTAR")).ToString("dd.MM.yyyy HH:mm")
        End Sub

    End Class

End Namespace
