Partial Class FrmListTeklif
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListTeklif))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.btnEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAktive = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFisDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOnay = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSatinalmaFiyat = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnKalListeDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnServisTeklifOnay = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnOzellestir = New DevExpress.XtraBars.BarSubItem()
        Me.btnAciklamaGoster = New DevExpress.XtraBars.BarEditItem()
        Me.checkAciklamaGoster = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemCheckedComboBoxEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.ListTeklifGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISEVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOnay = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secOnay = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISODEMESEKLI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISKDVMATRAHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISKDVTUTARI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISGENTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISTESLIMATSEKLI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secTeslimat = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISTESLIMATSURE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISGECERLILIKSURE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARTIP = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.colTEKFISYETKILI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISVERDAIRE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISVERHESNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISSATKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secPlasiyer = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKFISCARADR1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARADR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARADR3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARTEL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARULKE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARIL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARILCE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISNAKLIYE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISPOSTAKODU = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.colKAPDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKAPTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.seccartip = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.chkGonderildi = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.HarTeklifGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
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
        Me.colTEKHARDOVNETFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARKODTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkAciklamaGoster, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.ListTeklifGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.HarTeklifGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnEdit, Me.btnAktive, Me.btnKapat, Me.btnYazdir, Me.BarButtonItem8, Me.BarButtonItem20, Me.btnFisDisaVer, Me.btnOnay, Me.btnSatinalmaFiyat, Me.BarSubItem1, Me.btnKalListeDisaVer, Me.btnServisTeklifOnay, Me.BtnOzellestir, Me.btnAciklamaGoster})
        Me.BarManager1.MaxItemId = 39
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.checkAciklamaGoster, Me.RepositoryItemTextEdit1, Me.RepositoryItemCheckedComboBoxEdit1})
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnOnay, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnServisTeklifOnay, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSatinalmaFiyat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem20, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnEdit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAktive, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem8, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BtnOzellestir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.Text = "Custom 2"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1558, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 676)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1558, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 643)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1558, 33)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 643)
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'btnEdit
        '
        Me.btnEdit.Caption = "Düzenle"
        Me.btnEdit.Id = 1
        Me.btnEdit.ImageOptions.Image = CType(resources.GetObject("btnEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEdit.ImageOptions.LargeImage = CType(resources.GetObject("btnEdit.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnEdit.Name = "btnEdit"
        ToolTipTitleItem2.Text = "Seçili Teklifi Düzenlemek İçin Tıklayınız ..."
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Ayrıca Seçim Gridi İçerisinde Çift Tıklayarak Bu İşlemi Gerçekleştirebilirsiniz ..." &
    ""
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        SuperToolTip3.Items.Add(ToolTipItem2)
        Me.btnEdit.SuperTip = SuperToolTip3
        '
        'btnAktive
        '
        Me.btnAktive.Caption = "Yeni Aktivite"
        Me.btnAktive.Id = 2
        Me.btnAktive.ImageOptions.Image = CType(resources.GetObject("btnAktive.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAktive.Name = "btnAktive"
        ToolTipTitleItem3.Text = "Seçili Teklife Yeni Aktivite Eklemek Yada Aktivitelerini Görmek İçin Tıklayınız .." &
    "."
        SuperToolTip4.Items.Add(ToolTipTitleItem3)
        Me.btnAktive.SuperTip = SuperToolTip4
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 3
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        ToolTipTitleItem4.Text = "Pencereyi Kapatmak İçin Tıklayınız ..."
        SuperToolTip5.Items.Add(ToolTipTitleItem4)
        Me.btnKapat.SuperTip = SuperToolTip5
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 7
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("btnYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Yenile"
        Me.BarButtonItem8.Id = 14
        Me.BarButtonItem8.ImageOptions.Image = CType(resources.GetObject("BarButtonItem8.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem8.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem8.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem8.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Görünüm"
        Me.BarSubItem2.Id = 15
        Me.BarSubItem2.Name = "BarSubItem2"
        Me.BarSubItem2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Yeni"
        Me.BarSubItem3.Id = 18
        Me.BarSubItem3.Name = "BarSubItem3"
        Me.BarSubItem3.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "Yeni Teklif"
        Me.BarButtonItem20.Id = 25
        Me.BarButtonItem20.ImageOptions.Image = CType(resources.GetObject("BarButtonItem20.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem20.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem20.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'btnFisDisaVer
        '
        Me.btnFisDisaVer.Caption = "Fiş Listesini Dışa Ver"
        Me.btnFisDisaVer.Id = 26
        Me.btnFisDisaVer.ImageOptions.Image = CType(resources.GetObject("btnFisDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFisDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnFisDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnFisDisaVer.Name = "btnFisDisaVer"
        '
        'btnOnay
        '
        Me.btnOnay.Caption = "Teklif  Onay / Red"
        Me.btnOnay.Id = 28
        Me.btnOnay.ImageOptions.Image = CType(resources.GetObject("btnOnay.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOnay.ImageOptions.LargeImage = CType(resources.GetObject("btnOnay.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOnay.Name = "btnOnay"
        '
        'btnSatinalmaFiyat
        '
        Me.btnSatinalmaFiyat.Caption = "Fiyatlandır"
        Me.btnSatinalmaFiyat.Id = 30
        Me.btnSatinalmaFiyat.ImageOptions.Image = CType(resources.GetObject("btnSatinalmaFiyat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatinalmaFiyat.ImageOptions.LargeImage = CType(resources.GetObject("btnSatinalmaFiyat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatinalmaFiyat.Name = "btnSatinalmaFiyat"
        Me.btnSatinalmaFiyat.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Dışa Ver"
        Me.BarSubItem1.Id = 32
        Me.BarSubItem1.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnFisDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKalListeDisaVer)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnKalListeDisaVer
        '
        Me.btnKalListeDisaVer.Caption = "Kalem Listesini Dışa Ver"
        Me.btnKalListeDisaVer.Id = 33
        Me.btnKalListeDisaVer.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.btnKalListeDisaVer.ImageOptions.LargeImage = My.Resources.Resources.exportfile_32x32
        Me.btnKalListeDisaVer.Name = "btnKalListeDisaVer"
        '
        'btnServisTeklifOnay
        '
        Me.btnServisTeklifOnay.Caption = "Servis Teklif Onay / Red"
        Me.btnServisTeklifOnay.Id = 34
        Me.btnServisTeklifOnay.ImageOptions.Image = My.Resources.Resources.checkbox_16x161
        Me.btnServisTeklifOnay.ImageOptions.LargeImage = My.Resources.Resources.checkbox_32x321
        Me.btnServisTeklifOnay.Name = "btnServisTeklifOnay"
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
        'Bar1
        '
        Me.Bar1.BarName = "Custom 4"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnOnay, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnServisTeklifOnay, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSatinalmaFiyat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem20, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnEdit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAktive, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem8, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BtnOzellestir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnOzellestir)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MinHeight = 30
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 4"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 33)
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
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1558, 643)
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
        Me.GroupControl1.Size = New System.Drawing.Size(1558, 298)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Liste"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 22)
        Me.GridControl1.MainView = Me.ListTeklifGridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.seccartip, Me.chkGonderildi, Me.secOnay, Me.secTeslimat, Me.secKaynak, Me.secYazdir, Me.secKullanici, Me.secPlasiyer})
        Me.GridControl1.Size = New System.Drawing.Size(1554, 274)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ListTeklifGridView1})
        '
        'ListTeklifGridView1
        '
        Me.ListTeklifGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.colTEKFISEVRAKNO, Me.colOnay, Me.colTEKFISODEMESEKLI, Me.colTEKFISCARKOD, Me.colTEKFISCARUNVAN, Me.colTEKFISKDVMATRAHI, Me.colTEKFISKDVTUTARI, Me.colTEKFISGENTOP, Me.colTEKFISTESLIMATSEKLI, Me.colTEKFISTESLIMATSURE, Me.colTEKFISGECERLILIKSURE, Me.colTEKFISCARTIP, Me.colTEKFISOZKOD1, Me.colTEKFISOZKOD2, Me.colTEKFISOZKOD3, Me.colTEKFISDOVKUR, Me.colTEKFISDOVKOD, Me.colTEKFISINDTOP, Me.colTEKFISMALTOP, Me.GridColumn44, Me.colTEKFISVADETAR, Me.colTEKFISID, Me.colTEKFISDOVTUR, Me.colTEKFISGENDOVTOP, Me.colTEKFISYETKILI, Me.colTEKFISVERDAIRE, Me.colTEKFISVERHESNO, Me.colTEKFISSATKOD, Me.colTEKFISCARADR1, Me.colTEKFISCARADR2, Me.colTEKFISCARADR3, Me.colTEKFISCARTEL, Me.colTEKFISCARULKE, Me.colTEKFISCARIL, Me.colTEKFISCARILCE, Me.colTEKFISNAKLIYE, Me.colTEKFISPOSTAKODU, Me.colTEKFISKAYNAK, Me.colTEKFISEVRAKNO2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.colKAPDOVKOD, Me.colKAPTUTAR})
        Me.ListTeklifGridView1.GridControl = Me.GridControl1
        Me.ListTeklifGridView1.Name = "ListTeklifGridView1"
        Me.ListTeklifGridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ListTeklifGridView1.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.ListTeklifGridView1.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.ListTeklifGridView1.PreviewFieldName = "TEKFISONAYMESAJ"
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
        Me.GridColumn1.Width = 37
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
        Me.colTEKFISEVRAKNO.Width = 54
        '
        'colOnay
        '
        Me.colOnay.Caption = "Onay Durumu"
        Me.colOnay.ColumnEdit = Me.secOnay
        Me.colOnay.FieldName = "SONDURUM2"
        Me.colOnay.Name = "colOnay"
        Me.colOnay.Visible = True
        Me.colOnay.VisibleIndex = 0
        Me.colOnay.Width = 79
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
        Me.colTEKFISODEMESEKLI.VisibleIndex = 14
        Me.colTEKFISODEMESEKLI.Width = 71
        '
        'colTEKFISCARKOD
        '
        Me.colTEKFISCARKOD.Caption = "Müşteri Kodu"
        Me.colTEKFISCARKOD.FieldName = "TEKFISCARKOD"
        Me.colTEKFISCARKOD.Name = "colTEKFISCARKOD"
        Me.colTEKFISCARKOD.Visible = True
        Me.colTEKFISCARKOD.VisibleIndex = 7
        '
        'colTEKFISCARUNVAN
        '
        Me.colTEKFISCARUNVAN.Caption = "Müşteri Ünvanı"
        Me.colTEKFISCARUNVAN.FieldName = "TEKFISCARUNVAN"
        Me.colTEKFISCARUNVAN.Name = "colTEKFISCARUNVAN"
        Me.colTEKFISCARUNVAN.Visible = True
        Me.colTEKFISCARUNVAN.VisibleIndex = 8
        Me.colTEKFISCARUNVAN.Width = 103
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
        Me.colTEKFISKDVMATRAHI.VisibleIndex = 27
        Me.colTEKFISKDVMATRAHI.Width = 67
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
        Me.colTEKFISKDVTUTARI.VisibleIndex = 28
        Me.colTEKFISKDVTUTARI.Width = 62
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
        Me.colTEKFISGENTOP.VisibleIndex = 30
        Me.colTEKFISGENTOP.Width = 77
        '
        'colTEKFISTESLIMATSEKLI
        '
        Me.colTEKFISTESLIMATSEKLI.Caption = "Teslimat Şekli"
        Me.colTEKFISTESLIMATSEKLI.ColumnEdit = Me.secTeslimat
        Me.colTEKFISTESLIMATSEKLI.FieldName = "TEKFISTESLIMATSEKLI"
        Me.colTEKFISTESLIMATSEKLI.Name = "colTEKFISTESLIMATSEKLI"
        Me.colTEKFISTESLIMATSEKLI.Visible = True
        Me.colTEKFISTESLIMATSEKLI.VisibleIndex = 16
        Me.colTEKFISTESLIMATSEKLI.Width = 76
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
        Me.colTEKFISTESLIMATSURE.VisibleIndex = 17
        Me.colTEKFISTESLIMATSURE.Width = 74
        '
        'colTEKFISGECERLILIKSURE
        '
        Me.colTEKFISGECERLILIKSURE.Caption = "Geçerlilik Süre"
        Me.colTEKFISGECERLILIKSURE.FieldName = "TEKFISGECERLILIKSURE"
        Me.colTEKFISGECERLILIKSURE.Name = "colTEKFISGECERLILIKSURE"
        Me.colTEKFISGECERLILIKSURE.Visible = True
        Me.colTEKFISGECERLILIKSURE.VisibleIndex = 18
        Me.colTEKFISGECERLILIKSURE.Width = 79
        '
        'colTEKFISCARTIP
        '
        Me.colTEKFISCARTIP.Caption = "Müşteri Tipi"
        Me.colTEKFISCARTIP.FieldName = "TEKFISCARTIP"
        Me.colTEKFISCARTIP.Name = "colTEKFISCARTIP"
        Me.colTEKFISCARTIP.Visible = True
        Me.colTEKFISCARTIP.VisibleIndex = 6
        Me.colTEKFISCARTIP.Width = 67
        '
        'colTEKFISOZKOD1
        '
        Me.colTEKFISOZKOD1.Caption = "Özel Kod 1"
        Me.colTEKFISOZKOD1.FieldName = "TEKFISOZKOD1"
        Me.colTEKFISOZKOD1.Name = "colTEKFISOZKOD1"
        Me.colTEKFISOZKOD1.Visible = True
        Me.colTEKFISOZKOD1.VisibleIndex = 32
        Me.colTEKFISOZKOD1.Width = 64
        '
        'colTEKFISOZKOD2
        '
        Me.colTEKFISOZKOD2.Caption = "Özel Kod 2"
        Me.colTEKFISOZKOD2.FieldName = "TEKFISOZKOD2"
        Me.colTEKFISOZKOD2.Name = "colTEKFISOZKOD2"
        Me.colTEKFISOZKOD2.Visible = True
        Me.colTEKFISOZKOD2.VisibleIndex = 33
        Me.colTEKFISOZKOD2.Width = 64
        '
        'colTEKFISOZKOD3
        '
        Me.colTEKFISOZKOD3.Caption = "Özel Kod 3"
        Me.colTEKFISOZKOD3.FieldName = "TEKFISOZKOD3"
        Me.colTEKFISOZKOD3.Name = "colTEKFISOZKOD3"
        Me.colTEKFISOZKOD3.Visible = True
        Me.colTEKFISOZKOD3.VisibleIndex = 34
        Me.colTEKFISOZKOD3.Width = 64
        '
        'colTEKFISDOVKUR
        '
        Me.colTEKFISDOVKUR.Caption = "Döviz Kuru"
        Me.colTEKFISDOVKUR.DisplayFormat.FormatString = "n5"
        Me.colTEKFISDOVKUR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKFISDOVKUR.FieldName = "TEKFISDOVKUR"
        Me.colTEKFISDOVKUR.Name = "colTEKFISDOVKUR"
        Me.colTEKFISDOVKUR.Visible = True
        Me.colTEKFISDOVKUR.VisibleIndex = 23
        Me.colTEKFISDOVKUR.Width = 64
        '
        'colTEKFISDOVKOD
        '
        Me.colTEKFISDOVKOD.Caption = "Döviz Kodu"
        Me.colTEKFISDOVKOD.FieldName = "TEKFISDOVKOD"
        Me.colTEKFISDOVKOD.Name = "colTEKFISDOVKOD"
        Me.colTEKFISDOVKOD.Visible = True
        Me.colTEKFISDOVKOD.VisibleIndex = 21
        Me.colTEKFISDOVKOD.Width = 66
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
        Me.colTEKFISINDTOP.VisibleIndex = 29
        Me.colTEKFISINDTOP.Width = 84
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
        Me.colTEKFISMALTOP.VisibleIndex = 26
        Me.colTEKFISMALTOP.Width = 117
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Durum"
        Me.GridColumn44.FieldName = "SONDURUM"
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 1
        Me.GridColumn44.Width = 44
        '
        'colTEKFISVADETAR
        '
        Me.colTEKFISVADETAR.Caption = "Vade Tarihi"
        Me.colTEKFISVADETAR.FieldName = "TEKFISVADETAR"
        Me.colTEKFISVADETAR.Name = "colTEKFISVADETAR"
        Me.colTEKFISVADETAR.Visible = True
        Me.colTEKFISVADETAR.VisibleIndex = 19
        Me.colTEKFISVADETAR.Width = 66
        '
        'colTEKFISID
        '
        Me.colTEKFISID.Caption = "Kayıt No"
        Me.colTEKFISID.FieldName = "TEKFISID"
        Me.colTEKFISID.Name = "colTEKFISID"
        Me.colTEKFISID.Visible = True
        Me.colTEKFISID.VisibleIndex = 35
        Me.colTEKFISID.Width = 53
        '
        'colTEKFISDOVTUR
        '
        Me.colTEKFISDOVTUR.Caption = "Döviz Türü"
        Me.colTEKFISDOVTUR.FieldName = "TEKFISDOVTUR"
        Me.colTEKFISDOVTUR.Name = "colTEKFISDOVTUR"
        Me.colTEKFISDOVTUR.Visible = True
        Me.colTEKFISDOVTUR.VisibleIndex = 22
        Me.colTEKFISDOVTUR.Width = 64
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
        Me.colTEKFISGENDOVTOP.VisibleIndex = 31
        Me.colTEKFISGENDOVTOP.Width = 106
        '
        'colTEKFISYETKILI
        '
        Me.colTEKFISYETKILI.Caption = "Yetkili"
        Me.colTEKFISYETKILI.FieldName = "TEKFISYETKILI"
        Me.colTEKFISYETKILI.Name = "colTEKFISYETKILI"
        Me.colTEKFISYETKILI.Visible = True
        Me.colTEKFISYETKILI.VisibleIndex = 9
        Me.colTEKFISYETKILI.Width = 40
        '
        'colTEKFISVERDAIRE
        '
        Me.colTEKFISVERDAIRE.Caption = "Vergi Dairesi"
        Me.colTEKFISVERDAIRE.FieldName = "TEKFISVERDAIRE"
        Me.colTEKFISVERDAIRE.Name = "colTEKFISVERDAIRE"
        Me.colTEKFISVERDAIRE.Visible = True
        Me.colTEKFISVERDAIRE.VisibleIndex = 10
        Me.colTEKFISVERDAIRE.Width = 72
        '
        'colTEKFISVERHESNO
        '
        Me.colTEKFISVERHESNO.Caption = "Vergi No"
        Me.colTEKFISVERHESNO.FieldName = "TEKFISVERHESNO"
        Me.colTEKFISVERHESNO.Name = "colTEKFISVERHESNO"
        Me.colTEKFISVERHESNO.Visible = True
        Me.colTEKFISVERHESNO.VisibleIndex = 11
        Me.colTEKFISVERHESNO.Width = 53
        '
        'colTEKFISSATKOD
        '
        Me.colTEKFISSATKOD.Caption = "Plasiyer"
        Me.colTEKFISSATKOD.ColumnEdit = Me.secPlasiyer
        Me.colTEKFISSATKOD.FieldName = "TEKFISSATKOD"
        Me.colTEKFISSATKOD.Name = "colTEKFISSATKOD"
        Me.colTEKFISSATKOD.Visible = True
        Me.colTEKFISSATKOD.VisibleIndex = 20
        Me.colTEKFISSATKOD.Width = 50
        '
        'secPlasiyer
        '
        Me.secPlasiyer.AutoHeight = False
        Me.secPlasiyer.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secPlasiyer.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSKOD", "Plasiyer Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSUNVAN", "Plasiyer Unvan")})
        Me.secPlasiyer.Name = "secPlasiyer"
        '
        'colTEKFISCARADR1
        '
        Me.colTEKFISCARADR1.Caption = "Adres 1"
        Me.colTEKFISCARADR1.FieldName = "TEKFISCARADR1"
        Me.colTEKFISCARADR1.Name = "colTEKFISCARADR1"
        '
        'colTEKFISCARADR2
        '
        Me.colTEKFISCARADR2.Caption = "Adres 2"
        Me.colTEKFISCARADR2.FieldName = "TEKFISCARADR2"
        Me.colTEKFISCARADR2.Name = "colTEKFISCARADR2"
        '
        'colTEKFISCARADR3
        '
        Me.colTEKFISCARADR3.Caption = "Adres 3"
        Me.colTEKFISCARADR3.FieldName = "TEKFISCARADR3"
        Me.colTEKFISCARADR3.Name = "colTEKFISCARADR3"
        '
        'colTEKFISCARTEL
        '
        Me.colTEKFISCARTEL.Caption = "Telefon"
        Me.colTEKFISCARTEL.FieldName = "TEKFISCARTEL"
        Me.colTEKFISCARTEL.Name = "colTEKFISCARTEL"
        '
        'colTEKFISCARULKE
        '
        Me.colTEKFISCARULKE.Caption = "Ülke"
        Me.colTEKFISCARULKE.FieldName = "TEKFISCARULKE"
        Me.colTEKFISCARULKE.Name = "colTEKFISCARULKE"
        '
        'colTEKFISCARIL
        '
        Me.colTEKFISCARIL.Caption = "İl"
        Me.colTEKFISCARIL.FieldName = "TEKFISCARIL"
        Me.colTEKFISCARIL.Name = "colTEKFISCARIL"
        '
        'colTEKFISCARILCE
        '
        Me.colTEKFISCARILCE.Caption = "İlçe"
        Me.colTEKFISCARILCE.FieldName = "TEKFISCARILCE"
        Me.colTEKFISCARILCE.Name = "colTEKFISCARILCE"
        '
        'colTEKFISNAKLIYE
        '
        Me.colTEKFISNAKLIYE.Caption = "Nakliye"
        Me.colTEKFISNAKLIYE.FieldName = "TEKFISNAKLIYE"
        Me.colTEKFISNAKLIYE.Name = "colTEKFISNAKLIYE"
        Me.colTEKFISNAKLIYE.Visible = True
        Me.colTEKFISNAKLIYE.VisibleIndex = 15
        Me.colTEKFISNAKLIYE.Width = 47
        '
        'colTEKFISPOSTAKODU
        '
        Me.colTEKFISPOSTAKODU.Caption = "Posta Kodu"
        Me.colTEKFISPOSTAKODU.FieldName = "TEKFISPOSTAKODU"
        Me.colTEKFISPOSTAKODU.Name = "colTEKFISPOSTAKODU"
        Me.colTEKFISPOSTAKODU.Visible = True
        Me.colTEKFISPOSTAKODU.VisibleIndex = 12
        Me.colTEKFISPOSTAKODU.Width = 67
        '
        'colTEKFISKAYNAK
        '
        Me.colTEKFISKAYNAK.Caption = "Kaynak"
        Me.colTEKFISKAYNAK.ColumnEdit = Me.secKaynak
        Me.colTEKFISKAYNAK.FieldName = "TEKFISKAYNAK"
        Me.colTEKFISKAYNAK.Name = "colTEKFISKAYNAK"
        Me.colTEKFISKAYNAK.Visible = True
        Me.colTEKFISKAYNAK.VisibleIndex = 5
        Me.colTEKFISKAYNAK.Width = 48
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
        Me.GridColumn3.VisibleIndex = 13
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
        Me.GridColumn4.VisibleIndex = 36
        Me.GridColumn4.Width = 50
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Name = "secKullanici"
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Güncelleyen"
        Me.GridColumn5.ColumnEdit = Me.secKullanici
        Me.GridColumn5.FieldName = "GUNCELLEYEN"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 37
        Me.GridColumn5.Width = 71
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Ekleme Tarihi"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "EKLEMETARIHI"
        Me.GridColumn6.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 38
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Güncelleme Tarihi"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "GUNCELLEMETARIHI"
        Me.GridColumn7.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 39
        Me.GridColumn7.Width = 96
        '
        'colKAPDOVKOD
        '
        Me.colKAPDOVKOD.Caption = "Kapora Döviz Kodu"
        Me.colKAPDOVKOD.FieldName = "KAPDOVKOD"
        Me.colKAPDOVKOD.Name = "colKAPDOVKOD"
        Me.colKAPDOVKOD.Visible = True
        Me.colKAPDOVKOD.VisibleIndex = 25
        Me.colKAPDOVKOD.Width = 103
        '
        'colKAPTUTAR
        '
        Me.colKAPTUTAR.Caption = "Kapora Tutar"
        Me.colKAPTUTAR.DisplayFormat.FormatString = "n2"
        Me.colKAPTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKAPTUTAR.FieldName = "KAPDOVTUTAR"
        Me.colKAPTUTAR.Name = "colKAPTUTAR"
        Me.colKAPTUTAR.Visible = True
        Me.colKAPTUTAR.VisibleIndex = 24
        Me.colKAPTUTAR.Width = 91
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
        Me.GroupControl2.Size = New System.Drawing.Size(1558, 333)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Teklif Kalem Listesi"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(2, 22)
        Me.GridControl2.MainView = Me.HarTeklifGridView1
        Me.GridControl2.MenuManager = Me.BarManager1
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(1554, 309)
        Me.GridControl2.TabIndex = 1
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.HarTeklifGridView1})
        '
        'HarTeklifGridView1
        '
        Me.HarTeklifGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTEKHARSTKKOD, Me.colTEKHARSTKCINS, Me.colTEKHARMIKTAR, Me.colTEKHARMIKTAR2, Me.colTEKHARMIKTAR3, Me.colTEKHARTUTAR, Me.colTEKHARSTKBRM, Me.colTEKHARKDVYUZ, Me.colTEKHARFIYAT, Me.colTEKHARKDVTUTAR, Me.colTEKHARDOVKOD, Me.colTEKHARDOVKUR, Me.colTEKHARDOVFIYAT, Me.colTEKHARDOVTUTAR, Me.colTEKHARISKYUZ1, Me.colTEKHARISKYUZ2, Me.colTEKHARISKYUZ3, Me.colTEKHARINDTOP, Me.colTEKHARACIKLAMA, Me.colTEKHARACIKLAMA2, Me.colTEKHARACIKLAMA3, Me.colTEKHARTERMINTAR, Me.colTEKHAREN, Me.colTEKHARBOY, Me.colTEKHARAGIRLIK, Me.colTEKHARYUKSEKLIK, Me.colTEKHARHACIM, Me.colTEKHARFIYTIP, Me.colTEKHARDEPOKOD, Me.colTEKHARDOVNETFIYAT, Me.GridColumn8, Me.GridColumn9, Me.colTEKHAROZKOD, Me.colTEKHARKODTIP})
        Me.HarTeklifGridView1.GridControl = Me.GridControl2
        Me.HarTeklifGridView1.IndicatorWidth = 45
        Me.HarTeklifGridView1.Name = "HarTeklifGridView1"
        '
        'colTEKHARSTKKOD
        '
        Me.colTEKHARSTKKOD.Caption = "Stok Kodu"
        Me.colTEKHARSTKKOD.FieldName = "TEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Name = "colTEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Visible = True
        Me.colTEKHARSTKKOD.VisibleIndex = 1
        '
        'colTEKHARSTKCINS
        '
        Me.colTEKHARSTKCINS.Caption = "Stok Cinsi"
        Me.colTEKHARSTKCINS.FieldName = "TEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Name = "colTEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Visible = True
        Me.colTEKHARSTKCINS.VisibleIndex = 2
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
        Me.colTEKHARMIKTAR.VisibleIndex = 4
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
        Me.colTEKHARMIKTAR2.VisibleIndex = 5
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
        Me.colTEKHARMIKTAR3.VisibleIndex = 6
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
        Me.colTEKHARTUTAR.VisibleIndex = 11
        '
        'colTEKHARSTKBRM
        '
        Me.colTEKHARSTKBRM.Caption = "Birim"
        Me.colTEKHARSTKBRM.FieldName = "TEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Name = "colTEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Visible = True
        Me.colTEKHARSTKBRM.VisibleIndex = 3
        '
        'colTEKHARKDVYUZ
        '
        Me.colTEKHARKDVYUZ.Caption = "Kdv (%)"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatString = "n0"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVYUZ.FieldName = "TEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Name = "colTEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Visible = True
        Me.colTEKHARKDVYUZ.VisibleIndex = 10
        '
        'colTEKHARFIYAT
        '
        Me.colTEKHARFIYAT.Caption = "Fiyat"
        Me.colTEKHARFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARFIYAT.FieldName = "TEKHARFIYAT"
        Me.colTEKHARFIYAT.Name = "colTEKHARFIYAT"
        Me.colTEKHARFIYAT.Visible = True
        Me.colTEKHARFIYAT.VisibleIndex = 9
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
        Me.colTEKHARKDVTUTAR.VisibleIndex = 12
        '
        'colTEKHARDOVKOD
        '
        Me.colTEKHARDOVKOD.Caption = "Döviz Kodu"
        Me.colTEKHARDOVKOD.FieldName = "TEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Name = "colTEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Visible = True
        Me.colTEKHARDOVKOD.VisibleIndex = 13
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
        Me.colTEKHARDOVKUR.VisibleIndex = 14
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
        Me.colTEKHARDOVFIYAT.VisibleIndex = 15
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
        Me.colTEKHARDOVTUTAR.VisibleIndex = 17
        '
        'colTEKHARISKYUZ1
        '
        Me.colTEKHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ1.FieldName = "TEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Name = "colTEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Visible = True
        Me.colTEKHARISKYUZ1.VisibleIndex = 18
        '
        'colTEKHARISKYUZ2
        '
        Me.colTEKHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ2.FieldName = "TEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Name = "colTEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Visible = True
        Me.colTEKHARISKYUZ2.VisibleIndex = 19
        '
        'colTEKHARISKYUZ3
        '
        Me.colTEKHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ3.FieldName = "TEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Name = "colTEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Visible = True
        Me.colTEKHARISKYUZ3.VisibleIndex = 20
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
        Me.colTEKHARINDTOP.VisibleIndex = 21
        Me.colTEKHARINDTOP.Width = 116
        '
        'colTEKHARACIKLAMA
        '
        Me.colTEKHARACIKLAMA.Caption = "Açıklama"
        Me.colTEKHARACIKLAMA.FieldName = "TEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Name = "colTEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Visible = True
        Me.colTEKHARACIKLAMA.VisibleIndex = 24
        '
        'colTEKHARACIKLAMA2
        '
        Me.colTEKHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colTEKHARACIKLAMA2.FieldName = "TEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Name = "colTEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Visible = True
        Me.colTEKHARACIKLAMA2.VisibleIndex = 25
        '
        'colTEKHARACIKLAMA3
        '
        Me.colTEKHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colTEKHARACIKLAMA3.FieldName = "TEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Name = "colTEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Visible = True
        Me.colTEKHARACIKLAMA3.VisibleIndex = 26
        '
        'colTEKHARTERMINTAR
        '
        Me.colTEKHARTERMINTAR.Caption = "Termin Tarihi"
        Me.colTEKHARTERMINTAR.FieldName = "TEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Name = "colTEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Visible = True
        Me.colTEKHARTERMINTAR.VisibleIndex = 22
        '
        'colTEKHAREN
        '
        Me.colTEKHAREN.Caption = "En"
        Me.colTEKHAREN.DisplayFormat.FormatString = "N2"
        Me.colTEKHAREN.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHAREN.FieldName = "TEKHAREN"
        Me.colTEKHAREN.Name = "colTEKHAREN"
        Me.colTEKHAREN.Visible = True
        Me.colTEKHAREN.VisibleIndex = 27
        '
        'colTEKHARBOY
        '
        Me.colTEKHARBOY.Caption = "Boy"
        Me.colTEKHARBOY.DisplayFormat.FormatString = "N2"
        Me.colTEKHARBOY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARBOY.FieldName = "TEKHARBOY"
        Me.colTEKHARBOY.Name = "colTEKHARBOY"
        Me.colTEKHARBOY.Visible = True
        Me.colTEKHARBOY.VisibleIndex = 28
        '
        'colTEKHARAGIRLIK
        '
        Me.colTEKHARAGIRLIK.Caption = "Ağırlık"
        Me.colTEKHARAGIRLIK.DisplayFormat.FormatString = "N2"
        Me.colTEKHARAGIRLIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARAGIRLIK.FieldName = "TEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Name = "colTEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Visible = True
        Me.colTEKHARAGIRLIK.VisibleIndex = 29
        '
        'colTEKHARYUKSEKLIK
        '
        Me.colTEKHARYUKSEKLIK.Caption = "Yükseklik"
        Me.colTEKHARYUKSEKLIK.DisplayFormat.FormatString = "n2"
        Me.colTEKHARYUKSEKLIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARYUKSEKLIK.FieldName = "TEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Name = "colTEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Visible = True
        Me.colTEKHARYUKSEKLIK.VisibleIndex = 30
        '
        'colTEKHARHACIM
        '
        Me.colTEKHARHACIM.Caption = "Hacim"
        Me.colTEKHARHACIM.DisplayFormat.FormatString = "N2"
        Me.colTEKHARHACIM.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARHACIM.FieldName = "TEKHARHACIM"
        Me.colTEKHARHACIM.Name = "colTEKHARHACIM"
        Me.colTEKHARHACIM.Visible = True
        Me.colTEKHARHACIM.VisibleIndex = 31
        '
        'colTEKHARFIYTIP
        '
        Me.colTEKHARFIYTIP.Caption = "Fiyat Tipi"
        Me.colTEKHARFIYTIP.FieldName = "TEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Name = "colTEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Visible = True
        Me.colTEKHARFIYTIP.VisibleIndex = 8
        '
        'colTEKHARDEPOKOD
        '
        Me.colTEKHARDEPOKOD.Caption = "Depo"
        Me.colTEKHARDEPOKOD.FieldName = "TEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Name = "colTEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Visible = True
        Me.colTEKHARDEPOKOD.VisibleIndex = 7
        Me.colTEKHARDEPOKOD.Width = 102
        '
        'colTEKHARDOVNETFIYAT
        '
        Me.colTEKHARDOVNETFIYAT.Caption = "Döviz Net Fiyat"
        Me.colTEKHARDOVNETFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARDOVNETFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVNETFIYAT.FieldName = "TEKHARDOVNETFIYAT"
        Me.colTEKHARDOVNETFIYAT.GroupFormat.FormatString = "n2"
        Me.colTEKHARDOVNETFIYAT.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVNETFIYAT.Name = "colTEKHARDOVNETFIYAT"
        Me.colTEKHARDOVNETFIYAT.Visible = True
        Me.colTEKHARDOVNETFIYAT.VisibleIndex = 16
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Ambalaj"
        Me.GridColumn8.FieldName = "TEKHARAMBALAJ"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 32
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Ambalaj Adedi"
        Me.GridColumn9.DisplayFormat.FormatString = "n2"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "TEKHARAMBALAJMIK"
        Me.GridColumn9.GroupFormat.FormatString = "n2"
        Me.GridColumn9.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 33
        '
        'colTEKHAROZKOD
        '
        Me.colTEKHAROZKOD.Caption = "Özel Kod"
        Me.colTEKHAROZKOD.FieldName = "TEKHAROZKOD"
        Me.colTEKHAROZKOD.Name = "colTEKHAROZKOD"
        Me.colTEKHAROZKOD.Visible = True
        Me.colTEKHAROZKOD.VisibleIndex = 23
        '
        'colTEKHARKODTIP
        '
        Me.colTEKHARKODTIP.Caption = "Kod Tipi"
        Me.colTEKHARKODTIP.FieldName = "TEKHARKODTIP"
        Me.colTEKHARKODTIP.Name = "colTEKHARKODTIP"
        Me.colTEKHARKODTIP.Visible = True
        Me.colTEKHARKODTIP.VisibleIndex = 0
        '
        'FrmListTeklif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1558, 676)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources.Resources.tekliflist24
        Me.Name = "FrmListTeklif"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teklif Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkAciklamaGoster, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.ListTeklifGridView1, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.HarTeklifGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
