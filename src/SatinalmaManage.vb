' Turns the priced lines of one offer into a purchase request and logs that step as an activity.
' The constructor stores the offer id, the source module and a shared SqlCommand, and SatinAlma
' then runs every query through that one command, changing its CommandText and parameters step by
' step. SatinAlma loads the offer lines, checks the latest matching activity state, and builds one
' TALEP item per line that has a price number, using the supplier data for that number. It passes
' the items to ManegeSatinalma.CreateTalep, inserts a "Satınalma Talep Oluşturuldu" activity and
' returns the new request id.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Satinalma
Imports ObredexCommon.Obredex.Data.PrileZo.Manage
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelSatinalmaGrup
Imports ObredexCommon.Obredex.Data.PrileZo.MdlAktivite
Imports ObredexCommon.Obredex.Enums

Public Class SatinalmaManage
    Private TeklifId As Integer
    Private Kaynak As Moduller
    ''' <summary>
    ''' One command object serves every query of SatinAlma, so its text and parameters are replaced
    ''' before each use.
    ''' </summary>
    Private Command As SqlClient.SqlCommand

    Dim Msg As New Messages(Islemler.ApplicationName)

    ''' <summary>
    ''' The connection check runs before any query; a command without a connection fails here with
    ''' an exception.
    ''' </summary>
    Sub New(_TeklifId As Integer, _command As SqlClient.SqlCommand, _Kaynak As Moduller)
        TeklifId = _TeklifId
        Kaynak = _Kaynak
        Command = _command
        If Command.Connection Is Nothing Then
            Throw New Exception("Geçersiz Bağlantı Cümlesi. SqlConnection String Özelliği Başlatılmamış ...")
        End If
    End Sub

    ''' <summary>
    ''' Returns the id of the created request as an integer, or 0 when no activity matches, the
    ''' latest state blocks the request, or no line has a price number; any exception goes to the
    ''' caller.
    ''' </summary>
    Function SatinAlma() As Integer
        Try
            Dim UrunFiyat As String = "", UrunKod As String = "", UrunDoviz As String = "", UrunAcik As String = "", UrunSiraNo As String = ""
            ' The adapter fills HarDt fully before the command text is replaced, so the later
            ' queries on the same command do not disturb this row set.
            Command.CommandText = "SELECT * FROM " + Islemler.SirketName + "..TTEKHAR WITH(NOLOCK)
WHERE TEKHARTEKFISID='" & TeklifId & "'"
            Dim HarDa As New SqlClient.SqlDataAdapter(Command)
            Dim HarDt As New DataTable
            HarDa.Fill(HarDt)
            Dim CrDr As SqlClient.SqlDataReader
            Dim Isat As New ISatinAlma(Islemler.KulKod, Islemler.KulAdi)

            Dim TalepEklemeler As New ManegeSatinalma(Command, Islemler.MasterName, Islemler.KulKod, Isat)

            Dim ItemTalep As New List(Of TALEP)
            Dim Durum As String = ""
            ' Takes the newest activity by update date among the listed states; only
            ' "Güncellendi", "Satınalma Fiyat Araştırıldı" and "Satınalma Talep Oluşturuldu" let
            ' the method go on.
            Command.CommandText = "select top 1 * from " & Islemler.SirketName & "..TEKAKT WITH(NOLOCK) WHERE TEKAKTREFNO='" & TeklifId & "' 
            and TEKAKTMODUL='" & Kaynak & "' AND TEKAKTDURUMU IN ('Oluşturuldu','Güncellendi','Kaybedildi','Satınalma Bekliyor','Satınalma Fiyat Araştırıldı','Satınalma Talep Oluşturuldu') ORDER BY TEKAKTGUNCELLEMETAR DESC"
            CrDr = Command.ExecuteReader
            If CrDr.Read Then
                Durum = CrDr("TEKAKTDURUMU").ToString
                CrDr.Close()
                ' A latest state of "Kaybedildi", "Satınalma Bekliyor" or "Oluşturuldu", or no
                ' matching activity at all, ends the call with 0. Nothing is written in that case.
                If Durum = "Kaybedildi" Or Durum = "Satınalma Bekliyor" Or Durum = "Oluşturuldu" Then
                    Return 0
                End If
            Else
                CrDr.Close()
                Return 0

            End If
            CrDr.Close()

            For i As Integer = 0 To HarDt.Rows.Count - 1
                Dim HarRow As DataRow = HarDt.Rows(i)
                UrunFiyat = HarRow.Item("TEKHARALISFIYNO").ToString
                UrunKod = HarRow.Item("TEKHARSTKKOD").ToString
                ' A line whose price number is "0" or empty adds no item to the request.
                If UrunFiyat = "0" Or UrunFiyat = "" Then Continue For
                Dim UrunOnCarKod As String = "", UrunCariTip As String = "", UrunOnCarUnvan As String = ""
                Dim ALSFIY As Decimal = 0, ALSDOV As String = ""
                Dim ACIKLAMA As String = ""
                Dim TERMINTAR As Object = Nothing, MIKTAR As Decimal = 0
                Dim UrunStokKod As String = "", UrunStokCins As String = "", DEPOKOD As String = "", STKBRM As String = ""
                Dim MIKTAR2 As Decimal = 0
                Dim KODTIP As Integer = 0
                ' TEKHARALISFIYNO selects one of three column sets in TTEKSAT, so a value of 2
                ' reads TEKSATFIYAT2, TEKSATDOVKOD2, TEKSATCARKOD2 and so on; any other value
                ' yields an empty string. A term date in year 1900 is replaced by the header's
                ' TEKFISTESLIMATSURE.
                Command.CommandText = "select TEKHARACIKLAMA,TEKHARDEPOKOD,TEKHARSTKKOD,TEKHARSTKCINS,TEKHARSTKBRM,TEKHARMIKTAR,TEKHARMIKTAR2,TEKHARKODTIP,TEKHARALISFIYNO,CASE WHEN YEAR(TEKHARTERMINTAR)=1900 THEN TEKFISTESLIMATSURE ELSE TEKHARTERMINTAR END AS TEKHARTERMINTAR,
(SELECT CASE TEKHARALISFIYNO WHEN 1 THEN F.TEKSATFIYAT WHEN 2 THEN F.TEKSATFIYAT2 WHEN 3 THEN F.TEKSATFIYAT3 ELSE '' END FROM " & Islemler.SirketName & "..TTEKSAT F WHERE (TEKSATTEKFISID=TEKHARTEKFISID  AND TEKSATHARID=TEKHARID)) AS ALISFIY,
(SELECT CASE TEKHARALISFIYNO WHEN 1 THEN F.TEKSATDOVKOD WHEN 2 THEN F.TEKSATDOVKOD2 WHEN 3 THEN F.TEKSATDOVKOD3 ELSE '' END FROM " & Islemler.SirketName & "..TTEKSAT F WHERE (TEKSATTEKFISID=TEKHARTEKFISID  AND TEKSATHARID=TEKHARID)) AS ALISDOV,
(SELECT CASE TEKHARALISFIYNO WHEN 1 THEN F.TEKSATCARKOD WHEN 2 THEN F.TEKSATCARKOD2 WHEN 3 THEN F.TEKSATCARKOD3 ELSE '' END FROM " & Islemler.SirketName & "..TTEKSAT F WHERE (TEKSATTEKFISID=TEKHARTEKFISID  AND TEKSATHARID=TEKHARID)) AS CARKOD,
(SELECT CASE TEKHARALISFIYNO WHEN 1 THEN F.TEKSATCARTIP WHEN 2 THEN F.TEKSATCARTIP2 WHEN 3 THEN F.TEKSATCARTIP3 ELSE '' END FROM " & Islemler.SirketName & "..TTEKSAT F WHERE (TEKSATTEKFISID=TEKHARTEKFISID AND TEKSATHARID=TEKHARID)) AS CARTIP,
(SELECT CASE TEKHARALISFIYNO WHEN 1 THEN F.TEKSATCARUNVAN WHEN 2 THEN F.TEKSATCARUNVAN2 WHEN 3 THEN F.TEKSATCARUNVAN3 ELSE '' END FROM " & Islemler.SirketName & "..TTEKSAT F WHERE (TEKSATTEKFISID=TEKHARTEKFISID  AND TEKSATHARID=TEKHARID)) AS CARUNVAN 
from " & Islemler.SirketName & "..TTEKHAR, " & Islemler.SirketName & "..TTEKFIS WHERE TEKFISID=TEKHARTEKFISID AND TEKHARTEKFISID='" & (TeklifId) & "' AND TEKHARALISFIYNO=@AlisFiyNo AND TEKHARSTKKOD=@StkKod AND TEKHARID=@HarId"
                ' The price number, stock code and line id narrow the query to the same line that
                ' HarRow came from.
                Command.Parameters.AddWithValue("@AlisFiyNo", UrunFiyat)
                Command.Parameters.AddWithValue("@StkKod", UrunKod)
                Command.Parameters.AddWithValue("@HarId", HarRow.Item("TEKHARID"))
                CrDr = Command.ExecuteReader
                If CrDr.Read Then
                    UrunOnCarKod = CrDr("CARKOD").ToString.Trim
                    UrunOnCarUnvan = CrDr("CARUNVAN").ToString.Trim
                    ' An empty price becomes 0; any other text is converted with CDec.
                    ALSFIY = If(CrDr("ALISFIY").ToString.Trim = "", 0, CDec(CrDr("ALISFIY").ToString.Trim))
                    ALSDOV = CrDr("ALISDOV").ToString.Trim
                    ACIKLAMA = CrDr("TEKHARACIKLAMA").ToString.Trim
                    DEPOKOD = CrDr("TEKHARDEPOKOD").ToString.Trim
                    UrunStokKod = CrDr("TEKHARSTKKOD").ToString.Trim
                    UrunStokCins = CrDr("TEKHARSTKCINS").ToString.Trim
                    STKBRM = CrDr("TEKHARSTKBRM").ToString.Trim
                    ' The term date is read back as text and converted with CDate, so an empty
                    ' value raises an exception, which reaches the caller.
                    TERMINTAR = CDate(CrDr("TEKHARTERMINTAR").ToString.Trim)
                    MIKTAR = If(CrDr("TEKHARMIKTAR").ToString.Trim = "", 0, CDec(CrDr("TEKHARMIKTAR").ToString.Trim))
                    MIKTAR2 = If(CrDr("TEKHARMIKTAR2").ToString.Trim = "", 0, CDec(CrDr("TEKHARMIKTAR2").ToString.Trim))
                    KODTIP = CInt(CrDr("TEKHARKODTIP").ToString.Trim)
                    UrunCariTip = CrDr("CARTIP").ToString.Trim
                    CrDr.Close()
                Else
                    CrDr.Close()
                    ' With no matching row, text fields are emptied and the price is set to 0,
                    ' while KODTIP and MIKTAR2 keep the 0 they were declared with.
                    UrunStokKod = "" : UrunStokCins = "" : UrunOnCarKod = "" : UrunOnCarUnvan = "" : ALSFIY = 0 : ALSDOV = "" : ACIKLAMA = "" : DEPOKOD = "" : STKBRM = "" : UrunCariTip = ""
                    ' The term date falls back to the current time.
                    TERMINTAR = Now : MIKTAR = 0
                End If
                ' The three parameters are removed after each line so the next pass can add them
                ' again under the same names, and so no later query on the shared command carries
                ' them.
                Command.Parameters.RemoveAt("@AlisFiyNo")
                Command.Parameters.RemoveAt("@StkKod")
                Command.Parameters.RemoveAt("@HarId")

                ' The current user is set both as requester and as supervisor, and the source
                ' module and offer id link the item back to this offer.
                ItemTalep.Add(New TALEP With {.TALACIKLAMA = ACIKLAMA, .TALBIRIMAMIRI = Islemler.KulKod, .TALDEPO = DEPOKOD, .TALDOVTUR = ALSDOV, .TALFIYAT = ALSFIY, .TALKODTIP = KODTIP, .TALMIKTAR = MIKTAR, .TALSTKKOD = UrunStokKod, .TALSTKCINS = UrunStokCins, .TALSTKBRM = STKBRM, .TALTALEPEDEN = Islemler.KulKod, .TALTAR = Now, .TALTALEPTAR = CDate(TERMINTAR), .TALMIKTAR2 = MIKTAR2, .TALKAYNAK = Kaynak, .TALKAYNAKID = TeklifId, .TALONCARKOD = UrunOnCarKod, .TALONCARUNVAN = UrunOnCarUnvan, .TALONCARTIP = UrunCariTip})

            Next
            Dim SatId As String = ""
            If ItemTalep.Count <> 0 Then
                ' All collected items go to CreateTalep in one call, and only the first returned
                ' entry supplies the id and number.
                Dim TalepOlus = TalepEklemeler.CreateTalep(ItemTalep)
                SatId = TalepOlus.Item(0).TalId.ToString.Trim
                Dim SatNo = TalepOlus.Item(0).TalNo.ToString.Trim
                Dim Aktivite As New ManageAktivite(Command, Islemler.SirketName)
                ' The activity records the new state for this offer and module, so a later call
                ' finds "Satınalma Talep Oluşturuldu" as the latest state.
                Dim dAkt As New Aktivite With {.TEKAKTREFNO = TeklifId, .TEKAKTSIRANO = 0, .TEKAKTKOD = "", .TEKAKTMODUL = Kaynak, .TEKAKTDURUMU = "Satınalma Talep Oluşturuldu", .TEKAKTTAR = Now, .TEKAKTEKLEMETAR = Now, .TEKAKTGUNCELLEMETAR = Now, .TEKAKTEKLEYEN = Islemler.KulKod, .TEKAKTGUNCELLEYEN = Islemler.KulKod, .TEKAKTHATIRLAT = False, .TEKAKTHATNOT = "", .TEKAKTHATTAR = Nothing, .TEKAKTTAMAM = False, .TEKAKTOKMESAJ = "", .TEKAKTNEDEN = 0, .TEKAKTNOT = ""}
                ' The success message appears before the activity row is inserted.
                Msg.Mesaj("Satınalma Talebi Başarıyla Oluşturuldu", False)
                Aktivite.InsertAktivite(dAkt)
                ' The id text is turned back into an integer with CInt for the return value.
                Return CInt(SatId)
            End If
            Return 0
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

End Class
