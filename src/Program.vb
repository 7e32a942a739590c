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

    ''' <summary>Sets up Islemler from the settings.</summary>
    Public Sub Oturum()
        Islemler.ApplicationName = My.Application.Info.ProductName
        Islemler.Command = New SqlCommand With {.Connection = New SqlConnection(My.Settings.Baglanti)}
        Islemler.SirketName = My.Settings.SirketName
        Islemler.MasterName = My.Settings.MasterName
        Islemler.KulKod = My.Settings.KulKod
        Islemler.Uygulama = CType([Enum].Parse(GetType(Uygulama), My.Settings.Uygulama, True), Uygulama)
        Islemler.LayoutPath = If(My.Settings.LayoutPath <> "", My.Settings.LayoutPath, IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "IxbeTix"))
    End Sub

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
