<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListSatinalmaTeklif
    Inherits DevExpress.XtraEditors.XtraForm

    'Form, bileşen listesini temizlemek için geçersiz kılıyor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListSatinalmaTeklif))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnSatinalmaFiyat = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAktivite = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnFisDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKalListeDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnOzellestir = New DevExpress.XtraBars.BarSubItem()
        Me.btnAciklamaGoster = New DevExpress.XtraBars.BarEditItem()
        Me.checkAciklamaGoster = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemCheckedComboBoxEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.ListTeklifSatGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISEVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOnay = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secOnay = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISODEMESEKLI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISKDVMATRAHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISKDVTUTARI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISGENTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISTESLIMATSEKLI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secTeslimat = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISTESLIMATSURE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISGECERLILIKSURE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISDOVKUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISINDTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISMALTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISVADETAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISDOVTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISGENDOVTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISSATKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secPlasiyer = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISNAKLIYE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISKAYNAK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKaynak = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISEVRAKNO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secYazdir = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.seccartip = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.chkGonderildi = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.HarTeklifSatGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTEKHARSTKKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARSTKCINS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARMIKTAR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARMIKTAR3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARSTKBRM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARKDVYUZ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARKDVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARDOVKUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARDOVFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARDOVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARISKYUZ1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARISKYUZ2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARISKYUZ3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARINDTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARACIKLAMA3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARTERMINTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHAREN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARBOY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARAGIRLIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARYUKSEKLIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARHACIM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARFIYTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARDEPOKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISYETKILI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISPOSTAKODU = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkAciklamaGoster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckedComboBoxEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListTeklifSatGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secOnay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secTeslimat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKaynak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secYazdir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seccartip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkGonderildi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HarTeklifSatGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnAktivite, Me.BarButtonItem4, Me.btnYazdir, Me.BarButtonItem8, Me.btnFisDisaVer, Me.btnSatinalmaFiyat, Me.BarSubItem1, Me.btnKalListeDisaVer, Me.BtnOzellestir, Me.btnAciklamaGoster})
        Me.BarManager1.MaxItemId = 39
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.checkAciklamaGoster, Me.RepositoryItemTextEdit1, Me.RepositoryItemCheckedComboBoxEdit1})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 4"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSatinalmaFiyat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAktivite, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem8, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BtnOzellestir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem4, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MinHeight = 30
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 4"
        '
        'btnSatinalmaFiyat
        '
        Me.btnSatinalmaFiyat.Caption = "Fiyatlandır"
        Me.btnSatinalmaFiyat.Id = 30
        Me.btnSatinalmaFiyat.ImageOptions.Image = My.Resources.Resources.functionsfinancial_16x16
        Me.btnSatinalmaFiyat.Name = "btnSatinalmaFiyat"
        Me.btnSatinalmaFiyat.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnAktivite
        '
        Me.btnAktivite.Caption = "Yeni Aktivite"
        Me.btnAktivite.Id = 2
        Me.btnAktivite.ImageOptions.Image = CType(resources.GetObject("btnAktivite.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAktivite.Name = "btnAktivite"
        ToolTipTitleItem2.Text = "Seçili Teklife Yeni Aktivite Eklemek Yada Aktivitelerini Görmek İçin Tıklayınız ..."
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.btnAktivite.SuperTip = SuperToolTip1
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Yenile"
        Me.BarButtonItem8.Id = 14
        Me.BarButtonItem8.ImageOptions.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.BarButtonItem8.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 7
        Me.btnYazdir.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnYazdir.ImageOptions.LargeImage = My.Resources.Resources.print_32x32
        Me.btnYazdir.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Dışa Ver"
        Me.BarSubItem1.Id = 32
        Me.BarSubItem1.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnFisDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKalListeDisaVer)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnFisDisaVer
        '
        Me.btnFisDisaVer.Caption = "Fiş Listesini Dışa Ver"
        Me.btnFisDisaVer.Id = 26
        Me.btnFisDisaVer.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.btnFisDisaVer.Name = "btnFisDisaVer"
        '
        'btnKalListeDisaVer
        '
        Me.btnKalListeDisaVer.Caption = "Kalem Listesini Dışa Ver"
        Me.btnKalListeDisaVer.Id = 33
        Me.btnKalListeDisaVer.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.btnKalListeDisaVer.ImageOptions.LargeImage = My.Resources.Resources.exportfile_32x32
        Me.btnKalListeDisaVer.Name = "btnKalListeDisaVer"
        '
        'BtnOzellestir
        '
        Me.BtnOzellestir.Caption = "Özelleştir"
        Me.BtnOzellestir.Id = 35
        Me.BtnOzellestir.ImageOptions.Image = My.Resources.Resources.ide_16x16
        Me.BtnOzellestir.ImageOptions.LargeImage = My.Resources.Resources.ide_32x32
        Me.BtnOzellestir.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnAciklamaGoster)})
        Me.BtnOzellestir.Name = "BtnOzellestir"
        '
        'btnAciklamaGoster
        '
        Me.btnAciklamaGoster.Caption = "Açıklama Göster"
        Me.btnAciklamaGoster.Edit = Me.checkAciklamaGoster
        Me.btnAciklamaGoster.Id = 36
        Me.btnAciklamaGoster.Name = "btnAciklamaGoster"
        '
        'checkAciklamaGoster
        '
        Me.checkAciklamaGoster.Name = "checkAciklamaGoster"
        Me.checkAciklamaGoster.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Kapat"
        Me.BarButtonItem4.Id = 3
        Me.BarButtonItem4.ImageOptions.Image = My.Resources.Resources.close_16x16
        Me.BarButtonItem4.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        ToolTipTitleItem1.Text = "Pencereyi Kapatmak İçin Tıklayınız ..."
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        Me.BarButtonItem4.SuperTip = SuperToolTip2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1501, 37)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 676)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1501, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 37)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 639)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1501, 37)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 639)
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemCheckedComboBoxEdit1
        '
        Me.RepositoryItemCheckedComboBoxEdit1.AutoHeight = False
        Me.RepositoryItemCheckedComboBoxEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCheckedComboBoxEdit1.Name = "RepositoryItemCheckedComboBoxEdit1"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 37)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1501, 639)
        Me.SplitContainerControl1.SplitterPosition = 298
        Me.SplitContainerControl1.TabIndex = 1
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x162
        Me.GroupControl1.Controls.Add(Me.GridControl1)
        Me.GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Kolon Seçimi", -1, True, Nothing, True, False, True, Nothing, 1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Genişlikleri Düzenle", -1, True, Nothing, True, False, True, Nothing, 2), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Gruplama Kutusunu Göster", -1, True, Nothing, True, False, True, Nothing, 3)})
        Me.GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1501, 298)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Liste"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 22)
        Me.GridControl1.MainView = Me.ListTeklifSatGridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.seccartip, Me.chkGonderildi, Me.secOnay, Me.secTeslimat, Me.secKaynak, Me.secYazdir, Me.secPlasiyer, Me.secKullanici})
        Me.GridControl1.Size = New System.Drawing.Size(1497, 274)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ListTeklifSatGridView1})
        '
        'ListTeklifSatGridView1
        '
        Me.ListTeklifSatGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.colTEKFISEVRAKNO, Me.colOnay, Me.colTEKFISODEMESEKLI, Me.colTEKFISKDVMATRAHI, Me.colTEKFISKDVTUTARI, Me.colTEKFISGENTOP, Me.colTEKFISTESLIMATSEKLI, Me.colTEKFISTESLIMATSURE, Me.colTEKFISGECERLILIKSURE, Me.colTEKFISOZKOD1, Me.colTEKFISOZKOD2, Me.colTEKFISOZKOD3, Me.colTEKFISDOVKUR, Me.colTEKFISDOVKOD, Me.colTEKFISINDTOP, Me.colTEKFISMALTOP, Me.GridColumn44, Me.colTEKFISVADETAR, Me.colTEKFISID, Me.colTEKFISDOVTUR, Me.colTEKFISGENDOVTOP, Me.colTEKFISSATKOD, Me.colTEKFISNAKLIYE, Me.colTEKFISKAYNAK, Me.colTEKFISEVRAKNO2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8})
        Me.ListTeklifSatGridView1.GridControl = Me.GridControl1
        Me.ListTeklifSatGridView1.IndicatorWidth = 50
        Me.ListTeklifSatGridView1.Name = "ListTeklifSatGridView1"
        Me.ListTeklifSatGridView1.OptionsView.ShowPreview = True
        Me.ListTeklifSatGridView1.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.ListTeklifSatGridView1.PreviewFieldName = "TEKFISONAYMESAJ"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tarih"
        Me.GridColumn1.FieldName = "TEKFISTAR"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "TEKFISTAR", "{0:n0} Adet")})
        Me.GridColumn1.ToolTip = "Teklif Tarihi"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "ID"
        Me.GridColumn2.FieldName = "TEKFISID"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'colTEKFISEVRAKNO
        '
        Me.colTEKFISEVRAKNO.Caption = "Teklif No"
        Me.colTEKFISEVRAKNO.FieldName = "TEKFISEVRAKNO"
        Me.colTEKFISEVRAKNO.Name = "colTEKFISEVRAKNO"
        Me.colTEKFISEVRAKNO.Visible = True
        Me.colTEKFISEVRAKNO.VisibleIndex = 3
        '
        'colOnay
        '
        Me.colOnay.Caption = "Onay Durumu"
        Me.colOnay.ColumnEdit = Me.secOnay
        Me.colOnay.FieldName = "SONDURUM2"
        Me.colOnay.Name = "colOnay"
        Me.colOnay.Visible = True
        Me.colOnay.VisibleIndex = 0
        '
        'secOnay
        '
        Me.secOnay.AutoHeight = False
        Me.secOnay.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secOnay.Name = "secOnay"
        '
        'colTEKFISODEMESEKLI
        '
        Me.colTEKFISODEMESEKLI.Caption = "Ödeme Sekli"
        Me.colTEKFISODEMESEKLI.FieldName = "TEKFISODEMESEKLI"
        Me.colTEKFISODEMESEKLI.Name = "colTEKFISODEMESEKLI"
        Me.colTEKFISODEMESEKLI.Visible = True
        Me.colTEKFISODEMESEKLI.VisibleIndex = 7
        '
        'colTEKFISKDVMATRAHI
        '
        Me.colTEKFISKDVMATRAHI.Caption = "Ara Toplam"
        Me.colTEKFISKDVMATRAHI.DisplayFormat.FormatString = "n2"
        Me.colTEKFISKDVMATRAHI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISKDVMATRAHI.FieldName = "TEKFISKDVMATRAHI"
        Me.colTEKFISKDVMATRAHI.Name = "colTEKFISKDVMATRAHI"
        Me.colTEKFISKDVMATRAHI.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKFISKDVMATRAHI", "{0:n2}")})
        Me.colTEKFISKDVMATRAHI.Visible = True
        Me.colTEKFISKDVMATRAHI.VisibleIndex = 18
        '
        'colTEKFISKDVTUTARI
        '
        Me.colTEKFISKDVTUTARI.Caption = "Kdv Tutarı"
        Me.colTEKFISKDVTUTARI.DisplayFormat.FormatString = "n2"
        Me.colTEKFISKDVTUTARI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISKDVTUTARI.FieldName = "TEKFISKDVTUTARI"
        Me.colTEKFISKDVTUTARI.Name = "colTEKFISKDVTUTARI"
        Me.colTEKFISKDVTUTARI.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKFISKDVTUTARI", "{0:n2}")})
        Me.colTEKFISKDVTUTARI.Visible = True
        Me.colTEKFISKDVTUTARI.VisibleIndex = 19
        '
        'colTEKFISGENTOP
        '
        Me.colTEKFISGENTOP.Caption = "Genel Toplam"
        Me.colTEKFISGENTOP.DisplayFormat.FormatString = "n2"
        Me.colTEKFISGENTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISGENTOP.FieldName = "TEKFISGENTOP"
        Me.colTEKFISGENTOP.Name = "colTEKFISGENTOP"
        Me.colTEKFISGENTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKFISGENTOP", "{0:n2}")})
        Me.colTEKFISGENTOP.Visible = True
        Me.colTEKFISGENTOP.VisibleIndex = 21
        Me.colTEKFISGENTOP.Width = 113
        '
        'colTEKFISTESLIMATSEKLI
        '
        Me.colTEKFISTESLIMATSEKLI.Caption = "Teslimat Şekli"
        Me.colTEKFISTESLIMATSEKLI.ColumnEdit = Me.secTeslimat
        Me.colTEKFISTESLIMATSEKLI.FieldName = "TEKFISTESLIMATSEKLI"
        Me.colTEKFISTESLIMATSEKLI.Name = "colTEKFISTESLIMATSEKLI"
        Me.colTEKFISTESLIMATSEKLI.Visible = True
        Me.colTEKFISTESLIMATSEKLI.VisibleIndex = 9
        '
        'secTeslimat
        '
        Me.secTeslimat.AutoHeight = False
        Me.secTeslimat.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secTeslimat.Name = "secTeslimat"
        '
        'colTEKFISTESLIMATSURE
        '
        Me.colTEKFISTESLIMATSURE.Caption = "Termin Tarihi"
        Me.colTEKFISTESLIMATSURE.FieldName = "TEKFISTESLIMATSURE"
        Me.colTEKFISTESLIMATSURE.Name = "colTEKFISTESLIMATSURE"
        Me.colTEKFISTESLIMATSURE.Visible = True
        Me.colTEKFISTESLIMATSURE.VisibleIndex = 10
        '
        'colTEKFISGECERLILIKSURE
        '
        Me.colTEKFISGECERLILIKSURE.Caption = "Geçerlilik Süre"
        Me.colTEKFISGECERLILIKSURE.FieldName = "TEKFISGECERLILIKSURE"
        Me.colTEKFISGECERLILIKSURE.Name = "colTEKFISGECERLILIKSURE"
        Me.colTEKFISGECERLILIKSURE.Visible = True
        Me.colTEKFISGECERLILIKSURE.VisibleIndex = 11
        '
        'colTEKFISOZKOD1
        '
        Me.colTEKFISOZKOD1.Caption = "Özel Kod 1"
        Me.colTEKFISOZKOD1.FieldName = "TEKFISOZKOD1"
        Me.colTEKFISOZKOD1.Name = "colTEKFISOZKOD1"
        Me.colTEKFISOZKOD1.Visible = True
        Me.colTEKFISOZKOD1.VisibleIndex = 23
        '
        'colTEKFISOZKOD2
        '
        Me.colTEKFISOZKOD2.Caption = "Özel Kod 2"
        Me.colTEKFISOZKOD2.FieldName = "TEKFISOZKOD2"
        Me.colTEKFISOZKOD2.Name = "colTEKFISOZKOD2"
        Me.colTEKFISOZKOD2.Visible = True
        Me.colTEKFISOZKOD2.VisibleIndex = 24
        '
        'colTEKFISOZKOD3
        '
        Me.colTEKFISOZKOD3.Caption = "Özel Kod 3"
        Me.colTEKFISOZKOD3.FieldName = "TEKFISOZKOD3"
        Me.colTEKFISOZKOD3.Name = "colTEKFISOZKOD3"
        Me.colTEKFISOZKOD3.Visible = True
        Me.colTEKFISOZKOD3.VisibleIndex = 25
        '
        'colTEKFISDOVKUR
        '
        Me.colTEKFISDOVKUR.Caption = "Döviz Kuru"
        Me.colTEKFISDOVKUR.DisplayFormat.FormatString = "n5"
        Me.colTEKFISDOVKUR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISDOVKUR.FieldName = "TEKFISDOVKUR"
        Me.colTEKFISDOVKUR.Name = "colTEKFISDOVKUR"
        Me.colTEKFISDOVKUR.Visible = True
        Me.colTEKFISDOVKUR.VisibleIndex = 16
        '
        'colTEKFISDOVKOD
        '
        Me.colTEKFISDOVKOD.Caption = "Döviz Kodu"
        Me.colTEKFISDOVKOD.FieldName = "TEKFISDOVKOD"
        Me.colTEKFISDOVKOD.Name = "colTEKFISDOVKOD"
        Me.colTEKFISDOVKOD.Visible = True
        Me.colTEKFISDOVKOD.VisibleIndex = 14
        '
        'colTEKFISINDTOP
        '
        Me.colTEKFISINDTOP.Caption = "İndirim Toplamı"
        Me.colTEKFISINDTOP.DisplayFormat.FormatString = "n2"
        Me.colTEKFISINDTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISINDTOP.FieldName = "TEKFISINDTOP"
        Me.colTEKFISINDTOP.Name = "colTEKFISINDTOP"
        Me.colTEKFISINDTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKFISINDTOP", "{0:n2}")})
        Me.colTEKFISINDTOP.Visible = True
        Me.colTEKFISINDTOP.VisibleIndex = 20
        Me.colTEKFISINDTOP.Width = 111
        '
        'colTEKFISMALTOP
        '
        Me.colTEKFISMALTOP.Caption = "Stok / Hizmet Toplamı"
        Me.colTEKFISMALTOP.DisplayFormat.FormatString = "n2"
        Me.colTEKFISMALTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISMALTOP.FieldName = "TEKFISMALTOP"
        Me.colTEKFISMALTOP.Name = "colTEKFISMALTOP"
        Me.colTEKFISMALTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKFISMALTOP", "{0:n2}")})
        Me.colTEKFISMALTOP.Visible = True
        Me.colTEKFISMALTOP.VisibleIndex = 17
        Me.colTEKFISMALTOP.Width = 114
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Durum"
        Me.GridColumn44.FieldName = "SONDURUM"
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 1
        '
        'colTEKFISVADETAR
        '
        Me.colTEKFISVADETAR.Caption = "Vade Tarihi"
        Me.colTEKFISVADETAR.FieldName = "TEKFISVADETAR"
        Me.colTEKFISVADETAR.Name = "colTEKFISVADETAR"
        Me.colTEKFISVADETAR.Visible = True
        Me.colTEKFISVADETAR.VisibleIndex = 12
        '
        'colTEKFISID
        '
        Me.colTEKFISID.Caption = "Kayıt No"
        Me.colTEKFISID.FieldName = "TEKFISID"
        Me.colTEKFISID.Name = "colTEKFISID"
        Me.colTEKFISID.Visible = True
        Me.colTEKFISID.VisibleIndex = 26
        '
        'colTEKFISDOVTUR
        '
        Me.colTEKFISDOVTUR.Caption = "Döviz Türü"
        Me.colTEKFISDOVTUR.FieldName = "TEKFISDOVTUR"
        Me.colTEKFISDOVTUR.Name = "colTEKFISDOVTUR"
        Me.colTEKFISDOVTUR.Visible = True
        Me.colTEKFISDOVTUR.VisibleIndex = 15
        '
        'colTEKFISGENDOVTOP
        '
        Me.colTEKFISGENDOVTOP.Caption = "Döviz Genel Toplam"
        Me.colTEKFISGENDOVTOP.DisplayFormat.FormatString = "N2"
        Me.colTEKFISGENDOVTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISGENDOVTOP.FieldName = "TEKFISGENDOVTOP"
        Me.colTEKFISGENDOVTOP.Name = "colTEKFISGENDOVTOP"
        Me.colTEKFISGENDOVTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKFISGENDOVTOP", "{0:n2}")})
        Me.colTEKFISGENDOVTOP.Visible = True
        Me.colTEKFISGENDOVTOP.VisibleIndex = 22
        Me.colTEKFISGENDOVTOP.Width = 103
        '
        'colTEKFISSATKOD
        '
        Me.colTEKFISSATKOD.Caption = "Plasiyer"
        Me.colTEKFISSATKOD.ColumnEdit = Me.secPlasiyer
        Me.colTEKFISSATKOD.FieldName = "TEKFISSATKOD"
        Me.colTEKFISSATKOD.Name = "colTEKFISSATKOD"
        Me.colTEKFISSATKOD.Visible = True
        Me.colTEKFISSATKOD.VisibleIndex = 13
        '
        'secPlasiyer
        '
        Me.secPlasiyer.AutoHeight = False
        Me.secPlasiyer.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secPlasiyer.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSKOD", "Plasiyer Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSUNVAN", "Plasiyer Unvan")})
        Me.secPlasiyer.Name = "secPlasiyer"
        '
        'colTEKFISNAKLIYE
        '
        Me.colTEKFISNAKLIYE.Caption = "Nakliye"
        Me.colTEKFISNAKLIYE.FieldName = "TEKFISNAKLIYE"
        Me.colTEKFISNAKLIYE.Name = "colTEKFISNAKLIYE"
        Me.colTEKFISNAKLIYE.Visible = True
        Me.colTEKFISNAKLIYE.VisibleIndex = 8
        '
        'colTEKFISKAYNAK
        '
        Me.colTEKFISKAYNAK.Caption = "Kaynak"
        Me.colTEKFISKAYNAK.ColumnEdit = Me.secKaynak
        Me.colTEKFISKAYNAK.FieldName = "TEKFISKAYNAK"
        Me.colTEKFISKAYNAK.Name = "colTEKFISKAYNAK"
        Me.colTEKFISKAYNAK.Visible = True
        Me.colTEKFISKAYNAK.VisibleIndex = 5
        Me.colTEKFISKAYNAK.Width = 88
        '
        'secKaynak
        '
        Me.secKaynak.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.secKaynak.AutoHeight = False
        Me.secKaynak.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKaynak.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", "Kaynak"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.secKaynak.Name = "secKaynak"
        Me.secKaynak.NullText = ""
        '
        'colTEKFISEVRAKNO2
        '
        Me.colTEKFISEVRAKNO2.Caption = "Bilgi İşlem No"
        Me.colTEKFISEVRAKNO2.FieldName = "TEKFISEVRAKNO2"
        Me.colTEKFISEVRAKNO2.Name = "colTEKFISEVRAKNO2"
        Me.colTEKFISEVRAKNO2.Visible = True
        Me.colTEKFISEVRAKNO2.VisibleIndex = 4
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Yazdırıldı Mı ?"
        Me.GridColumn3.ColumnEdit = Me.secYazdir
        Me.GridColumn3.FieldName = "TEKFISBASFLAG2"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 6
        '
        'secYazdir
        '
        Me.secYazdir.AutoHeight = False
        Me.secYazdir.Name = "secYazdir"
        Me.secYazdir.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Ekleyen"
        Me.GridColumn4.ColumnEdit = Me.secKullanici
        Me.GridColumn4.FieldName = "EKLEYEN"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 27
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Kullanıcı Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Kullanıcı Adı")})
        Me.secKullanici.Name = "secKullanici"
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Güncelleyen"
        Me.GridColumn5.ColumnEdit = Me.secKullanici
        Me.GridColumn5.FieldName = "GUNCELLEYEN"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 28
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Ekleme Tarihi"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "EKLEMETARIHI"
        Me.GridColumn6.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 29
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Güncelleme Tarihi"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "GUNCELLEMETARIHI"
        Me.GridColumn7.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 30
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Depo"
        Me.GridColumn8.FieldName = "TEKFISDEPOKOD"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 31
        '
        'seccartip
        '
        Me.seccartip.AutoHeight = False
        Me.seccartip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seccartip.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Name1"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("name", "Name2")})
        Me.seccartip.Name = "seccartip"
        '
        'chkGonderildi
        '
        Me.chkGonderildi.AutoHeight = False
        Me.chkGonderildi.Name = "chkGonderildi"
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.GridControl2)
        Me.GroupControl2.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1501, 329)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Teklif Kalem Listesi"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(2, 22)
        Me.GridControl2.MainView = Me.HarTeklifSatGridView1
        Me.GridControl2.MenuManager = Me.BarManager1
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(1497, 305)
        Me.GridControl2.TabIndex = 1
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.HarTeklifSatGridView1})
        '
        'HarTeklifSatGridView1
        '
        Me.HarTeklifSatGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTEKHARSTKKOD, Me.colTEKHARSTKCINS, Me.colTEKHARMIKTAR, Me.colTEKHARMIKTAR2, Me.colTEKHARMIKTAR3, Me.colTEKHARTUTAR, Me.colTEKHARSTKBRM, Me.colTEKHARKDVYUZ, Me.colTEKHARFIYAT, Me.colTEKHARKDVTUTAR, Me.colTEKHARDOVKOD, Me.colTEKHARDOVKUR, Me.colTEKHARDOVFIYAT, Me.colTEKHARDOVTUTAR, Me.colTEKHARISKYUZ1, Me.colTEKHARISKYUZ2, Me.colTEKHARISKYUZ3, Me.colTEKHARINDTOP, Me.colTEKHARACIKLAMA, Me.colTEKHARACIKLAMA2, Me.colTEKHARACIKLAMA3, Me.colTEKHARTERMINTAR, Me.colTEKHAREN, Me.colTEKHARBOY, Me.colTEKHARAGIRLIK, Me.colTEKHARYUKSEKLIK, Me.colTEKHARHACIM, Me.colTEKHARFIYTIP, Me.colTEKHARDEPOKOD, Me.GridColumn9, Me.GridColumn10, Me.colTEKHAROZKOD})
        Me.HarTeklifSatGridView1.GridControl = Me.GridControl2
        Me.HarTeklifSatGridView1.IndicatorWidth = 45
        Me.HarTeklifSatGridView1.Name = "HarTeklifSatGridView1"
        '
        'colTEKHARSTKKOD
        '
        Me.colTEKHARSTKKOD.Caption = "Stok Kodu"
        Me.colTEKHARSTKKOD.FieldName = "TEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Name = "colTEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Visible = True
        Me.colTEKHARSTKKOD.VisibleIndex = 0
        '
        'colTEKHARSTKCINS
        '
        Me.colTEKHARSTKCINS.Caption = "Stok Cinsi"
        Me.colTEKHARSTKCINS.FieldName = "TEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Name = "colTEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Visible = True
        Me.colTEKHARSTKCINS.VisibleIndex = 1
        '
        'colTEKHARMIKTAR
        '
        Me.colTEKHARMIKTAR.Caption = "Miktar"
        Me.colTEKHARMIKTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARMIKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARMIKTAR.FieldName = "TEKHARMIKTAR"
        Me.colTEKHARMIKTAR.Name = "colTEKHARMIKTAR"
        Me.colTEKHARMIKTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARMIKTAR", "{0:n2}")})
        Me.colTEKHARMIKTAR.Visible = True
        Me.colTEKHARMIKTAR.VisibleIndex = 3
        '
        'colTEKHARMIKTAR2
        '
        Me.colTEKHARMIKTAR2.Caption = "Miktar 2"
        Me.colTEKHARMIKTAR2.DisplayFormat.FormatString = "n2"
        Me.colTEKHARMIKTAR2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARMIKTAR2.FieldName = "TEKHARMIKTAR2"
        Me.colTEKHARMIKTAR2.Name = "colTEKHARMIKTAR2"
        Me.colTEKHARMIKTAR2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARMIKTAR2", "{0:n2}")})
        Me.colTEKHARMIKTAR2.Visible = True
        Me.colTEKHARMIKTAR2.VisibleIndex = 4
        '
        'colTEKHARMIKTAR3
        '
        Me.colTEKHARMIKTAR3.Caption = "Miktar 3"
        Me.colTEKHARMIKTAR3.DisplayFormat.FormatString = "n2"
        Me.colTEKHARMIKTAR3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARMIKTAR3.FieldName = "TEKHARMIKTAR3"
        Me.colTEKHARMIKTAR3.Name = "colTEKHARMIKTAR3"
        Me.colTEKHARMIKTAR3.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARMIKTAR3", "{0:n2}")})
        Me.colTEKHARMIKTAR3.Visible = True
        Me.colTEKHARMIKTAR3.VisibleIndex = 5
        '
        'colTEKHARTUTAR
        '
        Me.colTEKHARTUTAR.Caption = "Tutar"
        Me.colTEKHARTUTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARTUTAR.FieldName = "TEKHARTUTAR"
        Me.colTEKHARTUTAR.Name = "colTEKHARTUTAR"
        Me.colTEKHARTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARTUTAR", "{0:n2}")})
        Me.colTEKHARTUTAR.Visible = True
        Me.colTEKHARTUTAR.VisibleIndex = 10
        '
        'colTEKHARSTKBRM
        '
        Me.colTEKHARSTKBRM.Caption = "Birim"
        Me.colTEKHARSTKBRM.FieldName = "TEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Name = "colTEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Visible = True
        Me.colTEKHARSTKBRM.VisibleIndex = 2
        '
        'colTEKHARKDVYUZ
        '
        Me.colTEKHARKDVYUZ.Caption = "Kdv (%)"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatString = "n0"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVYUZ.FieldName = "TEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Name = "colTEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Visible = True
        Me.colTEKHARKDVYUZ.VisibleIndex = 9
        '
        'colTEKHARFIYAT
        '
        Me.colTEKHARFIYAT.Caption = "Fiyat"
        Me.colTEKHARFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARFIYAT.FieldName = "TEKHARFIYAT"
        Me.colTEKHARFIYAT.Name = "colTEKHARFIYAT"
        Me.colTEKHARFIYAT.Visible = True
        Me.colTEKHARFIYAT.VisibleIndex = 8
        '
        'colTEKHARKDVTUTAR
        '
        Me.colTEKHARKDVTUTAR.Caption = "Kdv Tutarı"
        Me.colTEKHARKDVTUTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARKDVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVTUTAR.FieldName = "TEKHARKDVTUTAR"
        Me.colTEKHARKDVTUTAR.Name = "colTEKHARKDVTUTAR"
        Me.colTEKHARKDVTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARKDVTUTAR", "{0:n2}")})
        Me.colTEKHARKDVTUTAR.Visible = True
        Me.colTEKHARKDVTUTAR.VisibleIndex = 11
        '
        'colTEKHARDOVKOD
        '
        Me.colTEKHARDOVKOD.Caption = "Döviz Kodu"
        Me.colTEKHARDOVKOD.FieldName = "TEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Name = "colTEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Visible = True
        Me.colTEKHARDOVKOD.VisibleIndex = 12
        Me.colTEKHARDOVKOD.Width = 101
        '
        'colTEKHARDOVKUR
        '
        Me.colTEKHARDOVKUR.Caption = "Döviz Kuru"
        Me.colTEKHARDOVKUR.DisplayFormat.FormatString = "N5"
        Me.colTEKHARDOVKUR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVKUR.FieldName = "TEKHARDOVKUR"
        Me.colTEKHARDOVKUR.Name = "colTEKHARDOVKUR"
        Me.colTEKHARDOVKUR.Visible = True
        Me.colTEKHARDOVKUR.VisibleIndex = 13
        Me.colTEKHARDOVKUR.Width = 105
        '
        'colTEKHARDOVFIYAT
        '
        Me.colTEKHARDOVFIYAT.Caption = "Döviz Fiyat"
        Me.colTEKHARDOVFIYAT.DisplayFormat.FormatString = "N2"
        Me.colTEKHARDOVFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVFIYAT.FieldName = "TEKHARDOVFIYAT"
        Me.colTEKHARDOVFIYAT.Name = "colTEKHARDOVFIYAT"
        Me.colTEKHARDOVFIYAT.Visible = True
        Me.colTEKHARDOVFIYAT.VisibleIndex = 14
        '
        'colTEKHARDOVTUTAR
        '
        Me.colTEKHARDOVTUTAR.Caption = "Döviz Tutar"
        Me.colTEKHARDOVTUTAR.DisplayFormat.FormatString = "N2"
        Me.colTEKHARDOVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVTUTAR.FieldName = "TEKHARDOVTUTAR"
        Me.colTEKHARDOVTUTAR.Name = "colTEKHARDOVTUTAR"
        Me.colTEKHARDOVTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARDOVTUTAR", "{0:n2}")})
        Me.colTEKHARDOVTUTAR.Visible = True
        Me.colTEKHARDOVTUTAR.VisibleIndex = 15
        '
        'colTEKHARISKYUZ1
        '
        Me.colTEKHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ1.FieldName = "TEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Name = "colTEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Visible = True
        Me.colTEKHARISKYUZ1.VisibleIndex = 16
        '
        'colTEKHARISKYUZ2
        '
        Me.colTEKHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ2.FieldName = "TEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Name = "colTEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Visible = True
        Me.colTEKHARISKYUZ2.VisibleIndex = 17
        '
        'colTEKHARISKYUZ3
        '
        Me.colTEKHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ3.FieldName = "TEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Name = "colTEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Visible = True
        Me.colTEKHARISKYUZ3.VisibleIndex = 18
        '
        'colTEKHARINDTOP
        '
        Me.colTEKHARINDTOP.Caption = "İndirim Toplamı"
        Me.colTEKHARINDTOP.DisplayFormat.FormatString = "n2"
        Me.colTEKHARINDTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARINDTOP.FieldName = "TEKHARINDTOP"
        Me.colTEKHARINDTOP.Name = "colTEKHARINDTOP"
        Me.colTEKHARINDTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARINDTOP", "{0:n2}")})
        Me.colTEKHARINDTOP.Visible = True
        Me.colTEKHARINDTOP.VisibleIndex = 19
        Me.colTEKHARINDTOP.Width = 116
        '
        'colTEKHARACIKLAMA
        '
        Me.colTEKHARACIKLAMA.Caption = "Açıklama"
        Me.colTEKHARACIKLAMA.FieldName = "TEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Name = "colTEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Visible = True
        Me.colTEKHARACIKLAMA.VisibleIndex = 21
        '
        'colTEKHARACIKLAMA2
        '
        Me.colTEKHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colTEKHARACIKLAMA2.FieldName = "TEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Name = "colTEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Visible = True
        Me.colTEKHARACIKLAMA2.VisibleIndex = 22
        '
        'colTEKHARACIKLAMA3
        '
        Me.colTEKHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colTEKHARACIKLAMA3.FieldName = "TEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Name = "colTEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Visible = True
        Me.colTEKHARACIKLAMA3.VisibleIndex = 23
        '
        'colTEKHARTERMINTAR
        '
        Me.colTEKHARTERMINTAR.Caption = "Termin Tarihi"
        Me.colTEKHARTERMINTAR.FieldName = "TEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Name = "colTEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Visible = True
        Me.colTEKHARTERMINTAR.VisibleIndex = 20
        '
        'colTEKHAREN
        '
        Me.colTEKHAREN.Caption = "En"
        Me.colTEKHAREN.DisplayFormat.FormatString = "N2"
        Me.colTEKHAREN.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHAREN.FieldName = "TEKHAREN"
        Me.colTEKHAREN.Name = "colTEKHAREN"
        Me.colTEKHAREN.Visible = True
        Me.colTEKHAREN.VisibleIndex = 24
        '
        'colTEKHARBOY
        '
        Me.colTEKHARBOY.Caption = "Boy"
        Me.colTEKHARBOY.DisplayFormat.FormatString = "N2"
        Me.colTEKHARBOY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARBOY.FieldName = "TEKHARBOY"
        Me.colTEKHARBOY.Name = "colTEKHARBOY"
        Me.colTEKHARBOY.Visible = True
        Me.colTEKHARBOY.VisibleIndex = 25
        '
        'colTEKHARAGIRLIK
        '
        Me.colTEKHARAGIRLIK.Caption = "Ağırlık"
        Me.colTEKHARAGIRLIK.DisplayFormat.FormatString = "N2"
        Me.colTEKHARAGIRLIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARAGIRLIK.FieldName = "TEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Name = "colTEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Visible = True
        Me.colTEKHARAGIRLIK.VisibleIndex = 26
        '
        'colTEKHARYUKSEKLIK
        '
        Me.colTEKHARYUKSEKLIK.Caption = "Yükseklik"
        Me.colTEKHARYUKSEKLIK.DisplayFormat.FormatString = "n2"
        Me.colTEKHARYUKSEKLIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARYUKSEKLIK.FieldName = "TEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Name = "colTEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Visible = True
        Me.colTEKHARYUKSEKLIK.VisibleIndex = 27
        '
        'colTEKHARHACIM
        '
        Me.colTEKHARHACIM.Caption = "Hacim"
        Me.colTEKHARHACIM.DisplayFormat.FormatString = "N2"
        Me.colTEKHARHACIM.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARHACIM.FieldName = "TEKHARHACIM"
        Me.colTEKHARHACIM.Name = "colTEKHARHACIM"
        Me.colTEKHARHACIM.Visible = True
        Me.colTEKHARHACIM.VisibleIndex = 28
        '
        'colTEKHARFIYTIP
        '
        Me.colTEKHARFIYTIP.Caption = "Fiyat Tipi"
        Me.colTEKHARFIYTIP.FieldName = "TEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Name = "colTEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Visible = True
        Me.colTEKHARFIYTIP.VisibleIndex = 7
        '
        'colTEKHARDEPOKOD
        '
        Me.colTEKHARDEPOKOD.Caption = "Depo"
        Me.colTEKHARDEPOKOD.FieldName = "TEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Name = "colTEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Visible = True
        Me.colTEKHARDEPOKOD.VisibleIndex = 6
        Me.colTEKHARDEPOKOD.Width = 102
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Ambalaj"
        Me.GridColumn9.FieldName = "TEKHARAMBALAJ"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 29
        Me.GridColumn9.Width = 50
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Ambalaj Miktarı"
        Me.GridColumn10.DisplayFormat.FormatString = "n2"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "TEKHARAMBALAJMIK"
        Me.GridColumn10.GroupFormat.FormatString = "n2"
        Me.GridColumn10.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 30
        Me.GridColumn10.Width = 50
        '
        'colTEKHAROZKOD
        '
        Me.colTEKHAROZKOD.Caption = "Özel Kod"
        Me.colTEKHAROZKOD.FieldName = "TEKHAROZKOD"
        Me.colTEKHAROZKOD.Name = "colTEKHAROZKOD"
        Me.colTEKHAROZKOD.Visible = True
        Me.colTEKHAROZKOD.VisibleIndex = 31
        '
        'colTEKFISYETKILI
        '
        Me.colTEKFISYETKILI.Caption = "Yetkili"
        Me.colTEKFISYETKILI.FieldName = "TEKFISYETKILI"
        Me.colTEKFISYETKILI.MinWidth = 30
        Me.colTEKFISYETKILI.Name = "colTEKFISYETKILI"
        Me.colTEKFISYETKILI.Width = 112
        '
        'colTEKFISPOSTAKODU
        '
        Me.colTEKFISPOSTAKODU.Caption = "Posta Kodu"
        Me.colTEKFISPOSTAKODU.FieldName = "TEKFISPOSTAKODU"
        Me.colTEKFISPOSTAKODU.MinWidth = 30
        Me.colTEKFISPOSTAKODU.Name = "colTEKFISPOSTAKODU"
        Me.colTEKFISPOSTAKODU.Width = 112
        '
        'FrmListSatinalmaTeklif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1501, 676)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources.Resources.tekliflist24
        Me.Name = "FrmListSatinalmaTeklif"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Satınalma Satış Teklif Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkAciklamaGoster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckedComboBoxEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListTeklifSatGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secOnay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secTeslimat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKaynak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secYazdir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seccartip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkGonderildi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HarTeklifSatGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents btnAktivite As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYazdir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents btnFisDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSatinalmaFiyat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISEVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOnay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secOnay As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colTEKFISODEMESEKLI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISKDVMATRAHI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISKDVTUTARI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISGENTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISTESLIMATSEKLI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secTeslimat As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colTEKFISTESLIMATSURE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISGECERLILIKSURE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISOZKOD1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISOZKOD2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISOZKOD3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISDOVKUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISDOVKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISINDTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISMALTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISVADETAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISDOVTUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISGENDOVTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISSATKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISNAKLIYE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents seccartip As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents chkGonderildi As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents colTEKHARSTKKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARSTKCINS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARMIKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARMIKTAR2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARMIKTAR3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARSTKBRM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARKDVYUZ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARFIYAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARKDVTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARDOVKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARDOVKUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARDOVFIYAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARDOVTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARISKYUZ1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARISKYUZ2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARISKYUZ3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARINDTOP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARACIKLAMA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARACIKLAMA2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARACIKLAMA3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARTERMINTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHAREN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARBOY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARAGIRLIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARYUKSEKLIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARHACIM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARFIYTIP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnKalListeDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colTEKFISKAYNAK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secKaynak As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colTEKFISEVRAKNO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secYazdir As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colTEKHARDEPOKOD As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents ListTeklifSatGridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents HarTeklifSatGridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BtnOzellestir As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnAciklamaGoster As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCheckedComboBoxEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Public WithEvents checkAciklamaGoster As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secPlasiyer As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISYETKILI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISPOSTAKODU As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secKullanici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colTEKHAROZKOD As DevExpress.XtraGrid.Columns.GridColumn
End Class
