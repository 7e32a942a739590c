' Converts a stored quotation into a sales order, running every query through one shared
' SqlCommand. Siparis reads the quotation lines and their stock attributes, resolves the customer
' account and collects extra header values from the totals table. It then builds a single order
' header that carries those lines and attributes, and hands it to ManageSiparis.CreateSiparis.
' With the new order's reference number it calls Mizan, copies the quotation's type-2 explanation
' rows and, if a parameter allows, its payment plan into FINPLN. It returns that reference number,
' or 0 when the quotation header row cannot be read.
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.Data.Eta.Manage
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Calculate

''' <summary>
''' Holds one quotation id and the caller's command. Every step replaces the command's CommandText,
''' and some steps replace its Parameters, so neither keeps the caller's values after Siparis runs.
''' The connection must already be open, because ExecuteReader needs an open connection while
''' DataAdapter.Fill would open and close one on its own.
''' </summary>
Public Class TeklifManage
    ''' <summary>
    ''' Id of the quotation header. The TTEKHAR, TSTKHAROZELLIK, TTEKFIS, TTEKFISTOPLAM, ACIKLAMALAR
    ''' and TODEMEPLAN queries all filter on it, each against its own column.
    ''' </summary>
    Dim TeklifId As Integer

    Dim Command As SqlClient.SqlCommand
    Dim Msg As New Messages(ApplicationName)
    Dim DovCal As New Calculate.Toplamlar
    Dim DovList As New List(Of Calculate.Toplamlar.DovValues)

    ''' <summary>
    ''' Checks only that the command has a connection object. Whether that connection is open is
    ''' first tested by the first ExecuteReader inside Siparis.
    ''' </summary>
    Public Sub New(_TeklifId As Integer, _command As SqlClient.SqlCommand)
        TeklifId = _TeklifId
        Command = _command

        If Command.Connection Is Nothing Then
            Throw New Exception("Geçersiz Bağlantı Cümlesi. SqlConnection String Özelliği Başlatılmamış ...")
        End If
    End Sub

    ''' <summary>
    ''' _FisTipi goes straight into SIPFISTIPI. Kaynak filters the attribute query as the caller
    ''' passes it. Later it is overwritten from the header's TEKFISKAYNAK, and that value filters
    ''' the explanation and payment-plan queries. Kaynak is passed ByVal, so the caller's variable
    ''' is unchanged.
    ''' </summary>
    Public Function Siparis(_FisTipi As Integer, Kaynak As Obredex.Enums.Moduller) As Integer
        Try

            ' Built on the same command object, so order creation runs on this class's connection.
            ' Every query after it sets its own CommandText first.
            Dim ManageSiparis As ManageSiparis = New ManageSiparis(Command, MasterName, KulKod)

            ' SipFis receives at most one header. SipHar and SipHarOz are attached to that header
            ' by reference, so they must be complete before CreateSiparis is called.
            Dim SipFis As New List(Of ModelSiparisGrup.SIPFIS)
            Dim SipHar As New List(Of ModelSiparisGrup.SIPHAR)
            Dim SipFisTop As New List(Of ModelSiparisGrup.SIPFISTOPLAM)
            Dim SipHarOz As New List(Of ModelSiparisGrup.TSTKHAROZELLIK)

            ' Each row is a full TTEKHAR line plus two looked-up packaging columns. ISNULL turns a
            ' missing TTEKHARTOPLAM match into '' or 0, so TEKHARAMBALAJ and TEKHARAMBALAJMIK are
            ' never NULL when they are read below.
            Command.CommandText =
                "SELECT *,
