' Resets the quote form to an empty new record and deletes the quote that is currently loaded.
' Yeni checks the save permission for the source module, clears or defaults every header field
' from parameters, and binds the line grid to an empty table shaped like the line table. It then
' pre-adds blank rows and reloads the customer and header data. Sil refuses when no reference
' number is loaded, when a won or lost activity exists, or, with the approval module on, when an
' approval record exists. Otherwise it deletes inside one transaction after confirmation and calls
' Yeni with the same source. Both methods reopen the shared connection Baglan themselves and clear
' the Bekle flag.
Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Proc"

    ''' <summary>
    ''' Kaynak decides which permission is checked, how the form is titled and which module value
    ''' later saves and deletes use.
    ''' </summary>
    Public Sub Yeni(ByVal Kaynak As ObredexCommon.Obredex.Enums.Moduller)
        Try

            ' If the permission check fails, Bekle is cleared and the method returns before any
            ' field is touched, so the previous record stays on screen.
            If Kaynak = ObredexCommon.Obredex.Enums.Moduller.Teklif Then
                If Yetki.Teklif(ObredexCommon.Obredex.Yetki.Teklif.TKayit, True) Then

                Else
                    Bekle = False
                    Exit Sub
                End If
            Else
                ' Any value other than Teklif is forced to Servis, so everything below only ever
                ' sees one of these two modules.
                Kaynak = ObredexCommon.Obredex.Enums.Moduller.Servis
                If Yetki.Servis(ObredexCommon.Obredex.Yetki.Servis.SFisKayit, True) Then

                Else
                    Bekle = False
                    Exit Sub
                End If

            End If

            XtraTabControl1.SelectedTabPage = tabFisBilgileri
            txtCarKod.Focus()
            txtNot.Text = ""
            txttarih.EditValue = Now
            txtIsyeri.Text = ObredexCommon.Islemler.Ozellikler.IsyeriKodu
            txtCarOtoCikFiyNo.Text = ""
            txtevrakno2.Text = ""
            txtTalepNo.Text = ""

            txtTel.Text = ""
            txtTel2.Text = ""
            txtTel3.Text = ""
            txtEposta.Text = ""


            txtadres.Text = ""
            txtAdres2.Text = ""
            txtAdres3.Text = ""

            ' The default customer code comes from parameters. When it is not empty, it is loaded
            ' near the end through CariGetir.
            txtCarKod.Text = ObredexCommon.Obredex.Params.ParamList.Teklif.KDefaultCari
            txtcarunvan.Text = ""
            txtcaryetkili.Text = ""
            txtNakliye.SelectedItem = ""
            txttermintarihi.EditValue = Nothing
            txtVadeTar.EditValue = Nothing
            txtGecerlilikSure.EditValue = Nothing
            txtAdresNoFat.EditValue = 0

            txtIl.Text = ""
            txtIlce.Text = ""
            txtUlke.Text = ""
            txtMusteriTip.SelectedIndex = 0

            txtodemesekli.Text = ""
            txtKaporaDovizKodu.Text = ""
            txtKaporaTutar.EditValue = 0

            txtIskontoYuzde.EditValue = 0D
            txtIskontoTutar.EditValue = 0D

            txtteslimatsekli.EditValue = ObredexCommon.Obredex.Params.ParamList.Teklif.KTeslimatSekli
            txtVerdaire.Text = ""
            txtVerHesNo.Text = ""

            txtHazKod.Text = ""
            txtHazAciklama.Text = ""
            txtHazTar.EditValue = Nothing
            txtKontrolKod.Text = ""
            txtKontrolAciklama.Text = ""
            txtKontrolTar.EditValue = Nothing
            txtOnayKod.Text = ""
            txtOnayAciklama.Text = ""
            txtOnayTar.EditValue = Nothing

            txtOzkod1.Text = ObredexCommon.Obredex.Params.ParamList.Teklif.KFisOzelKodOnDegerOzelKod1
            txtOzkod2.Text = ObredexCommon.Obredex.Params.ParamList.Teklif.KFisOzelKodOnDegerOzelKod2
            txtOzkod3.Text = ObredexCommon.Obredex.Params.ParamList.Teklif.KFisOzelKodOnDegerOzelKod3
            txtSevkCarKod.Text = ""
            txtSevkCarUnvan.Text = ""
            txtPostaKodu.Text = ""
            txtadresyetkili.Text = ""
            txtDovTar.EditValue = Now
            txtDovKod.Text = ""
            txtDovTur.Text = ""
            txtDepo.Text = ObredexCommon.Obredex.Params.ParamList.Depo.KAnaDepoKodu
            checkYazdirildiMi.Checked = False
            txtDovKur.EditValue = 0D

            txtFatAdr1.Text = ""
            txtFatAdr2.Text = ""
            txtFatAdr3.Text = ""
            txtFatAdrUlke.Text = ""
            txtFatAdrIl.Text = ""
            txtFatAdrIlce.Text = ""
            txtFatPostaKodu.Text = ""

            txtSeviyeNo.EditValue = ObredexCommon.Islemler.KulSevNo

            txtTasiyiciKod.Text = ""
            txtTasiyiciUnvan.Text = ""
            txtVergiKimlikTipi.SelectedIndex = 0
            txtVergiKimlikNo.Text = ""
            txtTeslimEden.Text = ""

            txtSurucuKodu.Text = ""
            txtSurucuAdi.Text = ""
            txtSurucuSoyadı.Text = ""
            txtSurucuTcNo.Text = ""

            txtAracPlaka.Text = ""

            UserDetayTan1.Doldur(Kaynak, -1, "")
            UserOdemePlan1.Doldur(Kaynak, 0)

            txtSaticiKodu.ReadOnly = False
            txtSaticiKodu.Enabled = True
            txtSaticiKodu.Properties.Buttons(0).Enabled = True

            ' Closing first lets Open run without throwing when an earlier step left the
            ' connection open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim kmt As SqlClient.SqlCommand = New SqlClient.SqlCommand
            kmt.Connection = Baglan

            Dim disticaretjoin As String = ""
            ' With the foreign trade module on, the left join adds the TTEKSAT columns to the
            ' grid's schema as well.
            If ObredexCommon.Islemler.Config(0).MdlDisTicaret Then
                disticaretjoin = "LEFT JOIN " & ObredexCommon.Islemler.SirketName & "..TTEKSAT WITH(NOLOCK) ON(TEKHARID=TTEKSAT.TEKSATHARID)"
            End If

            ' WHERE 1=0 returns no rows, so Fill only builds the columns. The three constant
            ' columns give the grid fields that are not read from TTEKHAR, with empty text and a
            ' numeric(28,9) zero.
            kmt.CommandText = "select *,
