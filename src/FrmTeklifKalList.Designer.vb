<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmTeklifKalList
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklifKalList))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnDuzenle = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYenile = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.HarKalTeklifGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTEKHARKODTIP = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.colId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISEVRAKNO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISEVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKHARDOVNETFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTEKFISOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secPlasiyer = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTEKHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEKLEYEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colGUNCELLEYEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEKLEMETARIHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGUNCELLEMETARIHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKAPDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKAPDOVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HarKalTeklifGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnYenile, Me.btnKapat, Me.btnDisaVer, Me.btnDuzenle})
        Me.BarManager1.MaxItemId = 7
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDuzenle, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYenile, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'btnDuzenle
        '
        Me.btnDuzenle.Caption = "Düzenle"
        Me.btnDuzenle.Id = 3
        Me.btnDuzenle.ImageOptions.Image = CType(resources.GetObject("btnDuzenle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDuzenle.ImageOptions.LargeImage = CType(resources.GetObject("btnDuzenle.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDuzenle.Name = "btnDuzenle"
        '
        'btnYenile
        '
        Me.btnYenile.Caption = "Yenile"
        Me.btnYenile.Id = 0
        Me.btnYenile.ImageOptions.Image = My.Resources.Resources.refreshallpivottable_16x161
        Me.btnYenile.ImageOptions.LargeImage = My.Resources.Resources.refreshallpivottable_32x32
        Me.btnYenile.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.btnYenile.Name = "btnYenile"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 2
        Me.btnDisaVer.ImageOptions.Image = CType(resources.GetObject("btnDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 1
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1308, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 545)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1308, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 512)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1308, 33)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 512)
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 33)
        Me.GridControl2.MainView = Me.HarKalTeklifGridView1
        Me.GridControl2.MenuManager = Me.BarManager1
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secKullanici, Me.secPlasiyer})
        Me.GridControl2.Size = New System.Drawing.Size(1308, 512)
        Me.GridControl2.TabIndex = 4
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.HarKalTeklifGridView1})
        '
        'HarKalTeklifGridView1
        '
        Me.HarKalTeklifGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTEKHARKODTIP, Me.colTEKHARSTKKOD, Me.colTEKHARSTKCINS, Me.colTEKHARMIKTAR, Me.colTEKHARMIKTAR2, Me.colTEKHARMIKTAR3, Me.colTEKHARTUTAR, Me.colTEKHARSTKBRM, Me.colTEKHARKDVYUZ, Me.colTEKHARFIYAT, Me.colTEKHARKDVTUTAR, Me.colTEKHARDOVKOD, Me.colTEKHARDOVKUR, Me.colTEKHARDOVFIYAT, Me.colTEKHARDOVTUTAR, Me.colTEKHARISKYUZ1, Me.colTEKHARISKYUZ2, Me.colTEKHARISKYUZ3, Me.colTEKHARINDTOP, Me.colTEKHARACIKLAMA, Me.colTEKHARACIKLAMA2, Me.colTEKHARACIKLAMA3, Me.colTEKHARTERMINTAR, Me.colTEKHAREN, Me.colTEKHARBOY, Me.colTEKHARAGIRLIK, Me.colTEKHARYUKSEKLIK, Me.colTEKHARHACIM, Me.colTEKHARFIYTIP, Me.colTEKHARDEPOKOD, Me.colId, Me.colTEKFISCARUNVAN, Me.colTEKFISCARKOD, Me.colTEKFISEVRAKNO2, Me.colTEKFISEVRAKNO, Me.colTEKHARDOVNETFIYAT, Me.colTEKFISOZKOD1, Me.colTEKFISOZKOD2, Me.colTEKFISOZKOD3, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.colTEKHAROZKOD, Me.colEKLEYEN, Me.colGUNCELLEYEN, Me.colEKLEMETARIHI, Me.colGUNCELLEMETARIHI, Me.colKAPDOVKOD, Me.colKAPDOVTUTAR})
        Me.HarKalTeklifGridView1.GridControl = Me.GridControl2
        Me.HarKalTeklifGridView1.IndicatorWidth = 50
        Me.HarKalTeklifGridView1.Name = "HarKalTeklifGridView1"
        '
        'colTEKHARKODTIP
        '
        Me.colTEKHARKODTIP.Caption = "Kod Tipi"
        Me.colTEKHARKODTIP.FieldName = "TEKHARKODTIP"
        Me.colTEKHARKODTIP.Name = "colTEKHARKODTIP"
        Me.colTEKHARKODTIP.Visible = True
        Me.colTEKHARKODTIP.VisibleIndex = 4
        '
        'colTEKHARSTKKOD
        '
        Me.colTEKHARSTKKOD.Caption = "Stok Kodu"
        Me.colTEKHARSTKKOD.FieldName = "TEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Name = "colTEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Visible = True
        Me.colTEKHARSTKKOD.VisibleIndex = 5
        '
        'colTEKHARSTKCINS
        '
        Me.colTEKHARSTKCINS.Caption = "Stok Cinsi"
        Me.colTEKHARSTKCINS.FieldName = "TEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Name = "colTEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Visible = True
        Me.colTEKHARSTKCINS.VisibleIndex = 6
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
        Me.colTEKHARMIKTAR.VisibleIndex = 8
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
        Me.colTEKHARMIKTAR2.VisibleIndex = 9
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
        Me.colTEKHARMIKTAR3.VisibleIndex = 10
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
        Me.colTEKHARTUTAR.VisibleIndex = 15
        '
        'colTEKHARSTKBRM
        '
        Me.colTEKHARSTKBRM.Caption = "Birim"
        Me.colTEKHARSTKBRM.FieldName = "TEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Name = "colTEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Visible = True
        Me.colTEKHARSTKBRM.VisibleIndex = 7
        '
        'colTEKHARKDVYUZ
        '
        Me.colTEKHARKDVYUZ.Caption = "Kdv (%)"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatString = "n0"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVYUZ.FieldName = "TEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Name = "colTEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Visible = True
        Me.colTEKHARKDVYUZ.VisibleIndex = 14
        '
        'colTEKHARFIYAT
        '
        Me.colTEKHARFIYAT.Caption = "Fiyat"
        Me.colTEKHARFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARFIYAT.FieldName = "TEKHARFIYAT"
        Me.colTEKHARFIYAT.Name = "colTEKHARFIYAT"
        Me.colTEKHARFIYAT.Visible = True
        Me.colTEKHARFIYAT.VisibleIndex = 13
        '
        'colTEKHARKDVTUTAR
        '
        Me.colTEKHARKDVTUTAR.Caption = "Kdv Tutarı"
        Me.colTEKHARKDVTUTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARKDVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVTUTAR.FieldName = "TEKHARKDVTUTAR"
        Me.colTEKHARKDVTUTAR.Name = "colTEKHARKDVTUTAR"
        Me.colTEKHARKDVTUTAR.Visible = True
        Me.colTEKHARKDVTUTAR.VisibleIndex = 16
        '
        'colTEKHARDOVKOD
        '
        Me.colTEKHARDOVKOD.Caption = "Döviz Kodu"
        Me.colTEKHARDOVKOD.FieldName = "TEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Name = "colTEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Visible = True
        Me.colTEKHARDOVKOD.VisibleIndex = 17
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
        Me.colTEKHARDOVKUR.VisibleIndex = 18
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
        Me.colTEKHARDOVFIYAT.VisibleIndex = 19
        '
        'colTEKHARDOVTUTAR
        '
        Me.colTEKHARDOVTUTAR.Caption = "Döviz Tutar"
        Me.colTEKHARDOVTUTAR.DisplayFormat.FormatString = "N2"
        Me.colTEKHARDOVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVTUTAR.FieldName = "TEKHARDOVTUTAR"
        Me.colTEKHARDOVTUTAR.Name = "colTEKHARDOVTUTAR"
        Me.colTEKHARDOVTUTAR.Visible = True
        Me.colTEKHARDOVTUTAR.VisibleIndex = 20
        '
        'colTEKHARISKYUZ1
        '
        Me.colTEKHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ1.FieldName = "TEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Name = "colTEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Visible = True
        Me.colTEKHARISKYUZ1.VisibleIndex = 23
        '
        'colTEKHARISKYUZ2
        '
        Me.colTEKHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ2.FieldName = "TEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Name = "colTEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Visible = True
        Me.colTEKHARISKYUZ2.VisibleIndex = 24
        '
        'colTEKHARISKYUZ3
        '
        Me.colTEKHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatString = "N2"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ3.FieldName = "TEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Name = "colTEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Visible = True
        Me.colTEKHARISKYUZ3.VisibleIndex = 25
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
        Me.colTEKHARINDTOP.VisibleIndex = 26
        Me.colTEKHARINDTOP.Width = 116
        '
        'colTEKHARACIKLAMA
        '
        Me.colTEKHARACIKLAMA.Caption = "Açıklama"
        Me.colTEKHARACIKLAMA.FieldName = "TEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Name = "colTEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Visible = True
        Me.colTEKHARACIKLAMA.VisibleIndex = 29
        '
        'colTEKHARACIKLAMA2
        '
        Me.colTEKHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colTEKHARACIKLAMA2.FieldName = "TEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Name = "colTEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Visible = True
        Me.colTEKHARACIKLAMA2.VisibleIndex = 30
        '
        'colTEKHARACIKLAMA3
        '
        Me.colTEKHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colTEKHARACIKLAMA3.FieldName = "TEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Name = "colTEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Visible = True
        Me.colTEKHARACIKLAMA3.VisibleIndex = 31
        '
        'colTEKHARTERMINTAR
        '
        Me.colTEKHARTERMINTAR.Caption = "Termin Tarihi"
        Me.colTEKHARTERMINTAR.FieldName = "TEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Name = "colTEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Visible = True
        Me.colTEKHARTERMINTAR.VisibleIndex = 27
        '
        'colTEKHAREN
        '
        Me.colTEKHAREN.Caption = "En"
        Me.colTEKHAREN.DisplayFormat.FormatString = "N2"
        Me.colTEKHAREN.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHAREN.FieldName = "TEKHAREN"
        Me.colTEKHAREN.Name = "colTEKHAREN"
        Me.colTEKHAREN.Visible = True
        Me.colTEKHAREN.VisibleIndex = 32
        '
        'colTEKHARBOY
        '
        Me.colTEKHARBOY.Caption = "Boy"
        Me.colTEKHARBOY.DisplayFormat.FormatString = "N2"
        Me.colTEKHARBOY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARBOY.FieldName = "TEKHARBOY"
        Me.colTEKHARBOY.Name = "colTEKHARBOY"
        Me.colTEKHARBOY.Visible = True
        Me.colTEKHARBOY.VisibleIndex = 33
        '
        'colTEKHARAGIRLIK
        '
        Me.colTEKHARAGIRLIK.Caption = "Ağırlık"
        Me.colTEKHARAGIRLIK.DisplayFormat.FormatString = "N2"
        Me.colTEKHARAGIRLIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARAGIRLIK.FieldName = "TEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Name = "colTEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Visible = True
        Me.colTEKHARAGIRLIK.VisibleIndex = 34
        '
        'colTEKHARYUKSEKLIK
        '
        Me.colTEKHARYUKSEKLIK.Caption = "Yükseklik"
        Me.colTEKHARYUKSEKLIK.DisplayFormat.FormatString = "n2"
        Me.colTEKHARYUKSEKLIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARYUKSEKLIK.FieldName = "TEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Name = "colTEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Visible = True
        Me.colTEKHARYUKSEKLIK.VisibleIndex = 35
        '
        'colTEKHARHACIM
        '
        Me.colTEKHARHACIM.Caption = "Hacim"
        Me.colTEKHARHACIM.DisplayFormat.FormatString = "N2"
        Me.colTEKHARHACIM.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARHACIM.FieldName = "TEKHARHACIM"
        Me.colTEKHARHACIM.Name = "colTEKHARHACIM"
        Me.colTEKHARHACIM.Visible = True
        Me.colTEKHARHACIM.VisibleIndex = 36
        '
        'colTEKHARFIYTIP
        '
        Me.colTEKHARFIYTIP.Caption = "Fiyat Tipi"
        Me.colTEKHARFIYTIP.FieldName = "TEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Name = "colTEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Visible = True
        Me.colTEKHARFIYTIP.VisibleIndex = 12
        '
        'colTEKHARDEPOKOD
        '
        Me.colTEKHARDEPOKOD.Caption = "Depo"
        Me.colTEKHARDEPOKOD.FieldName = "TEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Name = "colTEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Visible = True
        Me.colTEKHARDEPOKOD.VisibleIndex = 11
        Me.colTEKHARDEPOKOD.Width = 153
        '
        'colId
        '
        Me.colId.Caption = "Id"
        Me.colId.FieldName = "TEKHARTEKFISID"
        Me.colId.Name = "colId"
        Me.colId.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKFISCARUNVAN
        '
        Me.colTEKFISCARUNVAN.Caption = "Müşteri Ünvanı"
        Me.colTEKFISCARUNVAN.FieldName = "TEKFISCARUNVAN"
        Me.colTEKFISCARUNVAN.Name = "colTEKFISCARUNVAN"
        Me.colTEKFISCARUNVAN.Visible = True
        Me.colTEKFISCARUNVAN.VisibleIndex = 1
        Me.colTEKFISCARUNVAN.Width = 117
        '
        'colTEKFISCARKOD
        '
        Me.colTEKFISCARKOD.Caption = "Müşteri Kodu"
        Me.colTEKFISCARKOD.FieldName = "TEKFISCARKOD"
        Me.colTEKFISCARKOD.Name = "colTEKFISCARKOD"
        Me.colTEKFISCARKOD.Visible = True
        Me.colTEKFISCARKOD.VisibleIndex = 0
        '
        'colTEKFISEVRAKNO2
        '
        Me.colTEKFISEVRAKNO2.Caption = "Bilgi İşlem No"
        Me.colTEKFISEVRAKNO2.FieldName = "TEKFISEVRAKNO2"
        Me.colTEKFISEVRAKNO2.Name = "colTEKFISEVRAKNO2"
        Me.colTEKFISEVRAKNO2.Visible = True
        Me.colTEKFISEVRAKNO2.VisibleIndex = 3
        Me.colTEKFISEVRAKNO2.Width = 109
        '
        'colTEKFISEVRAKNO
        '
        Me.colTEKFISEVRAKNO.Caption = "Evrak No"
        Me.colTEKFISEVRAKNO.FieldName = "TEKFISEVRAKNO"
        Me.colTEKFISEVRAKNO.Name = "colTEKFISEVRAKNO"
        Me.colTEKFISEVRAKNO.Visible = True
        Me.colTEKFISEVRAKNO.VisibleIndex = 2
        '
        'colTEKHARDOVNETFIYAT
        '
        Me.colTEKHARDOVNETFIYAT.Caption = "Döviz Net Fiyat"
        Me.colTEKHARDOVNETFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARDOVNETFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVNETFIYAT.FieldName = "TEKHARDOVNETFIYAT"
        Me.colTEKHARDOVNETFIYAT.Name = "colTEKHARDOVNETFIYAT"
        Me.colTEKHARDOVNETFIYAT.Visible = True
        Me.colTEKHARDOVNETFIYAT.VisibleIndex = 37
        Me.colTEKHARDOVNETFIYAT.Width = 86
        '
        'colTEKFISOZKOD1
        '
        Me.colTEKFISOZKOD1.Caption = "Özel Kod 1"
        Me.colTEKFISOZKOD1.FieldName = "TEKFISOZKOD1"
        Me.colTEKFISOZKOD1.Name = "colTEKFISOZKOD1"
        Me.colTEKFISOZKOD1.Visible = True
        Me.colTEKFISOZKOD1.VisibleIndex = 38
        '
        'colTEKFISOZKOD2
        '
        Me.colTEKFISOZKOD2.Caption = "Özel Kod 2"
        Me.colTEKFISOZKOD2.FieldName = "TEKFISOZKOD2"
        Me.colTEKFISOZKOD2.Name = "colTEKFISOZKOD2"
        Me.colTEKFISOZKOD2.Visible = True
        Me.colTEKFISOZKOD2.VisibleIndex = 39
        '
        'colTEKFISOZKOD3
        '
        Me.colTEKFISOZKOD3.Caption = "Özel Kod 3"
        Me.colTEKFISOZKOD3.FieldName = "TEKFISOZKOD3"
        Me.colTEKFISOZKOD3.Name = "colTEKFISOZKOD3"
        Me.colTEKFISOZKOD3.Visible = True
        Me.colTEKFISOZKOD3.VisibleIndex = 40
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ambalaj"
        Me.GridColumn1.FieldName = "TEKHARAMBALAJ"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 41
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ambalaj Miktarı"
        Me.GridColumn2.DisplayFormat.FormatString = "n2"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "TEKHARAMBALAJMIK"
        Me.GridColumn2.GroupFormat.FormatString = "n2"
        Me.GridColumn2.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 42
        Me.GridColumn2.Width = 85
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Plasiyer"
        Me.GridColumn3.ColumnEdit = Me.secPlasiyer
        Me.GridColumn3.FieldName = "TEKFISSATKOD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 43
        '
        'secPlasiyer
        '
        Me.secPlasiyer.AutoHeight = False
        Me.secPlasiyer.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secPlasiyer.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSKOD", "Plasiyer Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSUNVAN", "Plasiyer Unvanı")})
        Me.secPlasiyer.Name = "secPlasiyer"
        '
        'colTEKHAROZKOD
        '
        Me.colTEKHAROZKOD.Caption = "Özel Kod"
        Me.colTEKHAROZKOD.FieldName = "TEKHAROZKOD"
        Me.colTEKHAROZKOD.Name = "colTEKHAROZKOD"
        Me.colTEKHAROZKOD.Visible = True
        Me.colTEKHAROZKOD.VisibleIndex = 28
        '
        'colEKLEYEN
        '
        Me.colEKLEYEN.Caption = "Ekleyen"
        Me.colEKLEYEN.ColumnEdit = Me.secKullanici
        Me.colEKLEYEN.FieldName = "EKLEYEN"
        Me.colEKLEYEN.Name = "colEKLEYEN"
        Me.colEKLEYEN.Visible = True
        Me.colEKLEYEN.VisibleIndex = 44
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Name = "secKullanici"
        '
        'colGUNCELLEYEN
        '
        Me.colGUNCELLEYEN.Caption = "Güncelleyen"
        Me.colGUNCELLEYEN.ColumnEdit = Me.secKullanici
        Me.colGUNCELLEYEN.FieldName = "GUNCELLEYEN"
        Me.colGUNCELLEYEN.Name = "colGUNCELLEYEN"
        Me.colGUNCELLEYEN.Visible = True
        Me.colGUNCELLEYEN.VisibleIndex = 45
        '
        'colEKLEMETARIHI
        '
        Me.colEKLEMETARIHI.Caption = "Ekleme Tarihi"
        Me.colEKLEMETARIHI.FieldName = "EKLEMETARIHI"
        Me.colEKLEMETARIHI.Name = "colEKLEMETARIHI"
        Me.colEKLEMETARIHI.Visible = True
        Me.colEKLEMETARIHI.VisibleIndex = 46
        '
        'colGUNCELLEMETARIHI
        '
        Me.colGUNCELLEMETARIHI.Caption = "Güncelleme Tarihi"
        Me.colGUNCELLEMETARIHI.FieldName = "GUNCELLEMETARIHI"
        Me.colGUNCELLEMETARIHI.Name = "colGUNCELLEMETARIHI"
        Me.colGUNCELLEMETARIHI.Visible = True
        Me.colGUNCELLEMETARIHI.VisibleIndex = 47
        Me.colGUNCELLEMETARIHI.Width = 96
        '
        'colKAPDOVKOD
        '
        Me.colKAPDOVKOD.Caption = "Kapora Döviz Kodu"
        Me.colKAPDOVKOD.FieldName = "KAPDOVKOD"
        Me.colKAPDOVKOD.Name = "colKAPDOVKOD"
        Me.colKAPDOVKOD.Visible = True
        Me.colKAPDOVKOD.VisibleIndex = 22
        Me.colKAPDOVKOD.Width = 103
        '
        'colKAPDOVTUTAR
        '
        Me.colKAPDOVTUTAR.Caption = "Kapora Tutar"
        Me.colKAPDOVTUTAR.DisplayFormat.FormatString = "n2"
        Me.colKAPDOVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKAPDOVTUTAR.FieldName = "KAPDOVTUTAR"
        Me.colKAPDOVTUTAR.Name = "colKAPDOVTUTAR"
        Me.colKAPDOVTUTAR.Visible = True
        Me.colKAPDOVTUTAR.VisibleIndex = 21
        Me.colKAPDOVTUTAR.Width = 76
        '
        'FrmTeklifKalList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1308, 545)
        Me.Controls.Add(Me.GridControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources.Resources.chartsshowlegend_16x161
        Me.Name = "FrmTeklifKalList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teklif Kalem Listesi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HarKalTeklifGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents btnDuzenle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYenile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents Bar1 As DevExpress.XtraBars.Bar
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
    Friend WithEvents colTEKHARDEPOKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISCARUNVAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISCARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISEVRAKNO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISEVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents HarKalTeklifGridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTEKHARDOVNETFIYAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISOZKOD1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISOZKOD2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKFISOZKOD3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secKullanici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secPlasiyer As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colTEKHAROZKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEKLEYEN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGUNCELLEYEN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEKLEMETARIHI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGUNCELLEMETARIHI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKAPDOVKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKAPDOVTUTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKHARKODTIP As DevExpress.XtraGrid.Columns.GridColumn
End Class
