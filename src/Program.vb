Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' The program's start: the session comes from the settings (sign-in is not part of this module,
''' so the user named there is the one signed in), then the screen named by the first argument opens.
''' </summary>
Public Module Program

    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Oturum()
        Application.Run(Ekran(If(args.Length > 0, args(0), "FrmListTeklif"), args.Length > 1 AndAlso args(1) = "Servis"))
    End Sub

    ''' <summary>Sets up Islemler from the settings, then the signed-in user and the user and salesperson lists.</summary>
    Public Sub Oturum()
        Islemler.ApplicationName = My.Application.Info.ProductName
        Islemler.Command = New SqlCommand With {.Connection = New SqlConnection(My.Settings.Baglanti)}
        Islemler.SirketName = My.Settings.SirketName
        Islemler.MasterName = My.Settings.MasterName
        Islemler.KulKod = My.Settings.KulKod
        Islemler.Uygulama = CType([Enum].Parse(GetType(Uygulama), My.Settings.Uygulama, True), Uygulama)
        Islemler.LayoutPath = If(My.Settings.LayoutPath <> "", My.Settings.LayoutPath, IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "IxbeTix"))
        ' The signed-in user (an unknown code has no name, level or rights) and the lookup lists.
        Dim kullanici = Oku("SELECT KULADI, KULSEVNO, KULDEPARTMAN, KULYETKIKOD, KULYONETICI FROM " & Islemler.MasterName & "..TKULDETAY WHERE KULKOD=@p0", Islemler.KulKod)
        Dim satir = If(kullanici.Rows.Count > 0, kullanici.Rows(0), kullanici.NewRow)
        Islemler.KulAdi = satir("KULADI").ToString.Trim
        Islemler.KulSevNo = If(IsDBNull(satir("KULSEVNO")), 0, CInt(satir("KULSEVNO")))
        Islemler.KulDepartman = satir("KULDEPARTMAN").ToString.Trim
        Islemler.KulInfo.KULYETKIKOD = satir("KULYETKIKOD").ToString.Trim
        Islemler.KulInfo.KULYONETICI = If(IsDBNull(satir("KULYONETICI")), 0, CInt(satir("KULYONETICI")))
        Islemler.DtKullanicilar = Oku("SELECT KULKOD, KULADI FROM " & Islemler.MasterName & "..TKULDETAY ORDER BY KULKOD")
        Islemler.DtPlasiyerler = Oku("SELECT SATPLSKOD, SATPLSUNVAN FROM " & Islemler.SirketName & "..SATPLASIYER ORDER BY SATPLSKOD")
    End Sub

    ''' <summary>The rows of a query on the session's database; the values are @p0, @p1...</summary>
    Private Function Oku(sql As String, ParamArray degerler As Object()) As DataTable
        Using baglanti As New SqlConnection(Islemler.ConnectionString)
            Dim komut As New SqlCommand(sql, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@p" & i, degerler(i))
            Next
            Dim dt As New DataTable
            Call New SqlDataAdapter(komut).Fill(dt)
            Return dt
        End Using
    End Function

    ''' <summary>The top-level screen with this name, for sales quotations or (servis) service quotations.</summary>
    Public Function Ekran(ad As String, servis As Boolean) As Form
        Select Case ad
            Case "FrmListTeklif"
                Return New FrmListTeklif(False, If(servis, Moduller.Servis, Moduller.Teklif))
            Case "FrmListSatinalmaTeklif"
                Return New FrmListSatinalmaTeklif(False, If(servis, Moduller.Servis, Moduller.Teklif))
            Case "FrmTeklifKalList"
                Return New FrmTeklifKalList(If(servis, Moduller.ServisArea, Moduller.TeklifArea))
            Case "FrmTanAmbar"
                Return New FrmTanAmbar
            Case Else
                Throw New ArgumentException("Bilinmeyen ekran: " & ad)
        End Select
    End Function

End Module