'' AS TEKHARAMBALAJ,'' AS TEKHARSTKOZELLIK,
cast(0 as numeric(28,9)) AS TEKHARAMBALAJMIK 

from  " & ObredexCommon.Islemler.SirketName & "..TTEKHAR WITH(NOLOCK)
" & disticaretjoin & " WHERE 1=0"
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(kmt)
            Dim dtGrid As DataTable = New DataTable
            da.Fill(dtGrid)
            GridControl1.DataSource = dtGrid

            GridControl2.DataSource = ""
            ' The connection is closed once the schema is loaded, because nothing below needs it
            ' until CariGetir and BaslikGetir run.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            Dim x As Integer
            ' The range 0 To 50 is inclusive, so 51 blank rows are added for data entry.
            For x = 0 To 50
                TeklifGridView1.AddNewRow()
            Next
            TeklifGridView1.FocusedRowHandle = 0

            txtevrakno.Text = ""
            txtGenelToplam.EditValue = 0D
            txtKdvTutari.EditValue = 0D
            txtMalToplami.EditValue = 0D
            txtAraToplam.EditValue = 0D
            txtIndirimToplami.EditValue = 0D

            txtDovGenelToplam.EditValue = 0D
            txtDovKdvTutari.EditValue = 0D
            txtDovMalToplami.EditValue = 0D
            txtDovAraToplam.EditValue = 0D
            txtDovIndirimToplami.EditValue = 0D


            picLogo.Image = My.Resources.Resources.ResimYok

            If Kaynak = ObredexCommon.Obredex.Enums.Moduller.Servis Then
                txtKaynak.EditValue = ObredexCommon.Obredex.Enums.Moduller.Servis

            ElseIf Kaynak = ObredexCommon.Obredex.Enums.Moduller.Teklif Then
                txtKaynak.EditValue = ObredexCommon.Obredex.Enums.Moduller.Teklif

            End If

            txtSaticiKodu.Text = ObredexCommon.Obredex.Params.ParamList.Teklif.KPlasiyerKodu
            Me.Text = "Teklif (" & If(Kaynak = ObredexCommon.Obredex.Enums.Moduller.Servis, "Servis", "Satış") & ")"

            DtOzellik.Rows.Clear()

            ' IhracBekle is True only while the default export option is assigned and is cleared
            ' right after.
            IhracBekle = True
            rbgIhracKayitli.SelectedIndex = ObredexCommon.Obredex.Params.ParamList.Teklif.KIhracKayitli
            IhracBekle = False
            txttarih.Focus()

            ' An empty txtrefno is what Sil reads as "no loaded record", so a fresh form cannot be
            ' deleted.
            txtrefno.Text = ""
            txtsipfisrefno.Text = ""
            txtevrakno.Text = ""
            txtevrakno2.Text = ""

            TeklifGridView1.FocusedColumn = TeklifGridView1.Columns("TEKHARKODTIP")
            TeklifGridView1.Focus()

            TeklifGridView1.FocusedRowHandle = 0
            ' The customer is only fetched when a default code was set at the top of the method.
            If txtCarKod.Text <> "" Then CariGetir(txtCarKod.Text.Trim, "Kayıtlı")
            BaslikGetir()

            ' The wait flags are cleared only after all fields are set, and the permission-based
            ' control state is applied last.
            Bekle = False
            YanBekle = False
            YetkiKontrol()

        Catch ex As Exception
            ' On an exception the form may be only partly reset. The error is shown and not
            ' rethrown.
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the loaded quote's header, lines, optional foreign trade rows and activities. Each
    ''' guard closes the connection before it returns.
    ''' </summary>
    Public Sub Sil()

        Try

            If txtrefno.Text = "" Then
                Msg.Hata("Silinecek Kayıt Bulunamadı...")
                Exit Sub
            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim kmt As SqlClient.SqlCommand = New SqlClient.SqlCommand
            kmt.Connection = Baglan

            ' This finds any activity for this reference and module whose state is won or lost.
            ' Concatenating with an empty string turns a Nothing module value into an empty
            ' string.
            kmt.CommandText = "select top 1 1 from  " & ObredexCommon.Islemler.SirketName & "..TEKAKT WITH(NOLOCK) WHERE TEKAKTREFNO=@REFNO 
