Imports System.Globalization
Imports System.Threading
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Enums

''' <summary>The parts of the Obredex stand-in that work without a database.</summary>
Public Class ObredexStandInTests

    Private Shared Sub Kulturde(ad As String, govde As Action)
        Dim onceki = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo(ad)
        Try
            govde()
        Finally
            Thread.CurrentThread.CurrentCulture = onceki
        End Try
    End Sub

    <Fact>
    Public Sub EnumToDatatableVerirIdVeAciklama()
        Dim dt = New Convert().EnumToDatatable(GetType(TeklifOnayDurum))
        Assert.Equal({"ID", "NAME"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal({0, 1, 2}, dt.AsEnumerable.Select(Function(r) r.Field(Of Integer)("ID")))
        Assert.Equal({"Onay / Red Bekliyor", "Onaylandı", "Red Edildi"}, dt.AsEnumerable.Select(Function(r) r.Field(Of String)("NAME")))
    End Sub

    <Fact>
    Public Sub EnumToDatatableAyniDegeriBirKezVerir()
        Dim dt = New Convert().EnumToDatatable(GetType(Moduller))
        Dim idler = dt.AsEnumerable.Select(Function(r) r.Field(Of Integer)("ID")).ToList
        Assert.Equal(idler.Distinct.Count, idler.Count)
        Assert.Equal("Satış Teklifi", dt.Select("ID = 101")(0)("NAME"))
        Assert.Equal("Servis Teklifi", dt.Select("ID = 125")(0)("NAME"))
    End Sub

    <Fact>
    Public Sub DecimalToStingSqlMetniVerir()
        Kulturde("tr-TR", Sub()
                              Dim c As New Convert
                              Assert.Equal("1234.5", c.DecimalToSting(1234.5D))
                              Assert.Equal("1234.5", c.DecimalToSting("1.234,50"))
                              Assert.Equal("12.5", c.DecimalToSting(12.5D.ToString))
                              Assert.Equal("-3", c.DecimalToSting(-3))
                              Assert.Equal("0", c.DecimalToSting(""))
                              Assert.Equal("0", c.DecimalToSting(DBNull.Value))
                              Assert.Equal("1234.5", Islemler.DecimalToSting("1234,5"))
                          End Sub)
    End Sub

    <Fact>
    Public Sub StringToDateBosVeGecersizde1900Verir()
        Dim c As New Convert
        Assert.Equal(New Date(1900, 1, 1), c.StringToDate(""))
        Assert.Equal(New Date(1900, 1, 1), c.StringToDate("tarih değil"))
        Assert.Equal(New Date(2024, 5, 3), c.StringToDate("20240503"))
        Assert.Equal(New Date(2024, 5, 3, 10, 30, 0), c.StringToDate(New Date(2024, 5, 3, 10, 30, 0)))
        Kulturde("tr-TR", Sub() Assert.Equal(New Date(2024, 5, 3), c.StringToDate(New Date(2024, 5, 3).ToString)))
    End Sub

    <Fact>
    Public Sub DateToStingVeEnumToDescriptionStr()
        Kulturde("tr-TR", Sub() Assert.Equal("20240503", Islemler.DateToSting(CStr(New Date(2024, 5, 3)))))
        Assert.Equal("", Islemler.DateToSting(""))
        Assert.Equal("Taşıyıcı Kodu", Islemler.EnumToDescriptionStr(TekFisTopKonu.TasiyiciKodu))
        Assert.Equal("Ambalaj Miktarı", Islemler.EnumToDescriptionStr(TekHarTopKonu.AmbalajMiktari))
        Assert.Equal("Teklif", Islemler.EnumToDescriptionStr(SirlogKonu.Teklif))
    End Sub

    <Fact>
    Public Sub ModulBayraklariKapali()
        Dim satir = Islemler.Config(0)
        For Each p In satir.GetType.GetProperties.Where(Function(x) x.Name.StartsWith("Mdl"))
            Assert.False(CBool(p.GetValue(satir)), p.Name)
        Next
    End Sub

    <Fact>
    Public Sub KodTipGridKodTiplariniListeler()
        Dim rep As New Data.Eta.Repository.KodTipGrid
        Dim dt = CType(rep.DataSource, DataTable)
        Assert.Equal("ID", rep.ValueMember)
        Assert.Equal("NAME", rep.DisplayMember)
        Assert.Equal("Stok", dt.Select("ID = 1")(0)("NAME"))
    End Sub

    <Fact>
    Public Sub TasarimcininKontrolleriKurulur()
        Ui(Sub()
               Using odeme As New ObredexComponents.userOdemePlan, bakiye As New ObredexComponents.userStokBakiye,
                     detay As New ObredexComponents.userDetayTan, serit As New ObredexComponents.XtraUserControl1
                   Assert.Equal({"ODETIP", "ODEDOVKOD", "ODEVADETAR", "ODETUTAR", "ODEACIKLAMA"},
                                odeme.GridViewOdemePlan.Columns.Select(Function(c) c.FieldName))
                   Assert.Same(odeme.GridViewOdemePlan, CType(odeme.Controls(0), DevExpress.XtraGrid.GridControl).MainView)
               End Using
           End Sub)
    End Sub

End Class
