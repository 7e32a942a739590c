' Saves the quotation shown on the form, for either the Teklifler or the Servis module as chosen
' by txtKaynak. btnKaydet_ItemClick runs a fixed sequence: permission, level and owner checks;
' status checks on an existing record; header and grid-line validation against the database; a
' confirmation prompt; then one SqlTransaction that numbers the record, inserts or updates the
' header, rewrites the lines and side tables, logs an activity and commits. Every statement goes
' through one SqlCommand on the shared Baglan connection. SqlDeger adds each value as a numbered
' parameter, and the collection is cleared after each execution. The form-level flag GridDegisim
' decides whether the lines are rewritten.
Imports DevExpress.XtraBars
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.PrileZo.Manage
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelTeklif
Imports ObredexCommon.Obredex.Data.Eta.Manage
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Data.PrileZo.MdlAktivite
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexCommon.Obredex.Params
Imports ObredexCommon.Obredex.BussinessLibrary

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Handles both the plain save button and the save-and-new button. The two paths are identical
    ''' until the very end, where the clicked item's name decides whether Yeni is called. A failed
    ''' check ends the method with Exit Sub or Return before anything is written, because the
    ''' transaction only starts after all validation and the user's confirmation.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKaydet.ItemClick, btn_KaydetYeni.ItemClick
        ' The outer Try covers the validation phase, where nothing has been written yet. An error
        ' there is only reported, for example a non-numeric txtrefno reaching CInt. The inner Try
        ' further down owns the transaction and rolls it back on failure.
        Try
            'kaydet
            If txtrefno.Text <> "" And txtrefno.Text <> "0" Then
                ' A refno that is neither empty nor "0" means an existing quotation, so the edit
                ' right is required; otherwise the add right is. The right checked follows
                ' txtKaynak: Teklifler uses the Yetki.Teklif flags, Servis uses the Yetki.Servis
                ' flags, and any other module value skips the permission check. A False result
                ' from Yetki returns at once.
                If txtKaynak.EditValue = Moduller.Teklifler Then
                    If Not Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.DegisikligeIzinVer, True) Then Return
                ElseIf txtKaynak.EditValue = Moduller.Servis Then
                    If Not Yetki.Servis(ObredexCommon.Obredex.Yetki.Servis.Teklif_Degisikligine_Izin_Verme, True) Then Return
                End If
            Else
                If txtKaynak.EditValue = Moduller.Teklifler Then
                    If Not Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.KayitEklemeyeİzinVerme, True) Then Return
                ElseIf txtKaynak.EditValue = Moduller.Servis Then
                    If Not Yetki.Servis(ObredexCommon.Obredex.Yetki.Servis.Teklif_Kayit_Eklemeye_İzin_Verme, True) Then Return
                End If
            End If

            'Seviye Kontrolü
            If ParamList.Teklif.GPlasiyerErisimKisitlama <> 1 Then
                ' Unless GPlasiyerErisimKisitlama is 1, a record whose level is below the user's
                ' level cannot be saved. For example, a txtSeviyeNo of 2 against a KulSevNo of 3
                ' gives 2 < 3 and shows Msg.Seviye, while an equal or higher level passes.
                If CDec(txtSeviyeNo.EditValue) < KulSevNo Then
                    Mesaj(Msg.Seviye, True)
                    Exit Sub
                End If
            End If

            '2019.09.26'da eklendi.----------------------
            If txtrefno.Text <> "" Or txtrefno.Text <> "0" Then
                ' When the module's GPlasiyerBaskaPlasiyerKayitİzinVerme parameter is 1, the save
                ' is refused if txtSaticiKodu holds a code other than the current user's KulKod.
                ' An empty seller code passes. Teklifler and Servis read the same setting from
                ' different groups, ParamList.Teklif and ParamList.ServisTeklif.
                Select Case txtKaynak.EditValue
                    Case Moduller.Teklifler
                        If ParamList.Teklif.GPlasiyerBaskaPlasiyerKayitİzinVerme = 1 Then
                            'Son Güncelleyen Kullanıcı Oluşturan kullanıcı ile aynı değilse 
                            If txtSaticiKodu.Text <> "" And txtSaticiKodu.Text <> KulKod Then
                                Mesaj("Teklifi Sadece Oluşturan Plasiyer Değiştirebilir ...", True)
                                Exit Sub
                            End If
                        End If
                    Case Moduller.Servis
                        If ParamList.ServisTeklif.GPlasiyerBaskaPlasiyerKayitİzinVerme = 1 Then
                            'Son Güncelleyen Kullanıcı Oluşturan kullanıcı ile aynı değilse 
                            If txtSaticiKodu.Text <> "" And txtSaticiKodu.Text <> KulKod Then
                                Mesaj("Teklifi Sadece Oluşturan Plasiyer Değiştirebilir ...", True)
                                Exit Sub
                            End If
                        End If
                End Select
            End If

            '------------------------------------------------------------------------------------
            TeklifGridView1.FocusedRowHandle = -1
            ' The validation and save loops walk row handles 0 to DataRowCount - 1, and
            ' DataRowCount counts only rows that pass the active filters. Clearing the find panel
            ' and column filters therefore lets those loops reach every line. Moving the focused
            ' row to -1, then focusing the first visible column and the grid, takes the focus off
            ' any row being edited before cell values are read.
            TeklifGridView1.ClearFindFilter()
            TeklifGridView1.ClearColumnsFilter()
            TeklifGridView1.FocusedColumn = TeklifGridView1.VisibleColumns(0)
            TeklifGridView1.Focus()


            ' refno is 0 for a new quotation and the TTEKFIS id otherwise. It selects the INSERT
            ' or UPDATE branch inside the transaction and is replaced by the new identity after an
            ' insert.
            Dim refno As Integer = If(txtrefno.Text.Trim = "", 0, CInt(txtrefno.Text.Trim))

            ' The connection is closed if open and then reopened, so every query below runs on a
            ' freshly opened connection. It must be open when BeginTransaction is called later.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            ' This single command object carries every statement of the save, both the validation
            ' reads and the transactional writes. Its CommandText is overwritten for each
            ' statement. After any statement built with SqlDeger its Parameters collection is
            ' cleared, so the next statement starts again at @prm0.
            Dim Komut As New SqlCommand
            Komut.Connection = Baglan
            ' mngIslm is used only for the special-code list checks further down, and it shares
            ' Komut with every other query here.
            Dim mngIslm = New ManageIslemler(Komut, MasterName, KulKod)

            ' A reader opened on Komut has to be closed before another command runs on the same
            ' connection. That is why every branch below calls Okuyucu.Close before showing a
            ' message or issuing the next query.
            Dim Okuyucu As SqlDataReader = Nothing

            '****************DURUM KONTROL EDİLİYOR****************
            If refno <> 0 Then
                'Kazanıldı / Kaybedildi Durumlarında Değişiklik Yapılamaz.
                Dim Durum As String
                ' Any TEKAKT activity row for this refno and module with status Kazanıldı or
                ' Kaybedildi blocks the save, whatever order the rows are in. The status read from
                ' the matching row picks the adjective used in the message. refno is an Integer
                ' here, so it goes into the SQL text directly rather than through SqlDeger.
                Komut.CommandText = "select top 1 * from  " & SirketName & "..TEKAKT WITH(NOLOCK) WHERE TEKAKTREFNO='" & refno & "' 
            and TEKAKTMODUL='" & txtKaynak.EditValue & "' AND TEKAKTDURUMU IN ('Kazanıldı','Kaybedildi')"
                Okuyucu = Komut.ExecuteReader
                If Okuyucu.Read Then
                    Durum = Okuyucu("TEKAKTDURUMU").ToString
                    Okuyucu.Close()
                    Mesaj(If(Durum = "Kazanıldı", "Kazanılmış", "Kaybedilmiş") & " Teklif Üzerinde Değişiklik Yapılamaz ...", True)
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Exit Sub
                Else
                    Okuyucu.Close()
                End If

                '2019.09.26 'da eklendi.----------------------------------------------------
                'Onaylanmış red edilmiş Veya takip ediliyor Durumundaki teklifler üzeriden Değişiklik Yapılamaz.
                If Islemler.Config(0).MdlTeklifOnay = True Then
                    ' With the approval module switched on in Islemler.Config(0), the mere
                    ' existence of a TTEKFISONAY row for this refno blocks editing. The content of
                    ' that row is not examined; finding any row is enough.
                    Komut.CommandText = "select top 1 * FROM  " & SirketName & "..TTEKFISONAY WHERE TEKFISONAYREFNO='" & refno & "' AND TEKFISONAYREFNO<>0"
                    Okuyucu = Komut.ExecuteReader
                    If Okuyucu.Read Then
                        Okuyucu.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Mesaj("Onaylanmış / Red Edilmiş Teklif Üzerinde Değişiklik Yapılamaz ...", True)
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Exit Sub
                    Else
                        Okuyucu.Close()
                    End If
                End If

                If Islemler.Config(0).MdlDisTicaret = True Then
                    ' Unlike the check above, only the newest activity counts here. ORDER BY
                    ' TEKAKTTAR DESC with TOP 1 reads the latest row, so an older "Satınalma Fiyat
                    ' Bekliyor" entry followed by a later "Güncellendi" does not block. A latest
                    ' row carrying that exact trimmed text does block.
                    Komut.CommandText = "select TOP 1 TEKAKTDURUMU from  " & SirketName & "..TEKAKT  WHERE TEKAKTMODUL='" & txtKaynak.EditValue & "'
            AND TEKAKTREFNO='" & refno & "' ORDER BY TEKAKTTAR DESC"
                    Okuyucu = Komut.ExecuteReader
                    If Okuyucu.Read() Then
                        Dim Top1Durum As String = Okuyucu.Item("TEKAKTDURUMU").ToString.Trim
                        Okuyucu.Close()
                        If Top1Durum = "Satınalma Fiyat Bekliyor" Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Mesaj("Teklif Üzerinde Değişiklik Yapılamaz..." & vbCrLf & "Teklif Durumu:" & "Satınalma Fiyat Bekliyor.", True)
                            Exit Sub
                        End If
                    Else
                        Okuyucu.Close()
                    End If
                End If
                '---------------------------------------------------------------
            End If

            ' Header checks follow. Each failure shows Msg.Hata, switches XtraTabControl1 to the
            ' tab that holds the field, focuses the control and exits. Only the first missing
            ' field is reported per click, in the order written here.
            If txtCarKod.Text = "" Then
                Msg.Hata("Lütfen Müşteri Seçiniz ...")
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txtCarKod.Focus()
                Exit Sub
            End If
            If txtMusteriTip.SelectedItem = "" Then
                Msg.Hata("Lütfen Müşteri Tipi Seçiniz ...")
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txtMusteriTip.Focus()
                Exit Sub
            End If
            If txttermintarihi.EditValue Is Nothing Then
                Msg.Hata("Lütfen Termin Tarihi Giriniz ...")
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txttermintarihi.Focus()
                Exit Sub
            End If
            ' Both an EditValue of -1 and Nothing are treated as no delivery type chosen.
            If txtteslimatsekli.EditValue = -1 Or txtteslimatsekli.EditValue Is Nothing Then
                Msg.Hata("Lütfen Teslimat Şekli Seçiniz ...")
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txtteslimatsekli.Focus()
                Exit Sub
            End If
            If txtDepo.Text = "" Then
                ' An empty warehouse is accepted only when KAnaDepoKoduBosOlabilir is non-zero.
                ' When a code is entered, its existence is checked later by the COUNT query.
                If ParamList.Depo.KAnaDepoKoduBosOlabilir = 0 Then
                    Msg.Hata("Lütfen Depo Seçiniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtDepo.Focus()
                    Exit Sub
                End If
            End If
            ' Both dates are turned into fixed-width yyyyMMdd strings, whose string order matches
            ' calendar order. The time of day is dropped: a due date on the same day as the
            ' quotation date passes even if its time is earlier. Only an earlier calendar day is
            ' rejected.
            If CType(txttermintarihi.EditValue, Date).ToString("yyyyMMdd") < CType(txttarih.EditValue, Date).ToString("yyyyMMdd") Then
                Msg.Hata("Termin Tarihi, Teklif Tarihinden Önce Olamaz ...")
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txttermintarihi.Focus()
                Exit Sub
            End If
            ' The seller code and the export-registered choice are mandatory only when their
            ' Teklif parameters are 1. A radio group SelectedIndex below 0 means no option is
            ' selected.
            If ParamList.Teklif.GPlasiyerKoduZorunlu = 1 Then
                If txtSaticiKodu.Text.Trim = "" Then
                    Msg.Hata("Lütfen Plasiyer Kodu Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtSaticiKodu.Focus()
                    Exit Sub
                End If
            End If
            If ParamList.Teklif.GIhracKayitliZorunlu = 1 Then
                If rbgIhracKayitli.SelectedIndex < 0 Then
                    Msg.Hata("Lütfen Teklif Tipi Seçiniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    rbgIhracKayitli.Focus()
                    Exit Sub
                End If
            End If


            'Dönem yılı Kontrolü 
            If ObredexCommon.Obredex.Params.Controls.DonemKontrol(CType(txttarih.EditValue, Date), CType(txtKaynak.EditValue, Integer)) = False Then Exit Sub

            '****************ÖZEL KODLAR KONTROL EDİLİYOR****************
            'Zorunlu Kontrol
            If ParamList.Teklif.GFisOzelKodZorunlu1 = 1 Then
                'Özel Kod1
                If txtOzkod1.Text.Trim = "" Then
                    ' The message uses the label's current text, so it names the field by the
                    ' caption shown on screen for this special-code slot.
                    Msg.Hata("Lütfen " & (lblOzkod1.Text.Trim) & " Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtOzkod1.Focus()
                    Exit Sub
                End If
            End If
            If ParamList.Teklif.GFisOzelKodZorunlu2 = 1 Then
                'Özel Kod2
                If txtOzkod2.Text.Trim = "" Then
                    Msg.Hata("Lütfen " & (lblOzkod2.Text.Trim) & " Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtOzkod2.Focus()
                    Exit Sub
                End If
            End If
            If ParamList.Teklif.GFisOzelKodZorunlu3 = 1 Then
                'Özel Kod3
                If txtOzkod3.Text.Trim = "" Then
                    Msg.Hata("Lütfen " & (lblOzkod3.Text.Trim) & " Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtOzkod3.Focus()
                    Exit Sub
                End If
            End If

            'Listede bulunan Özel Kodlara Giriş Yaptır
            If ParamList.Teklif.GFisOzelKodGiriseIzinVerme1 = 1 Then
                If txtOzkod1.Text.Trim <> "" Then
                    ' A code is checked against the list only when it is non-empty and its slot
                    ' has GFisOzelKodGiriseIzinVerme set to 1. OzelKodKontrol receives the module,
                    ' the slot number 1, 2 or 3 and the trimmed value. A False result rejects the
                    ' entry and focuses that box.
                    If mngIslm.OzelKodKontrol(CType(txtKaynak.EditValue, Moduller), 1, txtOzkod1.Text.Trim) = False Then
                        Msg.Hata("Girmiş Olduğunuz " & (lblOzkod1.Text.Trim & " Listede Bulunamadı ..."))
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtOzkod1.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If ParamList.Teklif.GFisOzelKodGiriseIzinVerme2 = 1 Then
                If txtOzkod2.Text.Trim <> "" Then
                    If mngIslm.OzelKodKontrol(CType(txtKaynak.EditValue, Moduller), 2, txtOzkod2.Text.Trim) = False Then
                        Msg.Hata("Girmiş Olduğunuz " & (lblOzkod2.Text.Trim & " Listede Bulunamadı ..."))
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtOzkod2.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If ParamList.Teklif.GFisOzelKodGiriseIzinVerme3 = 1 Then
                If txtOzkod3.Text.Trim <> "" Then
                    If mngIslm.OzelKodKontrol(CType(txtKaynak.EditValue, Moduller), 3, txtOzkod3.Text.Trim) = False Then
                        Msg.Hata("Girmiş Olduğunuz " & (lblOzkod3.Text.Trim & " Listede Bulunamadı ..."))
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtOzkod3.Focus()
                        Exit Sub
                    End If
                End If
            End If

            '****************ÖZEL KODLAR KONTROL EDİLİYOR****************

            '2019.07.02 de eklendi.-----------------------------------------
            'Taşıyıcı veya Sürücü
            If (txtTasiyiciKod.Text.Trim <> "" Or txtTasiyiciUnvan.Text.Trim <> "" Or txtVergiKimlikNo.Text.Trim <> "" Or txtTeslimEden.Text.Trim <> "") And (txtSurucuKodu.Text.Trim <> "" Or txtSurucuAdi.Text.Trim <> "" Or txtSurucuSoyadı.Text.Trim <> "" Or txtSurucuTcNo.Text.Trim <> "") Then
                ' Carrier data and driver data exclude each other. If any of the four carrier
                ' fields and any of the four driver fields has text, the save stops on the carrier
                ' tab. Filling only one group, or neither, passes.
                Mesaj("Sadece Taşıyıcı Veya Sürücü Bilgileri Belirtilmelidir.", True)
                txtTasiyiciKod.Focus()
                XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                Exit Sub
            End If
            ' The required length of txtVergiKimlikNo depends on txtVergiKimlikTipi. Index 0 needs
            ' exactly 10 characters and index 1 exactly 11; an empty number is allowed for both,
            ' and any other index has no length rule. For example, a 9-character number with index
            ' 0 is rejected.
            If txtVergiKimlikTipi.SelectedIndex = 0 Then
                If txtVergiKimlikNo.Text.Trim.Length <> 10 And txtVergiKimlikNo.Text.Trim <> "" Then
                    Mesaj("Vergi / Kimlik No Alanı 10 Hane Olması Gerekmektedir ...", True)
                    txtVergiKimlikNo.Focus()
                    XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                    Exit Sub
                End If
            End If
            If txtVergiKimlikTipi.SelectedIndex = 1 Then
                If txtVergiKimlikNo.Text.Trim.Length <> 11 And txtVergiKimlikNo.Text.Trim <> "" Then
                    Mesaj("Vergi / Kimlik No Alanı 11 Hane Olması Gerekmektedir ...", True)
                    txtVergiKimlikNo.Focus()
                    XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                    Exit Sub
                End If
            End If
            'sürücü
            If txtSurucuTcNo.Text.Trim <> "" And txtSurucuTcNo.Text.Trim.Length <> 11 Then
                ' A driver identity number, when one is given, must be exactly 11 characters after
                ' trimming.
                Mesaj("Sürücü T.C. Kimlik No Alanı 11 Hane Olması Gerekmektedir", True)
                txtSurucuTcNo.Focus()
                XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                Exit Sub
            End If
            '-----------------------------------------

            If txtMusteriTip.SelectedItem.ToString.Trim = "Kayıtlı" Then
                ' The customer lookup depends on the customer type. "Kayıtlı" reads a customer
                ' card table chosen by Islemler.Uygulama; any other type reads SATKART. Each
                ' variant returns a CARUNVAN and a FLAG column, so the reader code below treats
                ' them alike. In the TBLCASABIT variant FLAG is the constant 1, so the
                ' closed-account branch cannot trigger there.
                If Islemler.Uygulama = ObredexCommon.Obredex.Enums.Uygulama.TURKISH_SOFT Then
                    Komut.CommandText = "select TOP 1 dbo.TRK(CARI_ISIM) AS CARUNVAN,cast(1 as int) FLAG FROM TBLCASABIT WHERE CARI_KOD=" & SqlDeger(Komut, txtCarKod.Text.Trim)
                Else
                    ' WHERE 1=1 gives the text from CariKisit.Sorgu() and the AND CARKOD condition
                    ' a fixed first condition to follow. Only this variant applies the CariKisit
                    ' restriction.
                    Komut.CommandText = "select TOP 1 CARUNVAN,CARCALFLAG AS FLAG FROM  " & SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & CariKisit.Sorgu() & " AND CARKOD=" & SqlDeger(Komut, txtCarKod.Text.Trim)
                End If
            Else
                Komut.CommandText = "select TOP 1 SATUNVAN AS CARUNVAN,SATCALFLAG AS FLAG from  " & SirketName & "..SATKART WHERE SATKOD=" & SqlDeger(Komut, txtCarKod.Text.Trim)
            End If
            Okuyucu = Komut.ExecuteReader
            ' Parameters are cleared right after execution while the reader is still open. The
            ' values have already been sent by then, and clearing resets SqlDeger's numbering for
            ' the next statement.
            Komut.Parameters.Clear()
            If Okuyucu.Read Then
                Dim cariunvan As String = Okuyucu("CARUNVAN").ToString.Trim
                ' A FLAG of 0 marks the account as closed and stops the save. Any other value
                ' passes. If the title box is empty, txtcarunvan is then filled with the stored
                ' title, so the header written below carries one.
                Dim Flag As Integer = CInt(Okuyucu("FLAG").ToString)
                Okuyucu.Close()
                If Flag = 0 Then
                    Mesaj("Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtCarKod.Focus()
                    Exit Sub
                Else
                    If txtcarunvan.Text.Trim = "" Then
                        txtcarunvan.Text = cariunvan
                    End If
                End If
            Else
                Okuyucu.Close()
                ' No matching row means the code does not exist in the chosen table, or, in the
                ' card variant with a restriction, is excluded by CariKisit. Either way the save
                ' stops.
                Mesaj("Belirtmiş Olduğunuz Müşteri Listede Bulunamadı ...", True)
                Exit Sub
            End If

            If txtDepo.Text.Trim <> "" Then
                ' The header warehouse is validated with COUNT(*), and a zero count rejects it.
                ' This query names DEPO without the SirketName prefix, so it reads the table in
                ' the connection's current database.
                Komut.CommandText = "select count(*) from DEPO WHERE DEPKOD=" & SqlDeger(Komut, txtDepo.Text.Trim)
                Dim SonDeger As Integer = CInt(Komut.ExecuteScalar)
                Komut.Parameters.Clear()
                If SonDeger = 0 Then
                    Mesaj("Belirtmiş Olduğunuz Depo Kodu Listede Bulunamadı ...", True)
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtDepo.Focus()
                    Exit Sub
                End If
            End If

            ' SonDegerX counts grid rows with a non-empty stock code that pass every line check.
            ' Rows with an empty code are allowed and ignored. A grid holding only such rows is
            ' rejected later, after the payment-plan check.
            Dim SonDegerX As Integer = 0
            For index = 0 To TeklifGridView1.DataRowCount - 1
                'SATIR SATIR KONTROL DEVAM EDİYOR
                TEKHARKODTIP = If(TeklifGridView1.GetRowCellValue(index, "TEKHARKODTIP").ToString.Trim = "", KodTipi.Stok, CType(TeklifGridView1.GetRowCellValue(index, "TEKHARKODTIP").ToString.Trim, KodTipi))
                TEKHARSTKKOD = TeklifGridView1.GetRowCellValue(index, "TEKHARSTKKOD").ToString.Trim
                TEKHARMIKTAR = If(TeklifGridView1.GetRowCellValue(index, "TEKHARMIKTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(index, "TEKHARMIKTAR").ToString.Trim)

                If TEKHARSTKKOD = "" Then
                    'UYARI VERME
                Else
                    ' Only Stok lines are looked up in the stock master, in a table chosen by
                    ' Islemler.Uygulama just as for the customer. Other code types skip this
                    ' existence check but still go through the price, quantity and reference
                    ' checks below.
                    If TEKHARKODTIP = KodTipi.Stok Then
                        If Islemler.Uygulama = ObredexCommon.Obredex.Enums.Uygulama.TURKISH_SOFT Then
                            Komut.CommandText = "SELECT TOP 1 * FROM TBLSTSABIT WITH(NOLOCK) WHERE STOK_KODU =" & SqlDeger(Komut, TEKHARSTKKOD)
                        Else
                            Komut.CommandText = "SELECT TOP 1 * FROM  " & SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=" & SqlDeger(Komut, TEKHARSTKKOD)
                        End If
                        Okuyucu = Komut.ExecuteReader
                        Komut.Parameters.Clear()
                        If Okuyucu.Read Then
                            Okuyucu.Close()
                        Else
                            Okuyucu.Close()
                            Mesaj("Stok Listede Bulunamadı ...", True)
                            TeklifGridView1.FocusedRowHandle = index
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If

                        'Stok Üzerinde Kullanılmayan Seri No Tirkçek Veya Tarih Alanı Bulunuyorsa  Kayıt Girişinde
                        'Stok Listede Kendi Üzerinde Bulunan Seri No Tirkçek Veya Tarih Bilgileri Kayıtlıdır Onların Üzerinde Değişiklik Yapılmasını Engelle ...
                        Dim mngStk = New ObredexCommon.Obredex.Data.Eta.Controls(Komut)
                        ' Controls.Stok makes a further stock check through the same Komut. On
                        ' False the offending row and its stock-code cell are focused, and the
                        ' save ends without a message from this method.
                        If mngStk.Stok(TEKHARSTKKOD) = False Then
                            TeklifGridView1.FocusedRowHandle = index
                            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARSTKKOD")
                            Exit Sub
                        End If
                    End If
                End If

                ' Except for KodTipi.Metin lines, price and quantity must be positive; Adet holds
                ' TEKHARFIYAT and Tutar holds TEKHARMIKTAR. A quantity of 0 or below is accepted
                ' only when GSatisTeklifMiktarsizGiriseIzinVer is non-zero, and a price of 0 or
                ' below only when GSatisTeklifBedelsizGiriseIzinVer is. For example, quantity 0
                ' with a zero quantity parameter focuses TEKHARMIKTAR and stops the save.
                If TeklifGridView1.GetRowCellValue(index, "TEKHARSTKKOD").ToString <> "" Then
                    If TEKHARKODTIP <> KodTipi.Metin Then
                        Dim Adet As Decimal = If(TeklifGridView1.GetRowCellValue(index, "TEKHARFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(index, "TEKHARFIYAT").ToString.Trim)
                        Dim Tutar As Decimal = If(TeklifGridView1.GetRowCellValue(index, "TEKHARMIKTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(index, "TEKHARMIKTAR").ToString.Trim)
                        If Tutar = 0 Or Tutar < 0 Then
                            If ParamList.Teklif.GSatisTeklifMiktarsizGiriseIzinVer <> 0 Then
                            Else
                                Mesaj("Geçersiz Miktar Girişi ...", True)
                                TeklifGridView1.FocusedRowHandle = index
                                TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARMIKTAR")
                                Exit Sub
                            End If
                        End If
                        If Adet = 0 Or Adet < 0 Then
                            If ParamList.Teklif.GSatisTeklifBedelsizGiriseIzinVer <> 0 Then
                            Else
                                Mesaj("Geçersiz Fiyat Girişi ...", True)
                                TeklifGridView1.FocusedRowHandle = index
                                TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARFIYAT")
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Optional references on the line are verified only when filled. The barcode
                    ' must exist in STKBARKOD for this same stock code. The özdeş and benzer codes
                    ' must exist in STKDETAY for this stock, with STKDETTIP '1' and '2'
                    ' respectively. The line warehouse must exist in DEPO. Each failure focuses
                    ' the offending cell.
                    If TeklifGridView1.GetRowCellValue(index, "TEKHARBARKOD").ToString <> "" Then
                        Komut.CommandText = "SELECT TOP 1 STKBARSTKKOD,STKBARKOD FROM  " & SirketName & "..STKBARKOD WITH(NOLOCK) WHERE STKBARSTKKOD=" & SqlDeger(Komut, TEKHARSTKKOD) & " AND STKBARKOD=" & SqlDeger(Komut, TeklifGridView1.GetRowCellValue(index, "TEKHARBARKOD").ToString)
                        Okuyucu = Komut.ExecuteReader
                        Komut.Parameters.Clear()
                        If Okuyucu.Read Then
                            Okuyucu.Close()
                        Else
                            Okuyucu.Close()
                            Mesaj("Belirttiğiniz Ürüne Ait Barkod Listede Bulunamadı ...", True)
                            TeklifGridView1.FocusedRowHandle = index
                            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARBARKOD")
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    If TeklifGridView1.GetRowCellValue(index, "TEKHAROZDESKOD").ToString <> "" Then
                        Komut.CommandText = "SELECT TOP 1 STKDETBKOD,STKDETSKOD,STKDETTIP FROM  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETSKOD=" & SqlDeger(Komut, TEKHARSTKKOD) & " AND STKDETBKOD=" & SqlDeger(Komut, TeklifGridView1.GetRowCellValue(index, "TEKHAROZDESKOD").ToString) & " AND STKDETTIP='1'"
                        Okuyucu = Komut.ExecuteReader
                        Komut.Parameters.Clear()
                        If Okuyucu.Read Then
                            Okuyucu.Close()
                        Else
                            Okuyucu.Close()
                            Mesaj("Belirttiğiniz Ürüne Ait Özdeş Kod Listede Bulunamadı ...", True)
                            TeklifGridView1.FocusedRowHandle = index
                            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHAROZDESKOD")
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    If TeklifGridView1.GetRowCellValue(index, "TEKHARBENZERKOD").ToString <> "" Then
                        Komut.CommandText = "SELECT TOP 1 STKDETBKOD,STKDETSKOD,STKDETTIP FROM  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETSKOD=" & SqlDeger(Komut, TEKHARSTKKOD) & " AND STKDETBKOD=" & SqlDeger(Komut, TeklifGridView1.GetRowCellValue(index, "TEKHARBENZERKOD").ToString) & " AND STKDETTIP='2'"
                        Okuyucu = Komut.ExecuteReader
                        Komut.Parameters.Clear()
                        If Okuyucu.Read Then
                            Okuyucu.Close()
                        Else
                            Okuyucu.Close()
                            Mesaj("Belirttiğiniz Ürüne Ait Benzer Kod Listede Bulunamadı ...", True)
                            TeklifGridView1.FocusedRowHandle = index
                            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARBENZERKOD")
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    If TeklifGridView1.GetRowCellValue(index, "TEKHARDEPOKOD").ToString <> "" Then
                        Komut.CommandText = "SELECT TOP 1 * FROM  " & SirketName & "..DEPO WHERE DEPKOD=" & SqlDeger(Komut, TeklifGridView1.GetRowCellValue(index, "TEKHARDEPOKOD").ToString)
                        Okuyucu = Komut.ExecuteReader
                        Komut.Parameters.Clear()
                        If Okuyucu.Read Then
                            Okuyucu.Close()
                        Else
                            Okuyucu.Close()
                            Mesaj("Belirtmiş Olduğunuz Depo Kodu Listede Bulunamadı ...", True)
                            TeklifGridView1.FocusedRowHandle = index
                            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARDEPOKOD")
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    ' The counter grows only for rows that reached this point; any failed check
                    ' has already left the method.
                    SonDegerX = SonDegerX + 1
                End If
                '---------------------------------------------------------------
            Next

            'Ödeme Planına Göre Teklif
            If tabOdemePlan.PageVisible = True Then
                ' The payment plan is required only when its tab is visible, the module is
                ' Teklifler and GSatisTeklifOdemePlaniZorunlu is 1. One qualifying row is enough:
                ' it needs a non-null ODEVADETAR and an ODETUTAR whose Val is above 0. Rows such
                ' as (no date, 100) and (a date, 0) together still fail the rule.
                If (txtKaynak.EditValue = Moduller.Teklifler) Then
                    If ParamList.Teklif.GSatisTeklifOdemePlaniZorunlu = 1 Then
                        Dim OdemePlaniVarMi As Boolean = False
                        For i As Integer = 0 To Me.UserOdemePlan1.GridViewOdemePlan.RowCount - 1
                            Dim VadeTar As Object = Me.UserOdemePlan1.GridViewOdemePlan.GetRowCellValue(i, "ODEVADETAR")
                            Dim Tutar As Object = Me.UserOdemePlan1.GridViewOdemePlan.GetRowCellValue(i, "ODETUTAR")
                            If VadeTar Is Nothing = False AndAlso IsDBNull(VadeTar) = False AndAlso Tutar Is Nothing = False AndAlso IsDBNull(Tutar) = False Then
                                If Val(Tutar) > 0 Then
                                    OdemePlaniVarMi = True
                                    Exit For
                                End If
                            End If
                        Next
                        If OdemePlaniVarMi = False Then
                            Mesaj("Ödeme Planı Girişi Zorunludur.", True)
                            XtraTabControl1.SelectedTabPage = tabOdemePlan
                            Me.UserOdemePlan1.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Reached only after every line passed its checks. When no row has a stock code, the
            ' grid is focused on its first row and first column so the user can start entering
            ' lines.
            If SonDegerX = 0 Then
                Mesaj("Kayıt Edilecek Kalem Bilgisi Bulunamadı ...", True)
                TeklifGridView1.FocusedColumn = TeklifGridView1.Columns(0)
                TeklifGridView1.Focus()
                TeklifGridView1.FocusedRowHandle = 0
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If

            'Toplam Toplam Toplam Toplam 
            Call AltToplam()

            ' Any answer other than OK cancels here, before BeginTransaction, so a cancelled save
            ' writes nothing. AltToplam runs just before this prompt.
            If (Msg.Sor(Msg.AskSave, False)) = Windows.Forms.DialogResult.OK Then
                'Tamam
            Else
                Exit Sub
            End If

            ' From here on, every write goes through Komut with this transaction attached, and the
            ' helper objects below are handed the same Komut. Commit comes only after the header,
            ' lines, side tables, log and activity are all written. The inner Catch rolls back on
            ' any exception.
            Dim Trans As SqlTransaction = Baglan.BeginTransaction
            Komut.Transaction = Trans
            Try

                ' DurumTanim and AktiviteAcklm start as the "created" texts and are switched to
                ' the "updated" texts in the UPDATE branch. Both end up in the activity row
                ' written just before Commit.
                Dim DurumTanim As String = "Oluşturuldu"
                Dim AktiviteAcklm As String = KulAdi & " Tarafından Oluşturuldu"
                ' Optional dates become yyyyMMdd text, or an empty string when the editor is
                ' Nothing or shows empty text. Dovtar is used by the UPDATE branch, while the
                ' INSERT branch formats txtDovTar itself.
                Dim termin As String = If(txttermintarihi.EditValue Is Nothing, "", If(txttermintarihi.EditValue.ToString = "", "", CType(txttermintarihi.EditValue, Date).ToString("yyyyMMdd")))
                Dim Gecerlilik As String = If(txtGecerlilikSure.EditValue Is Nothing, "", If(txtGecerlilikSure.EditValue.ToString = "", "", CType(txtGecerlilikSure.EditValue, Date).ToString("yyyyMMdd")))
                Dim Vade As String = If(txtVadeTar.EditValue Is Nothing, "", If(txtVadeTar.EditValue.ToString = "", "", CType(txtVadeTar.EditValue, Date).ToString("yyyyMMdd")))
                Dim Dovtar As String = If(txtDovTar.EditValue Is Nothing, "", If(txtDovTar.EditValue.ToString = "", "", CType(txtDovTar.EditValue, Date).ToString("yyyyMMdd")))
                Dim evrNo As Integer = 0
                Dim EvrakNo As String = txtevrakno.Text.Trim

                ' A blank document number is generated from the EVRAKNO row for this module with
                ' EVRSIRANO 1. The number is the prefix, then zero padding to EVRHANEBOY digits,
                ' then the stored number; the stored number is then advanced by one. With prefix
                ' TK, number 42 and width 6, REPLICATE('0', 6 - 2) gives TK000042, and EVRNO
                ' becomes 43. This runs inside the transaction, so a rollback also undoes the
                ' increment.
                If txtevrakno.Text.Trim = "" Then
                    Komut.CommandText = "DECLARE @ONTAKI Varchar(40),@HANE int,@NO int 
SELECT @ONTAKI=ISNULL (EVRONTAKI,''),
@NO=ISNULL (EVRNO,0),
@HANE=ISNULL (EVRHANEBOY,0) FROM  " & SirketName & "..EVRAKNO WHERE EVRNOMODUL=" & txtKaynak.EditValue & " AND EVRSIRANO=1
SELECT ISNULL(@ONTAKI + REPLICATE('0',(@HANE- LEN(@NO)))+CAST(@NO AS VARCHAR),'') AS EvrakNo,ISNULL(@NO+1,0) as EvrNo"
                    ' When no EVRAKNO row matches, the variables stay NULL, and ISNULL turns the
                    ' result into an empty number and 0. A width smaller than the number's length
                    ' makes REPLICATE return NULL, so the number also comes back empty.
                    Okuyucu = Komut.ExecuteReader
                    If Okuyucu.Read Then
                        evrNo = CInt(Okuyucu("EvrNo"))
                        EvrakNo = (Okuyucu("EvrakNo").ToString)
                        Okuyucu.Close()
                        Komut.CommandText = "UPDATE  " & SirketName & "..EVRAKNO SET EVRNO='" & evrNo & "' WHERE EVRNOMODUL=" & txtKaynak.EditValue & " AND EVRSIRANO=1"
                        Komut.ExecuteNonQuery()
                    Else
                        Okuyucu.Close()
                        Mesaj("Evrak No Bulunamadı ...", True)
                    End If
                    ' The generated number is placed in txtevrakno, because the duplicate check
                    ' and the header statements below read that box, not EvrakNo.
                    txtevrakno.Text = EvrakNo
                End If

                'Aynı Evrak No Kaydı Var İse Kayıt İşlemini Devam Ettirme
                If txtKaynak.EditValue = Moduller.Teklifler Then
                    ' Duplicate numbers are checked only for the Teklifler module. The current
                    ' refno, or 0 for a new record, is passed so that the record does not match
                    ' itself. GEvrakNoKontrolu 0 refuses and rolls back; 2 asks the user and rolls
                    ' back unless confirmed; any other value saves regardless.
                    If EvrakNoVarMi(Komut, txtevrakno.Text.Trim, If(txtrefno.Text.Trim = "", 0, CInt(txtrefno.Text.Trim))) Then
                        If ParamList.Teklif.GEvrakNoKontrolu = 0 Then
                            Mesaj("Belirttiğiniz Evrak No Listede Bulunmaktadır ... " & vbCrLf & "Kayıt İşlemine Devam Edilemez. ", True)
                            Trans.Rollback()
                            Exit Sub
                        ElseIf ParamList.Teklif.GEvrakNoKontrolu = 2 Then
                            If (Msg.Sor("Aynı Evrak No Bulunmaktadır ... " & vbCrLf & " Yinede Kayıt Etmek İster Misiniz ?", False)) = Windows.Forms.DialogResult.OK Then
                            Else
                                Trans.Rollback()
                                Exit Sub
                            End If
                        End If
                    End If
                End If


                ' txtNakliye must have a selected item: SelectedItem.ToString throws when it is
                ' Nothing, and the inner Catch then rolls the save back.
                Dim Teslimat As String = txtNakliye.SelectedItem.ToString

                'Yeni/Eski -----------------------------------------------------------------------------------------------------------
                Dim MngToplam As ManageTeklif = New ManageTeklif(Komut, MasterName, KulKod)


                '------------------------
                'Teklif Ekle
                If refno = 0 Then
                    txtevrakno.Text = EvrakNo
                    ' The header insert ends with SELECT SCOPE_IDENTITY(), so ExecuteScalar
                    ' returns the new TEKFISID from the same batch, and it becomes refno for every
                    ' child row. SqlDeger runs while the string is concatenated left to right, so
                    ' @prm0, @prm1 and so on follow the order of the values. Both the first and
                    ' the last stamp columns get KulKod and the current time.
                    Komut.CommandText = "INSERT INTO  " & SirketName & "..TTEKFIS (
[TEKFISTAR],[TEKFISEVRAKNO],[TEKFISEVRAKNO2],[TEKFISKAYNAK],[TEKFISODEMESEKLI],
[TEKFISTESLIMATSEKLI],[TEKFISTESLIMATSURE],[TEKFISGECERLILIKSURE],
[TEKFISVADETAR],[TEKFISCARTIP],[TEKFISCARKOD],
[TEKFISCARUNVAN],[TEKFISYETKILI],[TEKFISVERDAIRE],
[TEKFISVERHESNO],[TEKFISEPOSTA],[TEKFISOZKOD1],
[TEKFISOZKOD2],[TEKFISOZKOD3],[TEKFISACIKLAMA],
[TEKFISSATKOD],[TEKFISCARADR1],[TEKFISCARADR2],
[TEKFISCARADR3],[TEKFISCARULKE],[TEKFISCARIL]
,[TEKFISCARILCE],[TEKFISCARTEL],[TEKFISCARTEL2],
[TEKFISCARTEL3],TEKFISDOVTAR,TEKFISDOVTUR,
[TEKFISDOVKOD],[TEKFISDOVKUR],TEKFISGENDOVTOP,
[TEKFISMALTOP],[TEKFISINDTOP],
[TEKFISKDVMATRAHI],[TEKFISKDVTUTARI],[TEKFISGENTOP],
TEKFISSEVKCARKOD,TEKFISSEVKCARUNVAN,TEKFISSEVKYETKILI,
TEKFISIHRAC,TEKFISILETISIM,[TEKFISILKTAR],
[TEKFISSONTAR],[TEKFISILKKULKOD],[TEKFISSONKULKOD],
TEKFISNAKLIYE,TEKFISPOSTAKODU,TEKFISFATADRTIP,
TEKFISFATADR1,TEKFISFATADR2,TEKFISFATADR3,
TEKFISFATULKE,TEKFISFATIL,TEKFISFATILCE,
TEKFISFATPOSTAKODU,TEKFISGENISKYUZ,TEKFISGENISKTUT,TEKFISKALINDTYOP,TEKFISDEPOKOD,
TEKFISHAZKOD,TEKFISKONTKOD,TEKFISONAYKOD,
TEKFISKONTNOT,TEKFISHAZNOT,TEKFISONAYNOT,
TEKFISKONTTAR,TEKFISHAZTAR,TEKFISONAYTAR,TEKFISTALEPNO,TEKFISBASFLAG,TEKFISSIPREFNO,TEKFISSEVNO,TEKFISISYKOD)
                    VALUES
('" & CType(txttarih.EditValue, Date).ToString("yyyyMMdd HH:mm:ss") & "'," & SqlDeger(Komut, txtevrakno.Text.Trim) & "," & SqlDeger(Komut, txtevrakno2.Text.Trim) & ",'" & txtKaynak.EditValue & "',
 " & SqlDeger(Komut, txtodemesekli.Text.Trim) & ",'" & txtteslimatsekli.EditValue & "','" & termin & "',
 '" & Gecerlilik & "','" & Vade & "'," & SqlDeger(Komut, txtMusteriTip.Text.Trim) & "," & SqlDeger(Komut, txtCarKod.Text.Trim) & "," & SqlDeger(Komut, txtcarunvan.Text.Trim) & ",
 " & SqlDeger(Komut, txtcaryetkili.Text.Trim) & "," & SqlDeger(Komut, txtVerdaire.Text.Trim) & "," & SqlDeger(Komut, txtVerHesNo.Text.Trim) & "," & SqlDeger(Komut, txtEposta.Text.Trim) & "," & SqlDeger(Komut, txtOzkod1.Text.Trim) & "," & SqlDeger(Komut, txtOzkod2.Text.Trim) & ",
 " & SqlDeger(Komut, txtOzkod3.Text.Trim) & "," & SqlDeger(Komut, txtNot.Text.Trim) & "," & SqlDeger(Komut, txtSaticiKodu.Text.Trim) & "," & SqlDeger(Komut, txtadres.Text.Trim) & ",
 " & SqlDeger(Komut, txtAdres2.Text.Trim) & "," & SqlDeger(Komut, txtAdres3.Text.Trim) & "," & SqlDeger(Komut, txtUlke.Text.Trim) & "," & SqlDeger(Komut, txtIl.Text.Trim) & ",
 " & SqlDeger(Komut, txtIlce.Text.Trim) & "," & SqlDeger(Komut, txtTel.Text.Trim) & "," & SqlDeger(Komut, txtTel2.Text.Trim) & "," & SqlDeger(Komut, txtTel3.Text.Trim) & ",'" & CType(txtDovTar.EditValue, Date).ToString("yyyyMMdd") & "'," & SqlDeger(Komut, txtDovTur.Text.Trim) & ",
 " & SqlDeger(Komut, txtDovKod.Text.Trim) & ",'" & DecimalToSting(txtDovKur.EditValue.ToString) & "','" & DecimalToSting(txtDovGenelToplam.EditValue.ToString) & "','" & DecimalToSting(txtMalToplami.EditValue.ToString) & "','" & DecimalToSting(txtIndirimToplami.EditValue.ToString) & "',
 '" & DecimalToSting(txtAraToplam.EditValue.ToString) & "','" & DecimalToSting(txtKdvTutari.EditValue.ToString) & "','" & DecimalToSting(txtGenelToplam.EditValue.ToString) & "'," & SqlDeger(Komut, txtSevkCarKod.Text.Trim) & "," & SqlDeger(Komut, txtSevkCarUnvan.Text.Trim) & ",
 " & SqlDeger(Komut, txtadresyetkili.Text.Trim) & ",'" & rbgIhracKayitli.SelectedIndex & "','" & radioiletisim.SelectedIndex & "','" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Now.ToString("yyyyMMdd HH:mm:ss") & "',
 '" & KulKod & "','" & KulKod & "'," & SqlDeger(Komut, Teslimat) & "," & SqlDeger(Komut, txtPostaKodu.Text.Trim) & ",'" & txtAdresNoFat.EditValue & "'," & SqlDeger(Komut, txtFatAdr1.Text.Trim) & ",
 " & SqlDeger(Komut, txtFatAdr2.Text.Trim) & "," & SqlDeger(Komut, txtFatAdr3.Text.Trim) & "," & SqlDeger(Komut, txtFatAdrUlke.Text.Trim) & "," & SqlDeger(Komut, txtFatAdrIl.Text.Trim) & "," & SqlDeger(Komut, txtFatAdrIlce.Text.Trim) & "," & SqlDeger(Komut, txtFatPostaKodu.Text.Trim) & ",'" & DecimalToSting(txtIskontoYuzde.EditValue.ToString) & "',
 '" & DecimalToSting(txtIskontoTutar.EditValue.ToString) & "',
 '" & DecimalToSting(txtKalamIndirimiDahilToplam.EditValue.ToString) & "',
 " & SqlDeger(Komut, txtDepo.Text.Trim) & ",
 " & SqlDeger(Komut, txtHazKod.Text.Trim) & "," & SqlDeger(Komut, txtKontrolKod.Text.Trim) & "," & SqlDeger(Komut, txtOnayKod.Text.Trim) & ",
" & SqlDeger(Komut, txtKontrolAciklama.Text.Trim) & "," & SqlDeger(Komut, txtHazAciklama.Text.Trim) & "," & SqlDeger(Komut, txtOnayAciklama.Text.Trim) & ",
'" & If(txtKontrolTar.Text = "" Or txtKontrolTar.EditValue Is Nothing, "", DateToSting(CType(txtKontrolTar.EditValue, String))) & "',
'" & If(txtHazTar.Text = "" Or txtHazTar.EditValue Is Nothing, "", DateToSting(CType(txtHazTar.EditValue, String))) & "',
'" & If(txtOnayTar.Text = "" Or txtOnayTar.EditValue Is Nothing, "", DateToSting(CType(txtOnayTar.EditValue, String))) & "'," & SqlDeger(Komut, txtTalepNo.Text.Trim) & ",
'" & If(Me.checkYazdirildiMi.Checked = True, 1, 0) & "'," & SqlDeger(Komut, If(txtsipfisrefno.Text = "" Or txtsipfisrefno.Text = "0", 0, txtsipfisrefno.Text)) & ",'" & txtSeviyeNo.EditValue & "'," & SqlDeger(Komut, txtIsyeri.Text.Trim) & ") select SCOPE_IDENTITY()"
                    ' SCOPE_IDENTITY yields a decimal, which is converted to Integer here. The
                    ' parameters are then cleared so the next statement numbers its own from
                    ' @prm0.
                    refno = CType(Komut.ExecuteScalar, Integer)
                    Komut.Parameters.Clear()

                    'Güncelle
                Else
                    txtevrakno.Text = EvrakNo
                    ' On update only the last-change columns are stamped (TEKFISSONTAR,
                    ' TEKFISSONKULKOD). TEKFISILKTAR and TEKFISILKKULKOD are left out of the SET
                    ' list, so the creation user and time survive edits.
                    DurumTanim = "Güncellendi"
                    AktiviteAcklm = KulAdi & " Tarafından Güncellendi"
                    Komut.CommandText = "UPDATE  " & SirketName & "..TTEKFIS SET
                    TEKFISTAR = '" & CType(txttarih.EditValue, Date).ToString("yyyyMMdd HH:mm:ss") & "',
                    TEKFISEVRAKNO = " & SqlDeger(Komut, txtevrakno.Text.Trim) & ",
                    TEKFISEVRAKNO2 = " & SqlDeger(Komut, txtevrakno2.Text.Trim) & ",
                    TEKFISKAYNAK = '" & txtKaynak.EditValue & "',
                    TEKFISODEMESEKLI = " & SqlDeger(Komut, txtodemesekli.Text.Trim) & ",
                    TEKFISTESLIMATSEKLI = '" & txtteslimatsekli.EditValue & "',
                    TEKFISTESLIMATSURE = '" & termin & "',
                    TEKFISGECERLILIKSURE = '" & Gecerlilik & "',
                    TEKFISVADETAR = '" & Vade & "',
                    TEKFISCARTIP = " & SqlDeger(Komut, txtMusteriTip.Text.Trim) & ",
                    TEKFISCARKOD = " & SqlDeger(Komut, txtCarKod.Text.Trim) & ",
                    TEKFISCARUNVAN = " & SqlDeger(Komut, txtcarunvan.Text.Trim) & ",
                    TEKFISYETKILI = " & SqlDeger(Komut, txtcaryetkili.Text.Trim) & ",
                    TEKFISVERDAIRE = " & SqlDeger(Komut, txtVerdaire.Text.Trim) & ",
                    TEKFISVERHESNO = " & SqlDeger(Komut, txtVerHesNo.Text.Trim) & ",
                    TEKFISEPOSTA = " & SqlDeger(Komut, txtEposta.Text.Trim) & ",
                    TEKFISOZKOD1 = " & SqlDeger(Komut, txtOzkod1.Text.Trim) & ",
                    TEKFISOZKOD2 = " & SqlDeger(Komut, txtOzkod2.Text.Trim) & ",
                    TEKFISOZKOD3 = " & SqlDeger(Komut, txtOzkod3.Text.Trim) & ",
                    TEKFISACIKLAMA = " & SqlDeger(Komut, txtNot.Text.Trim) & ",
                    TEKFISSATKOD = " & SqlDeger(Komut, txtSaticiKodu.Text.Trim) & ",
                    TEKFISCARADR1 = " & SqlDeger(Komut, txtadres.Text.Trim) & ",
                    TEKFISCARADR2 = " & SqlDeger(Komut, txtAdres2.Text.Trim) & ",
                    TEKFISCARADR3 = " & SqlDeger(Komut, txtAdres3.Text.Trim) & ",
                    TEKFISCARULKE = " & SqlDeger(Komut, txtUlke.Text.Trim) & ",
                    TEKFISCARIL = " & SqlDeger(Komut, txtIl.Text.Trim) & ",
                    TEKFISCARILCE = " & SqlDeger(Komut, txtIlce.Text.Trim) & ",
                    TEKFISCARTEL = " & SqlDeger(Komut, txtTel.Text.Trim) & ",
                    TEKFISCARTEL2 = " & SqlDeger(Komut, txtTel2.Text.Trim) & ",
                    TEKFISCARTEL3 = " & SqlDeger(Komut, txtTel3.Text.Trim) & ",
                    TEKFISFATADRTIP = '" & txtAdresNoFat.EditValue & "',
                    TEKFISFATADR1=" & SqlDeger(Komut, txtFatAdr1.Text.Trim) & ",
                    TEKFISFATADR2=" & SqlDeger(Komut, txtFatAdr2.Text.Trim) & ",
                    TEKFISFATADR3=" & SqlDeger(Komut, txtFatAdr3.Text.Trim) & ",
                    TEKFISFATULKE=" & SqlDeger(Komut, txtFatAdrUlke.Text.Trim) & ",
                    TEKFISFATIL=" & SqlDeger(Komut, txtFatAdrIl.Text.Trim) & ",
                    TEKFISFATILCE=" & SqlDeger(Komut, txtFatAdrIlce.Text.Trim) & ",
                    TEKFISFATPOSTAKODU=" & SqlDeger(Komut, txtFatPostaKodu.Text.Trim) & ",
                    TEKFISDOVTAR='" & Dovtar & "',
                    TEKFISTALEPNO=" & SqlDeger(Komut, txtTalepNo.Text.Trim) & ",
                    TEKFISDOVTUR=" & SqlDeger(Komut, txtDovTur.Text.Trim) & ",
                    TEKFISGENDOVTOP='" & DecimalToSting(txtDovGenelToplam.EditValue.ToString) & "',
                    TEKFISDOVKOD = " & SqlDeger(Komut, txtDovKod.Text.Trim) & ",
                    TEKFISDOVKUR = '" & DecimalToSting(txtDovKur.EditValue.ToString) & "',
                    TEKFISMALTOP = '" & DecimalToSting(txtMalToplami.EditValue.ToString) & "',
                    TEKFISINDTOP = '" & DecimalToSting(txtIndirimToplami.EditValue.ToString) & "',
                    TEKFISKDVMATRAHI = '" & DecimalToSting(txtAraToplam.EditValue.ToString) & "',
                    TEKFISKDVTUTARI = '" & DecimalToSting(txtKdvTutari.EditValue.ToString) & "',
                    TEKFISGENTOP = '" & DecimalToSting(txtGenelToplam.EditValue.ToString) & "',
                    TEKFISSEVKCARKOD=" & SqlDeger(Komut, txtSevkCarKod.Text.Trim) & ",
                    TEKFISSEVKCARUNVAN=" & SqlDeger(Komut, txtSevkCarUnvan.Text.Trim) & ",
                    TEKFISSEVKYETKILI=" & SqlDeger(Komut, txtadresyetkili.Text.Trim) & ",
                    TEKFISPOSTAKODU=" & SqlDeger(Komut, txtPostaKodu.Text.Trim) & ",
                    TEKFISIHRAC='" & rbgIhracKayitli.SelectedIndex & "',
                    TEKFISILETISIM='" & radioiletisim.SelectedIndex & "',
                    TEKFISSONTAR = '" & Now.ToString("yyyyMMdd HH:mm:ss") & "',
                    TEKFISGENISKYUZ='" & DecimalToSting(txtIskontoYuzde.EditValue.ToString) & "',
                    TEKFISGENISKTUT='" & DecimalToSting(txtIskontoTutar.EditValue.ToString) & "',
                    TEKFISSONKULKOD = '" & KulKod & "',TEKFISNAKLIYE=" & SqlDeger(Komut, Teslimat) & ",
                    TEKFISKALINDTYOP= '" & DecimalToSting(txtKalamIndirimiDahilToplam.EditValue.ToString) & "',
                    TEKFISDEPOKOD=" & SqlDeger(Komut, txtDepo.Text.Trim) & ",
                    TEKFISHAZKOD=" & SqlDeger(Komut, txtHazKod.Text.Trim) & ",
                    TEKFISKONTKOD=" & SqlDeger(Komut, txtKontrolKod.Text.Trim) & ",
                    TEKFISONAYKOD=" & SqlDeger(Komut, txtOnayKod.Text.Trim) & ",
                    TEKFISKONTNOT=" & SqlDeger(Komut, txtKontrolAciklama.Text.Trim) & ",
                    TEKFISHAZNOT=" & SqlDeger(Komut, txtHazAciklama.Text.Trim) & ",
                    TEKFISONAYNOT=" & SqlDeger(Komut, txtOnayAciklama.Text.Trim) & ",
                    TEKFISKONTTAR='" & If(txtKontrolTar.Text = "" Or txtKontrolTar.EditValue Is Nothing, "", DateToSting(CType(txtKontrolTar.EditValue, String))) & "',
                    TEKFISHAZTAR='" & If(txtHazTar.Text = "" Or txtHazTar.EditValue Is Nothing, "", DateToSting(CType(txtHazTar.EditValue, String))) & "',
                    TEKFISBASFLAG='" & If(Me.checkYazdirildiMi.Checked = True, 1, 0) & "',
                    TEKFISSIPREFNO=" & SqlDeger(Komut, If(txtsipfisrefno.Text = "" Or txtsipfisrefno.Text = "0", 0, txtsipfisrefno.Text)) & ",
                    TEKFISSEVNO='" & txtSeviyeNo.EditValue & "',TEKFISISYKOD=" & SqlDeger(Komut, txtIsyeri.Text.Trim) & ",
                    TEKFISONAYTAR='" & If(txtOnayTar.Text = "" Or txtOnayTar.EditValue Is Nothing, "", DateToSting(CType(txtOnayTar.EditValue, String))) & "'
                    WHERE TEKFISID ='" & refno & "'"

                    ' The UPDATE matches on TEKFISID, so it touches the single header row for
                    ' refno. The header is rewritten from the form on every save, even when the
                    ' grid is unchanged.
                    Komut.ExecuteNonQuery()
                    Komut.Parameters.Clear()

                    'Teklif Kalem Sil
                    If GridDegisim = True Then

                        ' When GridDegisim is set, lines are replaced rather than edited. The old
                        ' TTEKHAR rows, this module's TSTKHAROZELLIK rows, the header and line
                        ' total rows and, with foreign trade on, the TTEKSAT rows are deleted
                        ' here; the loop further down inserts everything again. When the grid was
                        ' not changed, none of these tables is touched.
                        Komut.CommandText = "DELETE FROM  " & SirketName & "..TTEKHAR WHERE TEKHARTEKFISID='" & refno & "'"
                        Komut.ExecuteNonQuery()

                        ' STKMODUL limits the delete to this module, so property rows stored under
                        ' the same STKFISID by another module are kept.
                        Komut.CommandText = "DELETE FROM " & SirketName & "..TSTKHAROZELLIK WHERE STKFISID='" & refno & "' AND STKMODUL='" & txtKaynak.EditValue & "'"
                        Komut.ExecuteNonQuery()

                        'Toplam kayıtları da silinir
                        MngToplam.DeleteToplam(refno)
                        MngToplam.DeleteHarToplam(refno)

                        If Islemler.Config(0).MdlDisTicaret = True Then
                            ' TTEKSAT rows are deleted only when foreign trade is enabled,
                            ' matching the condition under which the loop below inserts them
                            ' again.
                            Komut.CommandText = "DELETE FROM  " & SirketName & "..TTEKSAT WHERE TEKSATTEKFISID='" & refno & "'"
                            Komut.ExecuteNonQuery()
                        End If
                    End If

                End If

                'Teklif Toplamları Kaydediliyor.
                Dim ListTEKFISTOPLAM As New List(Of TTEKFISTOPLAM)
                ' Header-level extra values collect in ListTEKFISTOPLAM and per-line values in
                ' ListTEKHARTOPLAM. Each list is handed to MngToplam in a single call, and only
                ' when it is not empty.
                Dim ListTEKHARTOPLAM As New List(Of TTEKHARTOPLAM)

                'MngToplam
                Dim EtaTeklif As New TTEKFIS
                ' EtaTeklif carries the header id, module, customer and document numbers passed to
                ' CreateToplam. Its date is also copied into every line total row. An empty date
                ' box falls back to 01.01.1900.
                EtaTeklif.TEKFISTAR = If(txttarih.Text.Trim = "", CDate("01.01.1900"), CDate(txttarih.Text.Trim).ToString("yyyy.MM.dd"))
                EtaTeklif.TEKFISID = refno
                EtaTeklif.TEKFISKAYNAK = txtKaynak.EditValue
                EtaTeklif.TEKFISCARKOD = txtCarKod.Text.Trim
                EtaTeklif.TEKFISEVRAKNO = txtevrakno.Text.Trim
                EtaTeklif.TEKFISEVRAKNO2 = txtevrakno2.Text.Trim

                'Teklif Toplamlar veri tabanına kayıt ediliyor.
                If txtTasiyiciKod.Text.Trim <> "" Then
                    ' Each non-empty carrier, driver and vehicle field becomes one total row keyed
                    ' by its TekFisTopKonu member, with that member's description as TFTBASLIK.
                    ' Empty fields produce no row.
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.TasiyiciKodu,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.TasiyiciKodu),
                                .TFTACIKLAMA1 = txtTasiyiciKod.Text.Trim
                         })
                End If
                If txtTasiyiciUnvan.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.TasiyiciUnvani,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.TasiyiciUnvani),
                                .TFTACIKLAMA1 = txtTasiyiciUnvan.Text.Trim
                         })
                End If
                If txtVergiKimlikTipi.Text.Trim <> "" Then
                    ' The identity type is stored as its radio index in TFTTAMSAYI1 rather than as
                    ' text, the same 0 and 1 indices that decide the length rule during
                    ' validation.
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.VergiKimlikTipi,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.VergiKimlikTipi),
                                .TFTTAMSAYI1 = txtVergiKimlikTipi.SelectedIndex
                         })
                End If
                If txtVergiKimlikNo.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.VergiKimlikNo,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.VergiKimlikNo),
                                .TFTACIKLAMA1 = txtVergiKimlikNo.Text.Trim
                         })
                End If
                If txtTeslimEden.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.TeslimEden,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.TeslimEden),
                                .TFTACIKLAMA1 = txtTeslimEden.Text.Trim
                         })
                End If
                If txtSurucuKodu.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.SurucuKodu,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.SurucuKodu),
                                .TFTACIKLAMA1 = txtSurucuKodu.Text.Trim
                         })
                End If
                If txtSurucuAdi.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.Surucuadi,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.Surucuadi),
                                .TFTACIKLAMA1 = txtSurucuAdi.Text.Trim
                         })
                End If
                If txtSurucuSoyadı.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.SurucuSoyad,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.SurucuSoyad),
                                .TFTACIKLAMA1 = txtSurucuSoyadı.Text.Trim
                         })
                End If
                If txtSurucuTcNo.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.SurucuTcKimlikNo,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.SurucuTcKimlikNo),
                                .TFTACIKLAMA1 = txtSurucuTcNo.Text.Trim
                         })
                End If

                If txtAracPlaka.Text.Trim <> "" Then
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.AracPlaka,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.AracPlaka),
                                .TFTACIKLAMA1 = txtAracPlaka.Text.Trim
                         })
                End If


                'Toplamalar özelinden yapılmaktadır.
                If txtKaporaTutar.Text.Trim <> "" Or txtKaporaTutar.EditValue <> 0 Then
                    ' The deposit row is added when the amount box has text or a non-zero value.
                    ' It stores the amount in TFTTUTAR and the deposit currency code in
                    ' TFTACIKLAMA1.
                    ListTEKFISTOPLAM.Add(New TTEKFISTOPLAM With {
                            .TFTKONU = TekFisTopKonu.Kapora,
                            .TFTBASLIK = EnumToDescriptionStr(TekFisTopKonu.Kapora),
                            .TFTTUTAR = txtKaporaTutar.EditValue,
                            .TFTACIKLAMA1 = txtKaporaDovizKodu.Text.Trim
                         })
                End If
                ''-----------------------------------------------------------------------------------------------
                If ListTEKFISTOPLAM.Count > 0 Then
                    'teklif toplam ekranında kayıtlar görünür ve yapılan değişiklikler kaydedilir.
                    MngToplam.CreateToplam(ListTEKFISTOPLAM, EtaTeklif)
                End If


                ' TEKHARID holds the identity of the line just inserted and is reset to 0 at the
                ' start of every row.
                Dim TEKHARID As Integer = 0
                Dim EklenenStkKod As New HashSet(Of String)
                'Teklif Kalemleri Kaydediliyor.
                If GridDegisim = True Then
                    For ii = 0 To TeklifGridView1.DataRowCount - 1
                        TEKHARID = 0
                        ' Rows with an empty stock code are skipped here as in validation. The
                        ' sequence number written below is ii + 1, the row position, so skipped
                        ' rows leave gaps: with row 0 empty and row 1 filled, the first saved line
                        ' gets TEKHARSIRANO 2.
                        TEKHARSTKKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHARSTKKOD").ToString.Trim
                        If TEKHARSTKKOD = "" Then
                            'UYARI VERME
                            Continue For
                        End If

                        TEKHAROZKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHAROZKOD").ToString.Trim
                        TEKHARDEPOKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHARDEPOKOD").ToString.Trim
                        TEKHARSTKCINS = TeklifGridView1.GetRowCellValue(ii, "TEKHARSTKCINS").ToString.Trim
                        ' Unlike the validation loop, an empty TEKHARKODTIP is not defaulted to
                        ' Stok here, so every saved row must carry a value. CType of an empty
                        ' string to the enum throws, and the inner Catch rolls the whole save
                        ' back.
                        TEKHARKODTIP = CType(TeklifGridView1.GetRowCellValue(ii, "TEKHARKODTIP").ToString.Trim, KodTipi)
                        TEKHARSTKBRM = TeklifGridView1.GetRowCellValue(ii, "TEKHARSTKBRM").ToString.Trim
                        ' Every numeric cell follows the same rule: a blank cell becomes 0;
                        ' otherwise its trimmed text is assigned and converted to the field's
                        ' type.
                        TEKHARMIKTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARMIKTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARMIKTAR").ToString.Trim)
                        TEKHARMIKTAR2 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARMIKTAR2").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARMIKTAR2").ToString.Trim)
                        TEKHARMIKTAR3 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARMIKTAR3").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARMIKTAR3").ToString.Trim)
                        TEKHARFIYAT = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARFIYAT").ToString.Trim)
                        TEKHARKDVYUZ = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARKDVYUZ").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARKDVYUZ").ToString.Trim)
                        TEKHARKDVTUTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARKDVTUTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARKDVTUTAR").ToString.Trim)
                        TEKHARTUTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARTUTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARTUTAR").ToString.Trim)
                        TEKHARISKYUZ1 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ1").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ1").ToString.Trim)
                        TEKHARISKYUZ2 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ2").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ2").ToString.Trim)
                        TEKHARISKYUZ3 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ3").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ3").ToString.Trim)
                        TEKHARISKYUZ4 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ4").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ4").ToString.Trim)
                        TEKHARISKYUZ5 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ5").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYUZ5").ToString.Trim)
                        TEKHARISKYTUT1 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT1").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT1").ToString.Trim)
                        TEKHARISKYTUT2 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT2").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT2").ToString.Trim)
                        TEKHARISKYTUT3 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT3").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT3").ToString.Trim)
                        TEKHARISKYTUT4 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT4").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT4").ToString.Trim)
                        TEKHARISKYTUT5 = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT5").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARISKYTUT5").ToString.Trim)
                        TEKHARINDTOP = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARINDTOP").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARINDTOP").ToString.Trim)
                        TEKHARNETFIYAT = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARNETFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARNETFIYAT").ToString.Trim)
                        TEKHARDOVNETFIYAT = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVNETFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVNETFIYAT").ToString.Trim)
                        TEKHARACIKLAMA = TeklifGridView1.GetRowCellValue(ii, "TEKHARACIKLAMA").ToString.Trim
                        TEKHARACIKLAMA2 = TeklifGridView1.GetRowCellValue(ii, "TEKHARACIKLAMA2").ToString.Trim
                        TEKHARACIKLAMA3 = TeklifGridView1.GetRowCellValue(ii, "TEKHARACIKLAMA3").ToString.Trim
                        TEKHARBARKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHARBARKOD").ToString.Trim
                        TEKHARPARTINO = TeklifGridView1.GetRowCellValue(ii, "TEKHARPARTINO").ToString.Trim
                        TEKHARBENZERKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHARBENZERKOD").ToString.Trim
                        TEKHAROZDESKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHAROZDESKOD").ToString.Trim
                        ' Line due dates are stored as yyyyMMdd HH:mm text, and an empty cell is
                        ' stored as an empty string.
                        TEKHARTERMINTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARTERMINTAR").ToString = "", "", CType(TeklifGridView1.GetRowCellValue(ii, "TEKHARTERMINTAR"), DateTime).ToString("yyyyMMdd HH:mm"))
                        TEKHARDOVKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVKOD").ToString.Trim
                        TEKHARDOVTUR = TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVTUR").ToString.Trim
                        TEKHARDOVKUR = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVKUR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVKUR").ToString.Trim)
                        TEKHARDOVFIYAT = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVFIYAT").ToString.Trim)
                        TEKHARDOVTUTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVTUTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARDOVTUTAR").ToString.Trim)
                        TEKHAREN = If(TeklifGridView1.GetRowCellValue(ii, "TEKHAREN").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHAREN").ToString.Trim)
                        TEKHARBOY = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARBOY").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARBOY").ToString.Trim)
                        TEKHARHACIM = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARHACIM").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARHACIM").ToString.Trim)
                        TEKHARYUKSEKLIK = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARYUKSEKLIK").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARYUKSEKLIK").ToString.Trim)
                        TEKHARAGIRLIK = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARAGIRLIK").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARAGIRLIK").ToString.Trim)
                        TEKHARFIYTIP = TeklifGridView1.GetRowCellValue(ii, "TEKHARFIYTIP").ToString.Trim
                        TEKHARALISFIYAT = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARALISFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARALISFIYAT").ToString.Trim)
                        TEKHARALISDOVKOD = TeklifGridView1.GetRowCellValue(ii, "TEKHARALISDOVKOD").ToString.Trim
                        TEKHARALISFIYNO = TeklifGridView1.GetRowCellValue(ii, "TEKHARALISFIYNO").ToString.Trim
                        TEKHARKARYUZ = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARKARYUZ").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARKARYUZ").ToString.Trim)
                        TEKHARGENINDYUZ = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARGENINDYUZ").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARGENINDYUZ").ToString.Trim)
                        TEKHARGENINDTOP = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARGENINDTOP").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARGENINDTOP").ToString.Trim)
                        TEKHARKDVMATRAH = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARKDVMATRAH").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARKDVMATRAH").ToString.Trim)

                        If Islemler.Config(0).MdlDisTicaret = True Then
                            ' The TEKSAT cells are read only when foreign trade is enabled in
                            ' Islemler.Config(0), so the grid needs those columns only in that
                            ' case.
                            TEKSATSTKKOD = TeklifGridView1.GetRowCellValue(ii, "TEKSATSTKKOD").ToString.Trim
                            TEKSATSTKCINS = TeklifGridView1.GetRowCellValue(ii, "TEKSATSTKCINS").ToString.Trim
                            TEKSATSTKBRM = TeklifGridView1.GetRowCellValue(ii, "TEKSATSTKBRM").ToString.Trim
                            TEKSATMIKTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATMIKTAR").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKSATMIKTAR").ToString.Trim)
                            TEKSATTERMINTAR = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATTERMINTAR").ToString = "", "", CType(TeklifGridView1.GetRowCellValue(ii, "TEKSATTERMINTAR"), DateTime).ToString("yyyyMMdd HH:mm"))
                            TEKSATACIKLAMA = TeklifGridView1.GetRowCellValue(ii, "TEKSATACIKLAMA").ToString.Trim
                            TEKSATFIYAT = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATFIYAT").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKSATFIYAT").ToString.Trim)
                            TEKSATDOVKOD = TeklifGridView1.GetRowCellValue(ii, "TEKSATDOVKOD").ToString.Trim
                            TEKSATCARKOD = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARKOD").ToString.Trim
                            TEKSATCARUNVAN = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARUNVAN").ToString.Trim
                            TEKSATFIYAT2 = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATFIYAT2").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKSATFIYAT2").ToString.Trim)
                            TEKSATDOVKOD2 = TeklifGridView1.GetRowCellValue(ii, "TEKSATDOVKOD2").ToString.Trim
                            TEKSATCARKOD2 = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARKOD2").ToString.Trim
                            TEKSATCARUNVAN2 = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARUNVAN2").ToString.Trim
                            TEKSATFIYAT3 = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATFIYAT3").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKSATFIYAT3").ToString.Trim)
                            TEKSATDOVKOD3 = TeklifGridView1.GetRowCellValue(ii, "TEKSATDOVKOD3").ToString.Trim
                            TEKSATCARKOD3 = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARKOD3").ToString.Trim
                            TEKSATCARUNVAN3 = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARUNVAN3").ToString.Trim
                            TEKSATTERMINTAR2 = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATTERMINTAR2").ToString = "", "", CType(TeklifGridView1.GetRowCellValue(ii, "TEKSATTERMINTAR2"), DateTime).ToString("yyyyMMdd HH:mm"))
                            TEKSATTERMINTAR3 = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATTERMINTAR3").ToString = "", "", CType(TeklifGridView1.GetRowCellValue(ii, "TEKSATTERMINTAR3"), DateTime).ToString("yyyyMMdd HH:mm"))
                            TEKSATEURUSD = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATEURUSD").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKSATEURUSD").ToString.Trim)
                            TEKSATTLUSD = If(TeklifGridView1.GetRowCellValue(ii, "TEKSATTLUSD").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKSATTLUSD").ToString.Trim)
                            TEKSATCARTIP3 = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARTIP3").ToString.Trim
                            TEKSATCARTIP2 = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARTIP2").ToString.Trim
                            TEKSATCARTIP = TeklifGridView1.GetRowCellValue(ii, "TEKSATCARTIP").ToString.Trim
                        End If

                        ' Property rows are matched to the line by stock code only. If the same
                        ' code appears on two lines, its properties are inserted only for the first
                        ' of them.
                        For iii = 0 To If(EklenenStkKod.Add(TEKHARSTKKOD), DtOzellik.Rows.Count - 1, -1)
                            ' DtOzellik holds property rows for all stock codes; only rows whose
                            ' STKHAROZSTKKOD equals this line's code are inserted, each tagged
                            ' with refno and the module. The loop bound comes from HashSet.Add:
                            ' for a code already seen it returns False, the upper bound becomes
                            ' -1, and the body runs zero times.
                            Dim STKHAROZSTKKOD As String = DtOzellik(iii)("STKHAROZSTKKOD").ToString.Trim
                            If STKHAROZSTKKOD = TEKHARSTKKOD Then
                                Komut.CommandText = "INSERT INTO " & SirketName & "..TSTKHAROZELLIK(STKFISID,STKHAROZSTKKOD,STKHAROZELLIK,STKHARDEGER,STKHARDEGER2,STKHARDEGER3,STKHARDEGER4,STKHARDEGER5,STKMODUL)
VALUES('" & refno & "'," & SqlDeger(Komut, DtOzellik(iii)("STKHAROZSTKKOD").ToString.Trim) & "," & SqlDeger(Komut, DtOzellik(iii)("STKHAROZELLIK").ToString.Trim) & "," & SqlDeger(Komut, DtOzellik(iii)("STKHARDEGER").ToString.Trim) & ",
" & SqlDeger(Komut, DtOzellik(iii)("STKHARDEGER2").ToString.Trim) & "," & SqlDeger(Komut, DtOzellik(iii)("STKHARDEGER3").ToString.Trim) & "," & SqlDeger(Komut, DtOzellik(iii)("STKHARDEGER4").ToString.Trim) & "," & SqlDeger(Komut, DtOzellik(iii)("STKHARDEGER5").ToString.Trim) & ",'" & txtKaynak.EditValue & "')"
                                Komut.ExecuteNonQuery()
                                Komut.Parameters.Clear()
                            End If
                        Next

                        ' The line insert returns its new TEKHARID through SCOPE_IDENTITY. The
                        ' TTEKSAT row and the line total rows use that id as their link to this
                        ' line.
                        Komut.CommandText = "INSERT INTO 
                 " & SirketName & "..TTEKHAR([TEKHARTEKFISID],[TEKHARKODTIP],[TEKHARSTKKOD],[TEKHARSIRANO],[TEKHARSTKCINS],[TEKHARSTKBRM],[TEKHARMIKTAR],[TEKHARMIKTAR2],
                [TEKHARMIKTAR3],[TEKHARDEPOKOD],[TEKHARFIYTIP],[TEKHARFIYAT],
                [TEKHARKDVYUZ],[TEKHARKDVTUTAR],[TEKHARTUTAR],
                [TEKHARISKYUZ1],[TEKHARISKYUZ2],[TEKHARISKYUZ3],
                [TEKHARISKYUZ4],[TEKHARISKYUZ5],
                [TEKHARISKYTUT1], [TEKHARISKYTUT2], [TEKHARISKYTUT3],
                [TEKHARISKYTUT4], [TEKHARISKYTUT5],
                [TEKHARINDTOP],[TEKHARACIKLAMA],[TEKHARACIKLAMA2],[TEKHARACIKLAMA3],
                [TEKHARTERMINTAR],TEKHARDOVKOD,TEKHARDOVTUR,TEKHARDOVKUR,TEKHARDOVFIYAT,TEKHARDOVTUTAR,TEKHAREN,TEKHARBOY,TEKHARHACIM,
                TEKHARYUKSEKLIK,TEKHARAGIRLIK,TEKHARNETFIYAT,TEKHARBARKOD,TEKHAROZDESKOD,TEKHARBENZERKOD,
                TEKHARALISFIYAT,TEKHARALISDOVKOD,TEKHARALISFIYNO,TEKHARKARYUZ,TEKHARGENINDYUZ,TEKHARGENINDTOP,
                TEKHARKDVMATRAH,TEKHARDOVNETFIYAT,TEKHARPARTINO,TEKHAROZKOD) VALUES('" & refno & "','" & TEKHARKODTIP & "'," & SqlDeger(Komut, TEKHARSTKKOD) & ",'" & ii + 1 & "'," & SqlDeger(Komut, TEKHARSTKCINS) & "," & SqlDeger(Komut, TEKHARSTKBRM) & ",'" & DecimalToSting(TEKHARMIKTAR) & "',
                '" & DecimalToSting(TEKHARMIKTAR2) & "','" & DecimalToSting(TEKHARMIKTAR3) & "'," & SqlDeger(Komut, TEKHARDEPOKOD.ToString.Trim) & "," & SqlDeger(Komut, TEKHARFIYTIP) & ",'" & DecimalToSting(TEKHARFIYAT) & "','" & DecimalToSting(TEKHARKDVYUZ) & "',
                '" & DecimalToSting(TEKHARKDVTUTAR) & "','" & DecimalToSting(TEKHARTUTAR) & "','" & DecimalToSting(TEKHARISKYUZ1) & "','" & DecimalToSting(TEKHARISKYUZ2) & "',
                '" & DecimalToSting(TEKHARISKYUZ3) & "',
                 '" & DecimalToSting(TEKHARISKYUZ4) & "', '" & DecimalToSting(TEKHARISKYUZ5) & "',
                 '" & DecimalToSting(TEKHARISKYTUT1) & "', '" & DecimalToSting(TEKHARISKYTUT2) & "', '" & DecimalToSting(TEKHARISKYTUT3) & "',
                  '" & DecimalToSting(TEKHARISKYTUT4) & "', '" & DecimalToSting(TEKHARISKYTUT5) & "',
                '" & DecimalToSting(TEKHARINDTOP) & "'," & SqlDeger(Komut, TEKHARACIKLAMA.ToString.Trim) & "," & SqlDeger(Komut, TEKHARACIKLAMA2.ToString.Trim) & ",
                " & SqlDeger(Komut, TEKHARACIKLAMA3.ToString.Trim) & ",'" & TEKHARTERMINTAR & "'," & SqlDeger(Komut, TEKHARDOVKOD) & "," & SqlDeger(Komut, TEKHARDOVTUR) & ",'" & DecimalToSting(TEKHARDOVKUR) & "','" & DecimalToSting(TEKHARDOVFIYAT) & "','" & DecimalToSting(TEKHARDOVTUTAR) & "',
                '" & DecimalToSting(TEKHAREN) & "', '" & DecimalToSting(TEKHARBOY) & "','" & DecimalToSting(TEKHARHACIM) & "','" & DecimalToSting(TEKHARYUKSEKLIK) & "',
                '" & DecimalToSting(TEKHARAGIRLIK) & "','" & DecimalToSting(TEKHARNETFIYAT) & "'," & SqlDeger(Komut, TEKHARBARKOD.ToString.Trim) & ",
                " & SqlDeger(Komut, TEKHAROZDESKOD) & "," & SqlDeger(Komut, TEKHARBENZERKOD) & ",'" & DecimalToSting(TEKHARALISFIYAT) & "',
                " & SqlDeger(Komut, TEKHARALISDOVKOD) & "," & SqlDeger(Komut, TEKHARALISFIYNO) & ",'" & DecimalToSting(TEKHARKARYUZ) & "',
                '" & DecimalToSting(TEKHARGENINDYUZ) & "','" & DecimalToSting(TEKHARGENINDTOP) & "',
                '" & DecimalToSting(TEKHARKDVMATRAH) & "','" & DecimalToSting(TEKHARDOVNETFIYAT) & "'," & SqlDeger(Komut, TEKHARPARTINO) & "," & SqlDeger(Komut, TEKHAROZKOD) & ")
                        SELECT SCOPE_IDENTITY()"

                        TEKHARID = CType(Komut.ExecuteScalar, Integer)
                        Komut.Parameters.Clear()

                        ' YanBekle is True only while the new id and sequence number are written
                        ' into the grid row, and is reset right after. The grid row then holds the
                        ' TEKHARID and TEKHARSIRANO just saved.
                        YanBekle = True
                        'Gridin Değerleri değiştiriliyor.
                        TeklifGridView1.SetRowCellValue(ii, "TEKHARID", TEKHARID)
                        TeklifGridView1.SetRowCellValue(ii, "TEKHARSIRANO", ii + 1)
                        YanBekle = False

                        'TEKSAT
                        If Islemler.Config(0).MdlDisTicaret = True Then
                            ' A TTEKSAT row is written only for lines with a TEKSATSTKKOD. It is
                            ' linked by refno, by TEKHARID and by the same ii + 1 sequence as the
                            ' line. This statement names TTEKSAT without the SirketName prefix.
                            If TEKSATSTKKOD <> "" Then
                                Komut.CommandText = "INSERT INTO TTEKSAT(TEKSATTEKFISID,TEKSATSTKKOD,TEKSATSTKCINS,
TEKSATSTKBRM,TEKSATMIKTAR,TEKSATTERMINTAR,TEKSATACIKLAMA,TEKSATFIYAT,TEKSATDOVKOD,TEKSATCARKOD,
TEKSATCARUNVAN,TEKSATFIYAT2,TEKSATDOVKOD2,TEKSATCARKOD2,TEKSATCARUNVAN2,TEKSATFIYAT3,
TEKSATDOVKOD3,TEKSATCARKOD3,
TEKSATCARUNVAN3,TEKSATTERMINTAR2,TEKSATTERMINTAR3,TEKSATEURUSD,TEKSATTLUSD,
TEKSATCARTIP3,TEKSATCARTIP2,
TEKSATCARTIP,TEKSATHARID,TEKSATHARSIRANO) VALUES('" & refno & "'," & SqlDeger(Komut, TEKSATSTKKOD) & "," & SqlDeger(Komut, TEKSATSTKCINS) & "," & SqlDeger(Komut, TEKSATSTKBRM) & ",
'" & DecimalToSting(TEKSATMIKTAR) & "','" & TEKSATTERMINTAR & "',
" & SqlDeger(Komut, TEKSATACIKLAMA) & ",'" & DecimalToSting(TEKSATFIYAT) & "',
" & SqlDeger(Komut, TEKSATDOVKOD) & "," & SqlDeger(Komut, TEKSATCARKOD) & "," & SqlDeger(Komut, TEKSATCARUNVAN) & ",
'" & DecimalToSting(TEKSATFIYAT2) & "'," & SqlDeger(Komut, TEKSATDOVKOD2) & "," & SqlDeger(Komut, TEKSATCARKOD2) & ",
" & SqlDeger(Komut, TEKSATCARUNVAN2) & ",'" & DecimalToSting(TEKSATFIYAT3) & "',
" & SqlDeger(Komut, TEKSATDOVKOD3) & "," & SqlDeger(Komut, TEKSATCARKOD3) & "," & SqlDeger(Komut, TEKSATCARUNVAN3) & ",
'" & TEKSATTERMINTAR2 & "','" & TEKSATTERMINTAR3 & "',
'" & DecimalToSting(TEKSATEURUSD) & "','" & DecimalToSting(TEKSATTLUSD) & "',
" & SqlDeger(Komut, TEKSATCARTIP3) & "," & SqlDeger(Komut, TEKSATCARTIP2) & "," & SqlDeger(Komut, TEKSATCARTIP) & ",
'" & TEKHARID & "','" & ii + 1 & "')"
                                Komut.ExecuteNonQuery()
                                Komut.Parameters.Clear()
                            End If
                        End If

                        ' Packaging text and packaging quantity are optional per line. Each
                        ' non-empty one becomes a line total row whose THTREFNO is the line id and
                        ' THTTIPI the header id, dated with the header date. A blank quantity cell
                        ' counts as 0 and adds no row.
                        Dim AMBALAJ As String = TeklifGridView1.GetRowCellValue(ii, "TEKHARAMBALAJ").ToString.Trim
                        Dim OZELLIK As String = TeklifGridView1.GetRowCellValue(ii, "TEKHARSTKOZELLIK").ToString.Trim
                        Dim AMBALAJMIK As Decimal = If(TeklifGridView1.GetRowCellValue(ii, "TEKHARAMBALAJMIK").ToString.Trim = "", 0, TeklifGridView1.GetRowCellValue(ii, "TEKHARAMBALAJMIK").ToString.Trim)


                        If AMBALAJ <> "" Then

                            ListTEKHARTOPLAM.Add(New TTEKHARTOPLAM With {
                            .THTREFNO = TEKHARID,
                            .THTTIPI = refno,
                                                .THTTAR = EtaTeklif.TEKFISTAR,
                            .THTKONU = TekHarTopKonu.Ambalaj,
                            .THTBASLIK = EnumToDescriptionStr(TekHarTopKonu.Ambalaj),
                                .THTACIKLAMA1 = AMBALAJ
                         })

                        End If
                        If AMBALAJMIK <> 0 Then
                            ListTEKHARTOPLAM.Add(New TTEKHARTOPLAM With {
                            .THTREFNO = TEKHARID,
                            .THTTIPI = refno,
                                                     .THTTAR = EtaTeklif.TEKFISTAR,
                            .THTBASLIK = EnumToDescriptionStr(TekHarTopKonu.AmbalajMiktari),
                             .THTKONU = TekHarTopKonu.AmbalajMiktari,
                            .THTSAYI1 = AMBALAJMIK
                         })
                        End If
                        '---------------------------------------------------------------

                    Next
                    ' Resetting GridDegisim means a later save without further grid edits updates
                    ' only the header and side data and leaves the lines alone. The reset is
                    ' reached only when the loop finishes, so a failure inside it leaves the flag
                    ' set and the next attempt rewrites the lines again.
                    GridDegisim = False
                    ' All line total rows are created in one call after the loop, since each row
                    ' needs the TEKHARID that exists only once its line is inserted.
                    If ListTEKHARTOPLAM.Count > 0 Then
                        'teklif toplam ekranında kayıtlar görünür ve yapılan değişiklikler kaydedilir.
                        MngToplam.CreateHarToplam(ListTEKHARTOPLAM)
                    End If
                End If
                '------------------------

                'Kullanıcı Eklenen Kolonlar Ekleniyor. Detaayları
                Call UserDetayTan1.Kaydet(refno, CType(txtKaynak.EditValue, Moduller), "", 1, Komut)

                ' The payment plan is handed the same Komut, as are the detail columns just above.
                ' Both run on every save, whether or not the lines were rewritten.
                Call UserOdemePlan1.Kaydet(refno, CType(txtKaynak.EditValue, Moduller), Komut)


                'Yenilikler
                '2020.02.18 de eklendi. eski adı GirisKayitSirket olan Sub'taki ve log kodlara eta dan sirket dbye kayıt eden kod eklendi.

                Genel.SetSirketLog(CType(txtKaynak.EditValue, Moduller), KulKod, refno, "", SirlogKytTipi.OlusturmaDegisiklik, SirlogKonu.Teklif)

                '2019.07.11 de Eklendi.-----------------------------------------------------------
                '2020.02.18 de eklendi. eski adı GirisKayitEta olan Sub'taki ve log kodlara eta dan sirket dbye kayıt eden kod eklendi.
                Dim mngAkt As ManageAktivite = New ManageAktivite(Komut, SirketName)
                ' Every save appends one completed activity row with TEKAKTSIRANO 0 and status
                ' DurumTanim. These TEKAKT rows are what the status checks at the start of the
                ' method read, so this save becomes the latest activity for this refno and module.
                Dim Aktivite As Aktivite = New Aktivite
                Aktivite.TEKAKTREFNO = refno
                Aktivite.TEKAKTSIRANO = 0
                Aktivite.TEKAKTKOD = ""
                Aktivite.TEKAKTMODUL = txtKaynak.EditValue
                Aktivite.TEKAKTDURUMU = DurumTanim
                ' The activity, addition and update stamps all take the current time.
                Aktivite.TEKAKTTAR = Now
                Aktivite.TEKAKTEKLEMETAR = Now
                Aktivite.TEKAKTGUNCELLEMETAR = Now
                Aktivite.TEKAKTEKLEYEN = KulKod
                Aktivite.TEKAKTGUNCELLEYEN = KulKod
                Aktivite.TEKAKTHATIRLAT = False
                Aktivite.TEKAKTHATNOT = ""
                Aktivite.TEKAKTHATTAR = Nothing
                Aktivite.TEKAKTTAMAM = True
                Aktivite.TEKAKTOKMESAJ = AktiviteAcklm
                Aktivite.TEKAKTNEDEN = 0
                Aktivite.TEKAKTNOT = AktiviteAcklm
                mngAkt.InsertAktivite(Aktivite)
                '-----------------------------
                Trans.Commit()
                ' The connection is closed only after Commit; closing it while the transaction is
                ' still open would end the transaction without committing.
                Baglan.Close()
                Mesaj(Msg.Saved, False)

                ' Writing refno back into txtrefno makes the next click an update of this record.
                ' The caption then shows the module and the id.
                txtrefno.Text = refno
                Me.Text = "Teklif (" & If(txtKaynak.EditValue = Moduller.Servis, "Servis", "Satış") & ")" & " (" & txtrefno.Text.Trim & ")"

                ' Only the save-and-new button resets the form, by calling Yeni with the same
                ' module. Bekle is cleared only on this successful path.
                If e.Item.Name = btn_KaydetYeni.Name Then
                    Call Yeni(txtKaynak.EditValue)
                End If
                Bekle = False


            Catch ex As Exception
                ' Rollback sits in its own Try because it can throw too, for example when the
                ' connection is already broken. A failed rollback is ignored, so the exception
                ' shown is the original one.
                Try
                    Trans.Rollback()
                Catch ex2 As Exception
                End Try
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            ' Errors from the validation phase, before any transaction exists, end up here and are
            ' only reported.
            Msg.Hata(ex)
        End Try
    End Sub

    Private Shared Function SqlDeger(komut As SqlCommand, deger As Object) As String
        Dim ad As String = "@prm" & komut.Parameters.Count
        komut.Parameters.AddWithValue(ad, If(deger, CObj("")))
        Return ad
    End Function
End Class