and TEKAKTMODUL=@MODUL AND TEKAKTDURUMU IN ('Kazanıldı','Kaybedildi')"
            kmt.Parameters.AddWithValue("@REFNO", txtrefno.Text.Trim)
            kmt.Parameters.AddWithValue("@MODUL", txtKaynak.EditValue & "")


            ' With no matching activity row the scalar is Nothing and deletion continues. Any
            ' matching row stops it here.
            Dim KapaliAktiviteVar As Integer = If(kmt.ExecuteScalar Is Nothing, 0, 1)

            ' Quotes with a closed activity cannot be removed, so the connection is closed and the
            ' user is told.
            If KapaliAktiviteVar = 1 Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Msg.Mesaj("Kazanılan veya Kaybedilen Teklif Silinemez ...", True)
                Exit Sub
            End If


            'Onaylanmışsa silinsin mi?
            If ObredexCommon.Islemler.Config(0).MdlTeklifOnay Then

                ' The same command is reused, and its @REFNO parameter is still bound. Any
                ' approval row with a non-zero reference blocks the deletion.
                kmt.CommandText = "select top 1 * FROM  " & ObredexCommon.Islemler.SirketName & "..TTEKFISONAY WHERE TEKFISONAYREFNO=@REFNO AND TEKFISONAYREFNO<>0"

                Dim DRR As SqlClient.SqlDataReader = kmt.ExecuteReader
                If DRR.Read Then
                    DRR.Close()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                    Msg.Mesaj("Onaylanmış / Red Edilmiş Teklif Üzerinde Silme İşlemi Yapılamaz ...", True)
                    Exit Sub
                End If

                ' The reader must be closed before the command runs again on this connection.
                DRR.Close()

            End If

            ' Parameters are cleared before the command object is handed to ManageAktivite, which
            ' receives this same command and the company name.
            kmt.Parameters.Clear()
            Dim ManageAktivite As New ObredexCommon.Obredex.Data.PrileZo.Manage.ManageAktivite(kmt, ObredexCommon.Islemler.SirketName)

            ' Only an OK answer goes on to delete. Any other answer closes the connection and
            ' leaves the record alone.
            If Msg.Sor(Msg.AskDelete, True) = DialogResult.OK Then
                ' The transaction is attached to the command, so every delete below that runs
                ' through kmt commits or rolls back together.
                Dim tr As SqlClient.SqlTransaction = Baglan.BeginTransaction
                kmt.Transaction = tr
                Try
                    kmt.Parameters.Clear()
                    kmt.Parameters.AddWithValue("@REFNO", txtrefno.Text.Trim)

                    ' The header is matched by TEKFISID, while the lines and foreign trade rows
                    ' are matched by their header ID column. All three use the same @REFNO value.
                    kmt.CommandText = "DELETE  FROM  " & ObredexCommon.Islemler.SirketName & "..TTEKFIS WHERE TEKFISID=@REFNO"
                    kmt.ExecuteNonQuery()

                    kmt.CommandText = "DELETE FROM  " & ObredexCommon.Islemler.SirketName & "..TTEKHAR WHERE TEKHARTEKFISID=@REFNO"
                    kmt.ExecuteNonQuery()

                    If ObredexCommon.Islemler.Config(0).MdlDisTicaret Then
                        kmt.CommandText = "DELETE FROM  " & ObredexCommon.Islemler.SirketName & "..TTEKSAT WHERE TEKSATTEKFISID=@REFNO"
                        kmt.ExecuteNonQuery()
                    End If

                    ' Parameters are cleared again before DeleteAktivite, in case it adds its own
                    ' to the shared command.
                    kmt.Parameters.Clear()
                    ManageAktivite.DeleteAktivite(txtKaynak.EditValue, "", txtrefno.Text.Trim, 0)

                    ' Commit happens only after every delete has succeeded. An exception in any of
                    ' them jumps to the rollback below.
                    tr.Commit()

                    Msg.Mesaj(Msg.Deleted, False)
                    ' Yeni reopens Baglan itself and rebuilds the form for the same module the
                    ' deleted quote belonged to.
                    Yeni(txtKaynak.EditValue)
                    Bekle = False


                Catch ex As Exception
                    Try
                        ' Errors from the rollback are swallowed so that the original failure is
                        ' the one reported.
                        tr.Rollback()

                    Catch exx As Exception
                    End Try
                    Msg.Hata(ex)
                End Try
            Else
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
End Class