ISNULL((SELECT TOP 1 THTACIKLAMA1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTTIPI=TEKHARTEKFISID AND THTKONU='" & AciklamaKonu.Ambalaj & "'),'') AS TEKHARAMBALAJ,
ISNULL((SELECT TOP 1 THTSAYI1 FROM TTEKHARTOPLAM WHERE THTREFNO=TEKHARID AND THTTIPI=TEKHARTEKFISID AND THTKONU='" & AciklamaKonu.Ambalaj_Miktar & "'),0) AS TEKHARAMBALAJMIK 
FROM " & SirketName & "..TTEKHAR WITH(NOLOCK)
WHERE TEKHARTEKFISID='" & TeklifId & "'"
            ' The adapter's SelectCommand is this same command object. Each later Adp.Fill
            ' therefore runs whatever CommandText is current at that moment, which is how the
            ' attribute and explanation queries reuse it.
            Dim Adp As New SqlClient.SqlDataAdapter(Command)
            Dim Tbl As New DataTable
            Adp.Fill(Tbl)

            ' Attribute rows are filtered by the Kaynak value the caller passed, because Kaynak is
            ' not yet overwritten from the header.
            Command.CommandText =
                "SELECT * FROM " & SirketName & "..TSTKHAROZELLIK WHERE STKFISID='" & TeklifId & "' AND STKMODUL='" & Kaynak & "'"
            Dim Tbl_Oz As New DataTable
            Adp.Fill(Tbl_Oz)

            ' Created now but used only after the order exists, to process the new reference
            ' number.
            Dim MizanEta As New Mizan(Command)
            ' Holds trimmed stock codes whose attributes have already been copied. Its Add result
            ' decides whether the inner attribute loop runs at all.
            Dim EklenenStkKod As New HashSet(Of String)

            ' Lines become order lines in table order, and the attribute rows for each line are
            ' gathered in the same pass.
            For i As Integer = 0 To Tbl.Rows.Count - 1
                ' Each value goes through ToString before CDec, so a NULL TEKHARKDVTUTAR or
                ' TEKHARNETFIYAT becomes "" and CDec throws. SIPHARNETTUTAR is the net unit price
                ' times the quantity and SIPHARTOPLAMTUT adds the VAT: 5 x 100 + 90 gives 590. A
                ' quotation carries no special consumption tax (OTV), so its base and amount are 0.
                SipHar.Add(New ModelSiparisGrup.SIPHAR With {
                    .SIPHARSIRANO = Tbl.Rows(i).Item("TEKHARSIRANO").ToString(),
                    .SIPHARACIKLAMA1 = Tbl.Rows(i).Item("TEKHARACIKLAMA").ToString(),
                    .SIPHARACIKLAMA2 = Tbl.Rows(i).Item("TEKHARACIKLAMA2").ToString(),
                    .SIPHARACIKLAMA3 = Tbl.Rows(i).Item("TEKHARACIKLAMA3").ToString(),
                    .SIPHARFIYAT = Tbl.Rows(i).Item("TEKHARFIYAT").ToString(),
                    .SIPHARMIKTAR = Tbl.Rows(i).Item("TEKHARMIKTAR").ToString(),
                    .SIPHARMIKTAR2 = Tbl.Rows(i).Item("TEKHARMIKTAR2").ToString(),
                    .SIPHARMIKTAR3 = Tbl.Rows(i).Item("TEKHARMIKTAR3").ToString(),
                    .SIPHARACIKLAMA = Tbl.Rows(i).Item("TEKHARACIKLAMA").ToString(),
                    .SIPHARTUTAR = Tbl.Rows(i).Item("TEKHARTUTAR").ToString(),
                    .SIPHARSTKBRM = Tbl.Rows(i).Item("TEKHARSTKBRM").ToString(),
                    .SIPHARSTKCINS = Tbl.Rows(i).Item("TEKHARSTKCINS").ToString(),
                    .SIPHARSTKKOD = Tbl.Rows(i).Item("TEKHARSTKKOD").ToString(),
                    .SIPHARKDVYUZ = Tbl.Rows(i).Item("TEKHARKDVYUZ").ToString(),
                    .SIPHARKDVTUTAR = Tbl.Rows(i).Item("TEKHARKDVTUTAR").ToString(),
                    .SIPHARDOVKOD = Tbl.Rows(i).Item("TEKHARDOVKOD").ToString(),
                    .SIPHARDOVTUR = Tbl.Rows(i).Item("TEKHARDOVTUR").ToString(),
                    .SIPHARDOVKUR = Tbl.Rows(i).Item("TEKHARDOVKUR").ToString(),
                    .SIPHARDOVFIYAT = Tbl.Rows(i).Item("TEKHARDOVFIYAT").ToString(),
                    .SIPHARDOVTUTAR = Tbl.Rows(i).Item("TEKHARDOVTUTAR").ToString(),
                    .SIPHARISKYUZ1 = Tbl.Rows(i).Item("TEKHARISKYUZ1").ToString(),
                    .SIPHARISKYUZ2 = Tbl.Rows(i).Item("TEKHARISKYUZ2").ToString(),
                    .SIPHARISKYUZ3 = Tbl.Rows(i).Item("TEKHARISKYUZ3").ToString(),
                    .SIPHARISKYUZ4 = Tbl.Rows(i).Item("TEKHARISKYUZ4").ToString(),
                    .SIPHARISKYUZ5 = Tbl.Rows(i).Item("TEKHARISKYUZ5").ToString(),
                    .SIPHARISKYTUT1 = Tbl.Rows(i).Item("TEKHARISKYTUT1").ToString(),
                    .SIPHARISKYTUT2 = Tbl.Rows(i).Item("TEKHARISKYTUT2").ToString(),
                    .SIPHARISKYTUT3 = Tbl.Rows(i).Item("TEKHARISKYTUT3").ToString(),
                    .SIPHARISKYTUT4 = Tbl.Rows(i).Item("TEKHARISKYTUT4").ToString(),
                    .SIPHARISKYTUT5 = Tbl.Rows(i).Item("TEKHARISKYTUT5").ToString(),
                    .SIPHARTERMINTAR = Tbl.Rows(i).Item("TEKHARTERMINTAR").ToString(),
                    .SIPHAREBTAGR = Tbl.Rows(i).Item("TEKHARAGIRLIK").ToString(),
                    .SIPHAREBTEN = Tbl.Rows(i).Item("TEKHAREN").ToString(),
                    .SIPHAREBTHCM = Tbl.Rows(i).Item("TEKHARHACIM").ToString(),
                    .SIPHAREBTBOY = Tbl.Rows(i).Item("TEKHARBOY").ToString(),
                    .SIPHAREBTYUK = Tbl.Rows(i).Item("TEKHARYUKSEKLIK").ToString(),
                    .SIPHARTOPLAMIND = Tbl.Rows(i).Item("TEKHARINDTOP").ToString(),
                    .SIPHARBARKOD = Tbl.Rows(i).Item("TEKHARBARKOD").ToString.Trim(),
                    .SIPHARBENZERKOD = Tbl.Rows(i).Item("TEKHARBENZERKOD").ToString.Trim(),
                    .SIPHAROZDESKOD = Tbl.Rows(i).Item("TEKHAROZDESKOD").ToString.Trim(),
                    .SIPHARNETFIYAT = Tbl.Rows(i).Item("TEKHARNETFIYAT").ToString(),
                    .SIPHARKDVMATRAH = Tbl.Rows(i).Item("TEKHARKDVMATRAH").ToString(),
                    .SIPHARKODTIP = Tbl.Rows(i).Item("TEKHARKODTIP").ToString(),
                    .SIPHAROZKOD = Tbl.Rows(i).Item("TEKHAROZKOD").ToString.Trim(),
                    .SIPHARDEPOKOD = Tbl.Rows(i).Item("TEKHARDEPOKOD").ToString.Trim(),
                    .SIPHARFIYTIP = Tbl.Rows(i).Item("TEKHARFIYTIP").ToString(),
                    .SIPHARTOPLAMTUT = CDec(Tbl.Rows(i).Item("TEKHARKDVTUTAR").ToString()) + CDec(Tbl.Rows(i).Item("TEKHARNETFIYAT").ToString()) * CDec(Tbl.Rows(i).Item("TEKHARMIKTAR").ToString()),
                    .SIPHARNETTUTAR = CDec(Tbl.Rows(i).Item("TEKHARNETFIYAT").ToString()) * CDec(Tbl.Rows(i).Item("TEKHARMIKTAR").ToString()),
                    .SIPHAROTVMATRAH = 0,
                    .SIPHAROTVTUTAR = 0,
                    .SIPHARAMBALAJ = Tbl.Rows(i).Item("TEKHARAMBALAJ").ToString(),
                    .SIPHARAMBALAJMIK = Tbl.Rows(i).Item("TEKHARAMBALAJMIK").ToString(),
                    .SIPHARPARTINO = Tbl.Rows(i).Item("TEKHARPARTINO").ToString.Trim(),
                    .SIPHARKARSILAFLAG = 1
                })

                ' Attributes are matched to a line by stock code alone. When the same stock code
                ' appears on two lines, its attributes are added only for the first of them.
                For k As Integer = 0 To If(EklenenStkKod.Add(Tbl.Rows(i).Item("TEKHARSTKKOD").ToString().Trim()), Tbl_Oz.Rows.Count - 1, -1)
                    ' Every attribute row with the same trimmed stock code is copied, not only the
                    ' first one. A line with an empty stock code therefore also picks up attribute
                    ' rows whose code is empty.
                    If Tbl.Rows(i).Item("TEKHARSTKKOD").ToString().Trim() = Tbl_Oz(k).Item("STKHAROZSTKKOD").ToString.Trim() Then
                        ' The copies get STKFISID 0 and are retagged with the order module instead
                        ' of the quotation's module. CreateSiparis receives them through
                        ' SIPHAROZELLIK on the header.
                        SipHarOz.Add(New ModelSiparisGrup.TSTKHAROZELLIK() With {
                                             .STKFISID = 0,
                                             .STKHAROZSTKKOD = Tbl_Oz(k).Item("STKHAROZSTKKOD").ToString.Trim(),
                                             .STKHARDEGER = Tbl_Oz(k).Item("STKHARDEGER").ToString.Trim(),
                                             .STKHARDEGER2 = Tbl_Oz(k).Item("STKHARDEGER2").ToString.Trim(),
                                             .STKHARDEGER3 = Tbl_Oz(k).Item("STKHARDEGER3").ToString.Trim(),
                                             .STKHARDEGER4 = Tbl_Oz(k).Item("STKHARDEGER4").ToString.Trim(),
                                             .STKHARDEGER5 = Tbl_Oz(k).Item("STKHARDEGER5").ToString.Trim(),
                                             .STKHAROZELLIK = Tbl_Oz(k).Item("STKHAROZELLIK").ToString.Trim(),
                                             .STKMODUL = Obredex.Enums.Moduller.Siparis
                                           })
                    End If

                Next
            Next


            Dim SipReader As SqlDataReader = Nothing
            Dim CarKod As String = ""
            Dim CarTip As String = ""
            Dim CarUnvan As String = ""
            Dim conv As New Convert

            ' Only the customer code, type and title are needed here. The full header is read
            ' again later, once the customer has been resolved.
            Command.CommandText = "SELECT TOP 1 TEKFISCARKOD,TEKFISCARTIP,TEKFISCARUNVAN FROM " & SirketName & "..TTEKFIS WITH(NOLOCK) WHERE TEKFISID='" & TeklifId & "'"
            SipReader = Command.ExecuteReader()
            If SipReader.Read Then
                CarTip = SipReader("TEKFISCARTIP").ToString.Trim()
                CarKod = SipReader("TEKFISCARKOD").ToString.Trim()
                CarUnvan = SipReader("TEKFISCARUNVAN").ToString.Trim()
                SipReader.Close()
            Else
                ' No quotation header: no order is created.
                SipReader.Close()
                Return 0
            End If
            SipReader.Close()

            ' A registered ("Kayıtlı") customer keeps its code. Any other code is looked up as
            ' CAROZELKARTNO to find the account it was converted into. If no account matches, the
            ' prospect has not been converted yet and the conversion stops with that message.
            If CarTip = "Kayıtlı" Then
            Else
                ' The prospect's code is passed as a parameter and matched against CAROZELKARTNO.
                ' TOP 1 takes the first card if several carry the same value.
                Command.CommandText = "SELECT TOP 1 * FROM " & SirketName & "..CARKART WITH(NOLOCK) WHERE CAROZELKARTNO=@carozelkartno"
                Command.Parameters.AddWithValue("@carozelkartno", CarKod)
                SipReader = Command.ExecuteReader()
                ' The parameter is removed right after the reader opens, so the later concatenated
                ' queries on the shared command do not carry a leftover parameter.
                Command.Parameters.RemoveAt("@carozelkartno")
                If SipReader.Read Then
                    ' An empty prospect code could match a card whose CAROZELKARTNO is also empty.
                    ' This check refuses that match and throws the same conversion message
                    ' instead.
                    If CarKod <> "" Then
                        ' The registered account's code and title replace the prospect's. CarKod
                        ' becomes the order's customer code, and both values are later written to
                        ' FINPLN.
                        CarKod = SipReader("CARKOD").ToString().Trim()
                        CarUnvan = SipReader("CARUNVAN").ToString().Trim()
                        CarTip = "Kayıtlı"
                    Else
                        SipReader.Close()
                        Throw New Exception("Lütfen Potansiyel Kartı Cari Karta Dönüştürünüz ...")
                    End If
                    SipReader.Close()
                Else
                    SipReader.Close()
                    Throw New Exception("Lütfen Potansiyel Kartı Cari Karta Dönüştürünüz ...")
                End If
            End If


            ' Rows come sorted by TFTKONU. When two rows share a topic, the later one overwrites
            ' the earlier value in the loop below. For example, two Kaparo rows leave only the
            ' second row's amount and currency.
            Command.CommandText = "SELECT * FROM " & SirketName & "..TTEKFISTOPLAM WHERE TFTREFNO ='" & TeklifId & "' ORDER BY TFTKONU"
            Dim Adp_Frs As New SqlClient.SqlDataAdapter(Command)
            Dim TblTop As New DataTable
            Adp_Frs.Fill(TblTop)
            Dim TasKod As String = ""
            Dim TasUnvan As String = ""
            Dim VerKimTip As Integer = 0
            Dim VerKimNo As String = ""
            Dim TslmEden As String = ""
            Dim SrcKod As String = ""
            Dim SrcAd As String = ""
            Dim SrcSoyad As String = ""
            Dim SrcTCNo As String = ""
            Dim Kaporadeger As Decimal = 0
            Dim KaporaDvz As String = ""
            Dim Plaka As String = ""

            ' Rows whose TFTKONU matches none of the cases change nothing.
            For i = 0 To TblTop.Rows.Count - 1
                Dim ThtKonu As String = TblTop.Rows(i).Item("TFTKONU").ToString()
                Dim ThtAciklama As String = TblTop.Rows(i).Item("TFTACIKLAMA1").ToString()
                ' CInt of an empty string throws. A NULL TFTTAMSAYI1 on any totals row therefore
                ' aborts the conversion, even on rows whose topic never uses it.
                Dim ThtTamSayi As String = CInt(TblTop.Rows(i).Item("TFTTAMSAYI1").ToString())
                ' A NULL amount or rate reads as "" and becomes 0 instead of failing CDec.
                Dim ThtTutar As Decimal = If(TblTop.Rows(i).Item("TFTTUTAR").ToString() = "", 0, CDec(TblTop.Rows(i).Item("TFTTUTAR").ToString()))
                Dim ThtOran As Decimal = If(TblTop.Rows(i).Item("TFTORAN").ToString() = "", 0, CDec(TblTop.Rows(i).Item("TFTORAN").ToString()))

                ' ThtKonu is the text of TFTKONU, compared with the AciklamaKonu members case by
                ' case.
                Select Case ThtKonu
                    Case AciklamaKonu.TasinanIl
                        TasKod = ThtAciklama
                    Case AciklamaKonu.TasinanIlce
                        TasUnvan = ThtAciklama
                    Case AciklamaKonu.VerilisKimlikTip
                        ' The integer was stored as text above, so it is converted back here. This
                        ' case is the only one that uses the TFTTAMSAYI1 value.
                        VerKimTip = CInt(ThtTamSayi)
                    Case AciklamaKonu.VerilisKimlikNo
                        VerKimNo = ThtAciklama
                    Case AciklamaKonu.TeslimAlanEden
                        TslmEden = ThtAciklama
                    Case AciklamaKonu.Surucu_Kodu
                        SrcKod = ThtAciklama
                    Case AciklamaKonu.Surucu_Adi
                        SrcAd = ThtAciklama
                    Case AciklamaKonu.Surucu_Soyadi
                        SrcSoyad = ThtAciklama
                    Case AciklamaKonu.Surucu_TCNo
                        SrcTCNo = ThtAciklama
                    Case AciklamaKonu.AracPlaka
                        Plaka = ThtAciklama
                    ' A deposit row supplies two values: its currency code from TFTACIKLAMA1 and
                    ' its amount from TFTTUTAR.
                    Case AciklamaKonu.Kaparo
                        KaporaDvz = ThtAciklama
                        Kaporadeger = ThtTutar
                End Select
            Next

            Dim SevkCariUnvan As String = ""
            Dim SevkCariAdres1 As String = ""
            Dim SevkCariAdres2 As String = ""

            ' Re-reads the whole header, this time for every column the order header needs.
            Command.CommandText =
                "SELECT TOP 1 * FROM " & SirketName & "..TTEKFIS WITH(NOLOCK) WHERE TEKFISID='" & TeklifId & "'"
            Dim LrdReader As SqlClient.SqlDataReader = Command.ExecuteReader()
            ' The Finally closes the reader on every exit, including exceptions thrown by the
            ' CDec, CInt or StringToDate calls while the header is being built.
            Try
            If LrdReader.Read Then
                ' With the Config(0) flag set, the title comes from TEKFISSEVKCARUNVAN and two
                ' address lines follow. Without it, the three quotation address lines shift into
                ' the three SIPFISADRES slots.
                If Config(0).MdlTeklifSolvavia Then
                    SevkCariUnvan = LrdReader("TEKFISSEVKCARUNVAN").ToString.Trim()
                    SevkCariAdres1 = LrdReader("TEKFISCARADR1").ToString.Trim()
                    SevkCariAdres2 = LrdReader("TEKFISCARADR2").ToString.Trim()
                Else
                    SevkCariUnvan = LrdReader("TEKFISCARADR1").ToString.Trim()
                    SevkCariAdres1 = LrdReader("TEKFISCARADR2").ToString.Trim()
                    SevkCariAdres2 = LrdReader("TEKFISCARADR3").ToString.Trim()
                End If

                ' Overwrites Kaynak with the header's own source module, which then filters the
                ' explanation and payment-plan copies. An empty TEKFISKAYNAK makes CInt throw.
                Kaynak = CInt(LrdReader("TEKFISKAYNAK").ToString.Trim())
                Dim Genisk As Decimal = CDec(LrdReader("TEKFISGENISKYUZ").ToString.Trim())

                ' Builds the single order header. The customer code is the resolved CarKod, but
                ' the title is the quotation header's TEKFISCARUNVAN, not the resolved CarUnvan.
                ' SIPFISARATOPLAM, SIPFISBRUTTOPLAM and SIPFISKDVMATRAHI all take
                ' TEKFISKDVMATRAHI. The order date is the current time. Every CDec and CInt here
                ' throws on a NULL column.
                SipFis.Add(New ModelSiparisGrup.SIPFIS() With {
                                   .SIPFISADRES1 = SevkCariUnvan,
                                   .SIPFISADRES2 = SevkCariAdres1,
                                   .SIPFISADRES3 = SevkCariAdres2,
                                   .SIPFISCARUNVAN = LrdReader("TEKFISCARUNVAN").ToString.Trim(),
                                   .SIPFISCARKOD = CarKod,
                                   .SIPFISEVRAKNO2 = LrdReader("TEKFISEVRAKNO").ToString.Trim(),
                                   .SIPFISANADEPO = LrdReader("TEKFISDEPOKOD").ToString.Trim(),
                                   .SIPFISHAZKOD = LrdReader("TEKFISHAZKOD").ToString.Trim(),
                                   .SIPFISHAZNOT = LrdReader("TEKFISHAZNOT").ToString.Trim(),
                                   .SIPFISHAZTAR = conv.StringToDate(LrdReader("TEKFISHAZTAR").ToString.Trim()),
                                   .SIPFISONAYKOD = LrdReader("TEKFISONAYKOD").ToString.Trim(),
                                   .SIPFISONAYTAR = conv.StringToDate(LrdReader("TEKFISONAYTAR").ToString.Trim()),
                                   .SIPFISONAYNOT = LrdReader("TEKFISONAYNOT").ToString.Trim(),
                                   .SIPFISKONTKOD = LrdReader("TEKFISKONTKOD").ToString.Trim(),
                                   .SIPFISKONTTAR = conv.StringToDate(LrdReader("TEKFISKONTTAR").ToString.Trim()),
                                   .SIPFISKONTNOT = LrdReader("TEKFISKONTNOT").ToString.Trim(),
                                   .SIPFISEVRAKNO3 = LrdReader("TEKFISTALEPNO").ToString.Trim(),
                                   .SIPFISTAR = conv.StringToDate(Now),
                                   .SIPFISSEVNO = KulSevNo,
                                   .SIPFISISYKOD = Ozellikler.IsyeriKodu,
                                   .SIPFISIL = LrdReader("TEKFISCARIL").ToString(),
                                   .SIPFISILCE = LrdReader("TEKFISCARILCE").ToString(),
                                   .SIPFISDOVKOD = LrdReader("TEKFISDOVKOD").ToString(),
                                   .SIPFISDOVKUR = CDec(LrdReader("TEKFISDOVKUR").ToString()),
                                   .SIPFISDOVTAR = conv.StringToDate(LrdReader("TEKFISDOVTAR").ToString.Trim()),
                                   .SIPFISDOVTUR = LrdReader("TEKFISDOVTUR").ToString(),
                                   .SIPFISKAYNAK = Obredex.Enums.Moduller.Siparis,
                                   .SIPFISVERDAIRE = LrdReader("TEKFISVERDAIRE").ToString(),
                                   .SIPFISVERHESNO = LrdReader("TEKFISVERHESNO").ToString(),
                                   .SIPFISOZKOD1 = LrdReader("TEKFISOZKOD1").ToString(),
                                   .SIPFISOZKOD2 = LrdReader("TEKFISOZKOD2").ToString(),
                                   .SIPFISOZKOD3 = LrdReader("TEKFISOZKOD3").ToString(),
                                   .SIPFISVADETAR = conv.StringToDate(LrdReader("TEKFISVADETAR").ToString.Trim()),
                                   .SIPFISADRESNO = 2,
                                   .SIPFISACIKLAMA1 = LrdReader("TEKFISODEMESEKLI").ToString.Trim(),
                                   .SIPFISACIKLAMA2 = LrdReader("TEKFISTESLIMATSEKLI").ToString.Trim(),
                                   .SIPFISACIKLAMA3 = LrdReader("TEKFISACIKLAMA").ToString.Trim(),
                                   .SIPFISGECERTAR = conv.StringToDate(LrdReader("TEKFISGECERLILIKSURE").ToString.Trim()),
                                   .SIPFISSATKOD = LrdReader("TEKFISSATKOD").ToString(),
                                   .SIPFISTIPI = _FisTipi,
                                   .SIPFISREFNO = 0,
                                   .SIPFISULKE = LrdReader("TEKFISCARULKE").ToString.Trim(),
                                   .SIPFISKARSILAFLAG = 1,
                                   .SIPFISKESINFLAG = 1,
                                   .SIPFISMALTOP = CDec(LrdReader("TEKFISMALTOP").ToString()),
                                   .SIPFISGENTOPLAM = CDec(LrdReader("TEKFISGENTOP").ToString()),
                                   .SIPFISGENINDTOP = CDec(LrdReader("TEKFISGENISKTUT").ToString()),
                                   .SIPFISARATOPLAM = CDec(LrdReader("TEKFISKDVMATRAHI").ToString()),
                                   .SIPFISTERMINTAR = conv.StringToDate(LrdReader("TEKFISTESLIMATSURE").ToString.Trim()),
                                   .SIPFISPOSTAKOD = LrdReader("TEKFISPOSTAKODU").ToString(),
                                   .SIPFISADRSEVKTELEFON = LrdReader("TEKFISCARTEL").ToString(),
                                   .SIPFISADRSEVKYETKILI = LrdReader("TEKFISSEVKYETKILI").ToString(),
                                   .SIPFISGENDOVTOP = CDec(LrdReader("TEKFISGENDOVTOP").ToString()),
                                   .SIPFISFATADR1 = LrdReader("TEKFISFATADR1").ToString.Trim(),
                                   .SIPFISFATADR2 = LrdReader("TEKFISFATADR2").ToString.Trim(),
                                   .SIPFISFATADR3 = LrdReader("TEKFISFATADR3").ToString.Trim(),
                                   .SIPFISFATADRIL = LrdReader("TEKFISFATIL").ToString.Trim(),
                                   .SIPFISFATADRULKE = LrdReader("TEKFISFATULKE").ToString.Trim(),
                                   .SIPFISFATADRILCE = LrdReader("TEKFISFATILCE").ToString.Trim(),
                                   .SIPFISFATADRPOSTA = LrdReader("TEKFISFATPOSTAKODU").ToString.Trim(),
                                   .SIPFISFATADRNO = CInt(LrdReader("TEKFISFATADRTIP").ToString.Trim()),
                                   .SIPFISFATADRTELEFON = LrdReader("TEKFISCARTEL2").ToString.Trim(),
                                   .SIPFISFATADRYETKILI = LrdReader("TEKFISSEVKYETKILI").ToString.Trim(),
                                   .SIPFISKALINDYTOP = CDec(LrdReader("TEKFISKALINDTYOP").ToString()),
                                   .SIPFISBRUTTOPLAM = CDec(LrdReader("TEKFISKDVMATRAHI").ToString()),
                                   .SIPFISYETKILI = LrdReader("TEKFISYETKILI").ToString.Trim(),
                                   .SIPFISIHRAC = CInt(LrdReader("TEKFISIHRAC").ToString.Trim()),
                                   .SIPHAREKET = SipHar,
                                   .SIPFISTASKOD = TasKod,
                                   .SIPFISTASUNVAN = TasUnvan,
                                   .SIPFISVERKIMTIP = VerKimTip,
                                   .SIPFISVERKIMNO = VerKimNo,
                                   .SIPFISTESLIMEDEN = TslmEden,
                                   .SIPFISSURUCUKODU = SrcKod,
                                   .SIPFISSURUCUADI = SrcAd,
                                   .SIPFISSURUCUSOYADI = SrcSoyad,
                                   .SIPFISSURUCUTCNO = SrcTCNo,
                                   .SIPFISKAPORA = Kaporadeger,
                                   .SIPFISKAPORADOVKOD = KaporaDvz,
                                   .SIPFISARACPLAKA = Plaka,
                                   .SIPHAROZELLIK = SipHarOz,
                                   .SIPFISKDVMATRAHI = CDec(LrdReader("TEKFISKDVMATRAHI").ToString()),
                                   .SIPFISKDVTUTARI = CDec(LrdReader("TEKFISKDVTUTARI").ToString())
                                    })
                ' The reader must be closed before CreateSiparis runs, because a connection
                ' without multiple active result sets cannot execute another command while a
                ' reader is still open on it.
                LrdReader.Close()
                ' Only the first result is used. If the list comes back empty, SipRes(0) raises an
                ' index exception, which reaches the caller through the Catch below.
                Dim SipRes As List(Of ManageSiparis.Result) = ManageSiparis.CreateSiparis(SipFis)

                ' Receives the new order's reference number as soon as the order exists, before
                ' any explanations or payment-plan rows are copied.
                MizanEta.Siparis(SipRes(0).RefNo)


                ' Only explanation rows of ACIKTIP 2 are copied, in ACIKITEMNO order. Adp runs
                ' this text because its select command is the shared command.
                Command.CommandText = "SELECT * FROM " & SirketName & "..ACIKLAMALAR WHERE ACIKREFNO='" & TeklifId & "' AND ACIKMODUL='" & Kaynak & "' AND ACIKTIP='2' ORDER BY ACIKITEMNO"
                Dim AcikTbl As New DataTable
                Adp.Fill(AcikTbl)
                For i = 0 To AcikTbl.Rows.Count - 1
                    ' The module is changed in the in-memory row only. The insert reads it from
                    ' this row, so each copy is recorded under the order module while the
                    ' quotation's row stays unchanged.
                    AcikTbl(i).Item("ACIKMODUL") = Obredex.Enums.Moduller.Siparis
                    Command.CommandText = "INSERT INTO " & SirketName & "..ACIKLAMALAR (ACIKMODUL,ACIKKONU,ACIKTIP,ACIKKOD,ACIKREFNO, ACIKITEMNO,ACIKDETAY) VALUES " &
                                             "(@acikmodul, @acikkonu, @aciktip, @acikkod, @acikrefno, @acikitemno, @acikdetay)"
                    ' Clearing first means each insert carries exactly these seven parameters,
                    ' with no parameters left over from earlier steps.
                    Command.Parameters.Clear()
                    Command.Parameters.AddWithValue("@acikmodul", AcikTbl(i).Item("ACIKMODUL").ToString.Trim())
                    Command.Parameters.AddWithValue("@acikkonu", AcikTbl(i).Item("ACIKKONU").ToString())
                    Command.Parameters.AddWithValue("@aciktip", AcikTbl(i).Item("ACIKTIP").ToString())
                    Command.Parameters.AddWithValue("@acikkod", AcikTbl(i).Item("ACIKKOD").ToString())
                    ' ACIKREFNO is the only value taken from outside the source row. It points the
                    ' copy at the new order, and every other column is copied as text.
                    Command.Parameters.AddWithValue("@acikrefno", SipRes(0).RefNo.ToString())
                    Command.Parameters.AddWithValue("@acikitemno", AcikTbl(i).Item("ACIKITEMNO").ToString())
                    Command.Parameters.AddWithValue("@acikdetay", AcikTbl(i).Item("ACIKDETAY").ToString())
                    Command.ExecuteNonQuery()
                Next

                ' The payment plan is copied only when this order parameter equals 1. Otherwise
                ' the method returns right after the explanations are copied.
                If Obredex.Params.ParamList.Siparis.GSatisSiparisFinansYayinIzinVer = 1 Then
                    ' Plan rows are selected by the quotation id and the header's Kaynak value,
                    ' and processed in ODEREFNO order.
                    Command.CommandText = "SELECT * FROM " & SirketName & "..TODEMEPLAN WITH(NOLOCK) WHERE ODEKAYNAKREFNO='" & TeklifId & "' AND ODEMODUL='" & Kaynak & "'  ORDER BY ODEREFNO"
                    Dim PlanAdp As New SqlClient.SqlDataAdapter(Command)
                    Dim PlanTbl As New DataTable
                    PlanAdp.Fill(PlanTbl)
                    For k = 0 To PlanTbl.Rows.Count - 1
                        ' The module is set to the order module in the in-memory row, and that
                        ' value is what @kaynakmodul writes.
                        PlanTbl(k).Item("ODEMODUL") = Obredex.Enums.Moduller.Siparis

                        ' Rows with a blank ODETIP are skipped entirely. ODETIP is written as the
                        ' FINPLN category.
                        If PlanTbl(k).Item("ODETIP").ToString().Trim() = "" Then
                            Continue For
                        End If

                        Command.CommandText = "INSERT INTO " & SirketName & "..FINPLN(FINPLNTOPID, FINPLNFIRMA, FINPLNTAR, FINPLNKATEGORI, FINPLNISLEM, FINPLNKARTTIPI, FINPLNKARTKODU, FINPLNKARTUNVAN, " &
                                           "FINPLNODEMESEKLI, FINPLNVADETAR, FINPLNACIKLAMA, FINPLNTUTAR, FINPLNDDOVIZKODU, FINPLNDOVIZTURU, FINPLNODEMETAR, FINPLNODENENTUTAR, " &
                                           "FINPLNODENDIFLAG, FINPLNTEKRARTIPI, FINPLNTEKRARSAYISI, FINPLNTEKRARHSONU, FINPLNILKKULKOD, FINPLNSONKULKOD, FINPLNILKTAR, FINPLNSONTAR, FINPLNKAYNAKID, FINPLNKAYNAK) " &
                                           "VALUES (@topid, @firma, @tar, @kategori, @islem, @karttip, @kartkodu, @kartunvan, @odemesekli, @vadetar, @aciklama, @tutar, @dovkod, " &
                                           "@dovtur, @odemetar, @odenentutar, @odeniflag, @tekrartipi, @tekrarsayisi, @tekrarhsonu, @ilkkulkod, @sonkulkod, @ilktar, @sontar, @kaynakid, @kaynakmodul)"
                        ' Removes the previous row's parameters before this row's 26 are added.
                        Command.Parameters.Clear()
                        Command.Parameters.AddWithValue("@topid", 0)
                        Command.Parameters.AddWithValue("@firma", 0)
                        Command.Parameters.AddWithValue("@tar", Now)
                        Command.Parameters.AddWithValue("@kategori", PlanTbl(k).Item("ODETIP"))
                        Command.Parameters.AddWithValue("@islem", "Tahsilat")
                        Command.Parameters.AddWithValue("@karttip", "Cari")
                        ' The card code and title are the resolved values, so a prospect's entries
                        ' are recorded under its registered account.
                        Command.Parameters.AddWithValue("@kartkodu", CarKod)
                        Command.Parameters.AddWithValue("@kartunvan", CarUnvan)
                        Command.Parameters.AddWithValue("@odemesekli", "")
                        Command.Parameters.AddWithValue("@vadetar", PlanTbl(k).Item("ODEVADETAR"))
                        Command.Parameters.AddWithValue("@aciklama", PlanTbl(k).Item("ODEACIKLAMA"))
                        ' The amount is passed as whatever conv.DecimalToSting returns for
                        ' ODETUTAR, so the column receives that value, not the raw decimal.
                        Command.Parameters.AddWithValue("@tutar", conv.DecimalToSting(PlanTbl(k).Item("ODETUTAR")))
                        Command.Parameters.AddWithValue("@dovkod", PlanTbl(k).Item("ODEDOVKOD"))
                        Command.Parameters.AddWithValue("@dovtur", "")
                        ' Each entry starts unpaid: no payment date, a paid amount of 0 and a paid
                        ' flag of 0.
                        Command.Parameters.AddWithValue("@odemetar", DBNull.Value)
                        Command.Parameters.AddWithValue("@odenentutar", 0)
                        Command.Parameters.AddWithValue("@odeniflag", 0)
                        ' Repetition is stored as the text "False" with a count of 0, so each plan
                        ' row becomes one single entry.
                        Command.Parameters.AddWithValue("@tekrartipi", "False")
                        Command.Parameters.AddWithValue("@tekrarsayisi", 0)
                        Command.Parameters.AddWithValue("@tekrarhsonu", 0)
                        Command.Parameters.AddWithValue("@ilkkulkod", KulKod)
                        Command.Parameters.AddWithValue("@sonkulkod", KulKod)
                        ' Both stamps use the same text format: an eight-digit date, a space, then
                        ' 24-hour time. Now is read separately for each, so the two can differ if
                        ' a second boundary passes between the calls.
                        Command.Parameters.AddWithValue("@ilktar", Now.ToString("yyyyMMdd HH:mm:ss"))
                        Command.Parameters.AddWithValue("@sontar", Now.ToString("yyyyMMdd HH:mm:ss"))
                        ' Links the entry to the new order through its reference number.
                        Command.Parameters.AddWithValue("@kaynakid", SipRes(0).RefNo)
                        Command.Parameters.AddWithValue("@kaynakmodul", PlanTbl(k).Item("ODEMODUL"))
                        Command.ExecuteNonQuery()
                    Next
                End If

                ' Returns the new order's reference number after all the copies have been written.
                Return SipRes(0).RefNo
            End If

            Finally
                ' Runs whenever the Try block is left, whether the header row was found or not.
                LrdReader.Close()
            End Try

            ' Reached only when the second header read finds no row, for example when the
            ' quotation disappears between the two reads.
            Return 0
        Catch ex As Exception
            ' Any failure reaches the caller as an exception. Rows written before the failure,
            ' such as the order, explanations or plan entries, are not removed by this method.
            Throw ex
        End Try

    End Function

End Class
