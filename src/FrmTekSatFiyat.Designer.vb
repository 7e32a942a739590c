<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTekSatFiyat
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTekSatFiyat))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.BandedGridViewSatinAlma = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridStkKod = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.secstkkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.secBrm = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridColumn17 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridDovKod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.secCarTip = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.secCari = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.secstkcins = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.seckalite = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.secbirim1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.secbirim2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.sectarih = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.seccarpan = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.securetici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.secFiyTip = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.secHarOzkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.secDovKod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.secFiyatTip = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.secBarkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.secOzdesKod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.secBenzerKod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.txtOzkod2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblOzkod1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtOzkod3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzkod1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblOzkod2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblOzkod3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtrefno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txteurusd = New DevExpress.XtraEditors.TextEdit()
        Me.txtusdtl = New DevExpress.XtraEditors.TextEdit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BandedGridViewSatinAlma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secstkkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secBrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDovKod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secCarTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secCari, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secstkcins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seckalite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secbirim1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secbirim2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sectarih, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sectarih.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seccarpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.securetici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secFiyTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secHarOzkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secDovKod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secFiyatTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secBarkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secOzdesKod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secBenzerKod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtOzkod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzkod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzkod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txteurusd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtusdtl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKaydet, Me.btnDisaVer, Me.btnKapat, Me.BarButtonItem1})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 5
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKaydet, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 0
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Araştırma Tamamlandı"
        Me.BarButtonItem1.Id = 4
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 1
        Me.btnDisaVer.ImageOptions.Image = CType(resources.GetObject("btnDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 3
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
        Me.barDockControlTop.Size = New System.Drawing.Size(1359, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 700)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1359, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 676)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1359, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 676)
        '
        'GridControl1
        '
        Me.GridControl1.AllowDrop = True
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.AllowDrop = True
        Me.GridControl1.Location = New System.Drawing.Point(0, 114)
        Me.GridControl1.MainView = Me.BandedGridViewSatinAlma
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secstkkod, Me.secstkcins, Me.seckalite, Me.secbirim1, Me.secbirim2, Me.sectarih, Me.RepositoryItemButtonEdit1, Me.seccarpan, Me.RepositoryItemButtonEdit3, Me.securetici, Me.secBrm, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.secFiyTip, Me.secHarOzkod, Me.secDovKod, Me.RepositoryItemDateEdit1, Me.GridDovKod, Me.secFiyatTip, Me.secBarkod, Me.secOzdesKod, Me.secBenzerKod, Me.secCari, Me.secCarTip})
        Me.GridControl1.Size = New System.Drawing.Size(1359, 586)
        Me.GridControl1.TabIndex = 4
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BandedGridViewSatinAlma})
        '
        'BandedGridViewSatinAlma
        '
        Me.BandedGridViewSatinAlma.Appearance.BandPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BandedGridViewSatinAlma.Appearance.BandPanel.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.ControlText
        Me.BandedGridViewSatinAlma.Appearance.BandPanel.Options.UseFont = True
        Me.BandedGridViewSatinAlma.Appearance.BandPanel.Options.UseForeColor = True
        Me.BandedGridViewSatinAlma.Appearance.BandPanel.Options.UseTextOptions = True
        Me.BandedGridViewSatinAlma.Appearance.BandPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridViewSatinAlma.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BandedGridViewSatinAlma.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.MediumBlue
        Me.BandedGridViewSatinAlma.Appearance.HeaderPanel.Options.UseFont = True
        Me.BandedGridViewSatinAlma.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.BandedGridViewSatinAlma.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.BandedGridViewSatinAlma.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridViewSatinAlma.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BandedGridViewSatinAlma.Appearance.OddRow.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BandedGridViewSatinAlma.Appearance.OddRow.Options.UseBackColor = True
        Me.BandedGridViewSatinAlma.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.gridBand2, Me.gridBand3, Me.gridBand4})
        Me.BandedGridViewSatinAlma.ColumnPanelRowHeight = 30
        Me.BandedGridViewSatinAlma.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.GridStkKod, Me.GridColumn2, Me.GridColumn3, Me.GridColumn10, Me.GridColumn12, Me.GridColumn5, Me.GridColumn17, Me.BandedGridColumn12, Me.GridColumn1, Me.GridColumn4, Me.GridColumn6, Me.BandedGridColumn1, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn13, Me.BandedGridColumn14})
        Me.BandedGridViewSatinAlma.CustomizationFormBounds = New System.Drawing.Rectangle(1326, 436, 254, 328)
        Me.BandedGridViewSatinAlma.GridControl = Me.GridControl1
        Me.BandedGridViewSatinAlma.IndicatorWidth = 45
        Me.BandedGridViewSatinAlma.Name = "BandedGridViewSatinAlma"
        Me.BandedGridViewSatinAlma.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridViewSatinAlma.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridViewSatinAlma.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridViewSatinAlma.OptionsCustomization.AllowFilter = False
        Me.BandedGridViewSatinAlma.OptionsCustomization.AllowGroup = False
        Me.BandedGridViewSatinAlma.OptionsCustomization.AllowSort = False
        Me.BandedGridViewSatinAlma.OptionsFind.AllowFindPanel = False
        Me.BandedGridViewSatinAlma.OptionsNavigation.EnterMoveNextColumn = True
        Me.BandedGridViewSatinAlma.OptionsView.ColumnAutoWidth = False
        Me.BandedGridViewSatinAlma.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.BandedGridViewSatinAlma.OptionsView.EnableAppearanceOddRow = True
        Me.BandedGridViewSatinAlma.OptionsView.ShowFooter = True
        Me.BandedGridViewSatinAlma.OptionsView.ShowGroupPanel = False
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "Teklif Bilgileri"
        Me.GridBand1.Columns.Add(Me.GridStkKod)
        Me.GridBand1.Columns.Add(Me.GridColumn2)
        Me.GridBand1.Columns.Add(Me.GridColumn3)
        Me.GridBand1.Columns.Add(Me.GridColumn10)
        Me.GridBand1.Columns.Add(Me.GridColumn6)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 661
        '
        'GridStkKod
        '
        Me.GridStkKod.AppearanceHeader.BackColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.GridStkKod.AppearanceHeader.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridStkKod.AppearanceHeader.Options.UseBackColor = True
        Me.GridStkKod.AppearanceHeader.Options.UseFont = True
        Me.GridStkKod.AppearanceHeader.Options.UseTextOptions = True
        Me.GridStkKod.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridStkKod.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridStkKod.Caption = "Stok Kodu"
        Me.GridStkKod.ColumnEdit = Me.secstkkod
        Me.GridStkKod.FieldName = "TEKSATSTKKOD"
        Me.GridStkKod.Name = "GridStkKod"
        Me.GridStkKod.OptionsColumn.AllowEdit = False
        Me.GridStkKod.Visible = True
        Me.GridStkKod.Width = 103
        '
        'secstkkod
        '
        Me.secstkkod.AutoHeight = False
        Me.secstkkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secstkkod.Name = "secstkkod"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.BackColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridColumn2.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn2.Caption = "Stok Cinsi"
        Me.GridColumn2.FieldName = "TEKSATSTKCINS"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.Width = 237
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.BackColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridColumn3.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn3.Caption = "Birim"
        Me.GridColumn3.ColumnEdit = Me.secBrm
        Me.GridColumn3.FieldName = "TEKSATSTKBRM"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.Width = 50
        '
        'secBrm
        '
        Me.secBrm.AutoHeight = False
        Me.secBrm.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secBrm.Name = "secBrm"
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.BackColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridColumn10.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn10.Caption = "Miktar"
        Me.GridColumn10.DisplayFormat.FormatString = "n2"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "TEKSATMIKTAR"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKSATMIKTAR", "{0:n2}")})
        Me.GridColumn10.Visible = True
        Me.GridColumn10.Width = 70
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Açıklama"
        Me.GridColumn6.FieldName = "TEKSATACIKLAMA"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.Width = 201
        '
        'gridBand2
        '
        Me.gridBand2.Caption = "Fiyat "
        Me.gridBand2.Columns.Add(Me.GridColumn12)
        Me.gridBand2.Columns.Add(Me.GridColumn17)
        Me.gridBand2.Columns.Add(Me.GridColumn5)
        Me.gridBand2.Columns.Add(Me.BandedGridColumn12)
        Me.gridBand2.Columns.Add(Me.GridColumn1)
        Me.gridBand2.Columns.Add(Me.GridColumn4)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 1
        Me.gridBand2.Width = 579
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Termin Tarih"
        Me.GridColumn12.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.GridColumn12.FieldName = "TEKSATTERMINTAR"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.Width = 74
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        Me.GridColumn17.AppearanceCell.BackColor2 = System.Drawing.Color.Transparent
        Me.GridColumn17.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn17.Caption = "Fiyat"
        Me.GridColumn17.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.GridColumn17.DisplayFormat.FormatString = "n2"
        Me.GridColumn17.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn17.FieldName = "TEKSATFIYAT"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.Width = 38
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "n0"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.EditFormat.FormatString = "n0"
        Me.RepositoryItemTextEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit1.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.RepositoryItemTextEdit1.MaskSettings.Set("mask", "n2")
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        Me.GridColumn5.AppearanceCell.BackColor2 = System.Drawing.Color.Transparent
        Me.GridColumn5.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn5.AppearanceHeader.ForeColor = System.Drawing.Color.MediumBlue
        Me.GridColumn5.AppearanceHeader.Options.UseForeColor = True
        Me.GridColumn5.Caption = "Döviz Kodu"
        Me.GridColumn5.ColumnEdit = Me.GridDovKod
        Me.GridColumn5.FieldName = "TEKSATDOVKOD"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.Width = 82
        '
        'GridDovKod
        '
        Me.GridDovKod.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.GridDovKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.GridDovKod.Name = "GridDovKod"
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.Caption = "Tedarikçi Tipi"
        Me.BandedGridColumn12.ColumnEdit = Me.secCarTip
        Me.BandedGridColumn12.FieldName = "TEKSATCARTIP"
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.Visible = True
        '
        'secCarTip
        '
        Me.secCarTip.AutoHeight = False
        Me.secCarTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secCarTip.Items.AddRange(New Object() {"Cari", "Aday", " "})
        Me.secCarTip.Name = "secCarTip"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tedarikçi Kodu"
        Me.GridColumn1.ColumnEdit = Me.secCari
        Me.GridColumn1.FieldName = "TEKSATCARKOD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.Width = 156
        '
        'secCari
        '
        Me.secCari.AutoHeight = False
        Me.secCari.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secCari.Name = "secCari"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Tedarikçi Ünvanı"
        Me.GridColumn4.FieldName = "TEKSATCARUNVAN"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.Width = 154
        '
        'gridBand3
        '
        Me.gridBand3.Caption = "Fiyat 2"
        Me.gridBand3.Columns.Add(Me.BandedGridColumn10)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn1)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn4)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn13)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn5)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn6)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 2
        Me.gridBand3.Width = 456
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "Termin Tarih"
        Me.BandedGridColumn10.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.BandedGridColumn10.FieldName = "TEKSATTERMINTAR2"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.Visible = True
        Me.BandedGridColumn10.Width = 82
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "Fiyat"
        Me.BandedGridColumn1.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.BandedGridColumn1.FieldName = "TEKSATFIYAT2"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 67
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.Caption = "Döviz Kodu"
        Me.BandedGridColumn4.ColumnEdit = Me.GridDovKod
        Me.BandedGridColumn4.FieldName = "TEKSATDOVKOD2"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 77
        '
        'BandedGridColumn13
        '
        Me.BandedGridColumn13.Caption = "Tedarikçi Tipi"
        Me.BandedGridColumn13.ColumnEdit = Me.secCarTip
        Me.BandedGridColumn13.FieldName = "TEKSATCARTIP2"
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.Visible = True
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.Caption = "Tedarikçi Kodu"
        Me.BandedGridColumn5.ColumnEdit = Me.secCari
        Me.BandedGridColumn5.FieldName = "TEKSATCARKOD2"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 77
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Tedarikçi Ünvanı"
        Me.BandedGridColumn6.FieldName = "TEKSATCARUNVAN2"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 78
        '
        'gridBand4
        '
        Me.gridBand4.Caption = "Fiyat 3"
        Me.gridBand4.Columns.Add(Me.BandedGridColumn11)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn3)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn7)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn14)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn8)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn9)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.VisibleIndex = 3
        Me.gridBand4.Width = 446
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "Termin Tarih"
        Me.BandedGridColumn11.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.BandedGridColumn11.FieldName = "TEKSATTERMINTAR3"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.Visible = True
        Me.BandedGridColumn11.Width = 71
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Fiyat"
        Me.BandedGridColumn3.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.BandedGridColumn3.FieldName = "TEKSATFIYAT3"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.Visible = True
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Döviz Kodu"
        Me.BandedGridColumn7.ColumnEdit = Me.GridDovKod
        Me.BandedGridColumn7.FieldName = "TEKSATDOVKOD3"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.Visible = True
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.Caption = "Tedarikçi Tipi"
        Me.BandedGridColumn14.ColumnEdit = Me.secCarTip
        Me.BandedGridColumn14.FieldName = "TEKSATCARTIP3"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.Visible = True
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.Caption = "Tedarikçi Kodu"
        Me.BandedGridColumn8.ColumnEdit = Me.secCari
        Me.BandedGridColumn8.FieldName = "TEKSATCARKOD3"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.Visible = True
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.Caption = "Tedarikçi Ünvanı"
        Me.BandedGridColumn9.FieldName = "TEKSATCARUNVAN3"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.Visible = True
        '
        'secstkcins
        '
        Me.secstkcins.AutoHeight = False
        Me.secstkcins.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.secstkcins.Name = "secstkcins"
        '
        'seckalite
        '
        Me.seckalite.AutoHeight = False
        Me.seckalite.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seckalite.Name = "seckalite"
        Me.seckalite.NullText = ""
        Me.seckalite.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'secbirim1
        '
        Me.secbirim1.AutoHeight = False
        Me.secbirim1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secbirim1.Name = "secbirim1"
        Me.secbirim1.NullText = ""
        '
        'secbirim2
        '
        Me.secbirim2.AutoHeight = False
        Me.secbirim2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secbirim2.Name = "secbirim2"
        '
        'sectarih
        '
        Me.sectarih.AutoHeight = False
        Me.sectarih.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.sectarih.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.sectarih.Name = "sectarih"
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'seccarpan
        '
        Me.seccarpan.AutoHeight = False
        Me.seccarpan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seccarpan.Items.AddRange(New Object() {"", "X1", "X2", "X3", "X4"})
        Me.seccarpan.Name = "seccarpan"
        Me.seccarpan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit3.DisplayFormat.FormatString = "d"
        Me.RepositoryItemButtonEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemButtonEdit3.EditFormat.FormatString = "d"
        Me.RepositoryItemButtonEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        '
        'securetici
        '
        Me.securetici.AutoHeight = False
        Me.securetici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.securetici.Name = "securetici"
        Me.securetici.NullText = ""
        Me.securetici.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatString = "n0"
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.EditFormat.FormatString = "n0"
        Me.RepositoryItemTextEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit2.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.RepositoryItemTextEdit2.MaskSettings.Set("mask", "n0")
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'secFiyTip
        '
        Me.secFiyTip.AutoHeight = False
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.secFiyTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secFiyTip.DisplayFormat.FormatString = "N2"
        Me.secFiyTip.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.secFiyTip.EditFormat.FormatString = "n2"
        Me.secFiyTip.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.secFiyTip.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.secFiyTip.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.secFiyTip.MaskSettings.Set("mask", "n2")
        Me.secFiyTip.Name = "secFiyTip"
        Me.secFiyTip.UseMaskAsDisplayFormat = True
        '
        'secHarOzkod
        '
        Me.secHarOzkod.AutoHeight = False
        Me.secHarOzkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", 25, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secHarOzkod.MaxLength = 10
        Me.secHarOzkod.Name = "secHarOzkod"
        '
        'secDovKod
        '
        Me.secDovKod.AutoHeight = False
        Me.secDovKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.secDovKod.Name = "secDovKod"
        '
        'secFiyatTip
        '
        Me.secFiyatTip.AutoHeight = False
        Me.secFiyatTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secFiyatTip.Name = "secFiyatTip"
        '
        'secBarkod
        '
        Me.secBarkod.AutoHeight = False
        Me.secBarkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secBarkod.Name = "secBarkod"
        '
        'secOzdesKod
        '
        Me.secOzdesKod.AutoHeight = False
        Me.secOzdesKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secOzdesKod.Name = "secOzdesKod"
        '
        'secBenzerKod
        '
        Me.secBenzerKod.AutoHeight = False
        Me.secBenzerKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secBenzerKod.Name = "secBenzerKod"
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        Me.BandedGridColumn2.AppearanceCell.BackColor2 = System.Drawing.Color.Transparent
        Me.BandedGridColumn2.AppearanceCell.Options.UseBackColor = True
        Me.BandedGridColumn2.Caption = "Fiyat"
        Me.BandedGridColumn2.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.BandedGridColumn2.DisplayFormat.FormatString = "n2"
        Me.BandedGridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn2.FieldName = "TEKSATFIYAT"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.Visible = True
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.txtrefno)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.txteurusd)
        Me.PanelControl1.Controls.Add(Me.txtusdtl)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 24)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1359, 90)
        Me.PanelControl1.TabIndex = 9
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.txtOzkod2)
        Me.PanelControl2.Controls.Add(Me.lblOzkod1)
        Me.PanelControl2.Controls.Add(Me.txtOzkod3)
        Me.PanelControl2.Controls.Add(Me.txtOzkod1)
        Me.PanelControl2.Controls.Add(Me.lblOzkod2)
        Me.PanelControl2.Controls.Add(Me.lblOzkod3)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(1057, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(302, 90)
        Me.PanelControl2.TabIndex = 2000000061
        '
        'txtOzkod2
        '
        Me.txtOzkod2.EnterMoveNextControl = True
        Me.txtOzkod2.Location = New System.Drawing.Point(101, 35)
        Me.txtOzkod2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod2.Name = "txtOzkod2"
        Me.txtOzkod2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtOzkod2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtOzkod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzkod2.Properties.MaxLength = 40
        Me.txtOzkod2.Properties.ReadOnly = True
        Me.txtOzkod2.Size = New System.Drawing.Size(195, 20)
        Me.txtOzkod2.TabIndex = 1
        '
        'lblOzkod1
        '
        Me.lblOzkod1.Location = New System.Drawing.Point(11, 11)
        Me.lblOzkod1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOzkod1.Name = "lblOzkod1"
        Me.lblOzkod1.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod1.TabIndex = 2000000043
        Me.lblOzkod1.Text = "Özel Kod 1"
        '
        'txtOzkod3
        '
        Me.txtOzkod3.EnterMoveNextControl = True
        Me.txtOzkod3.Location = New System.Drawing.Point(101, 61)
        Me.txtOzkod3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod3.Name = "txtOzkod3"
        Me.txtOzkod3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtOzkod3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtOzkod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzkod3.Properties.MaxLength = 40
        Me.txtOzkod3.Properties.ReadOnly = True
        Me.txtOzkod3.Size = New System.Drawing.Size(195, 20)
        Me.txtOzkod3.TabIndex = 2
        '
        'txtOzkod1
        '
        Me.txtOzkod1.EnterMoveNextControl = True
        Me.txtOzkod1.Location = New System.Drawing.Point(101, 10)
        Me.txtOzkod1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod1.Name = "txtOzkod1"
        Me.txtOzkod1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtOzkod1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtOzkod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzkod1.Properties.MaxLength = 40
        Me.txtOzkod1.Properties.ReadOnly = True
        Me.txtOzkod1.Size = New System.Drawing.Size(195, 20)
        Me.txtOzkod1.TabIndex = 0
        '
        'lblOzkod2
        '
        Me.lblOzkod2.Location = New System.Drawing.Point(11, 37)
        Me.lblOzkod2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOzkod2.Name = "lblOzkod2"
        Me.lblOzkod2.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod2.TabIndex = 2000000042
        Me.lblOzkod2.Text = "Özel Kod 2"
        '
        'lblOzkod3
        '
        Me.lblOzkod3.Location = New System.Drawing.Point(11, 64)
        Me.lblOzkod3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOzkod3.Name = "lblOzkod3"
        Me.lblOzkod3.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod3.TabIndex = 2000000041
        Me.lblOzkod3.Text = "Özel Kod 3"
        '
        'txtrefno
        '
        Me.txtrefno.Location = New System.Drawing.Point(239, 33)
        Me.txtrefno.MenuManager = Me.BarManager1
        Me.txtrefno.Name = "txtrefno"
        Me.txtrefno.Size = New System.Drawing.Size(100, 20)
        Me.txtrefno.TabIndex = 2000000060
        Me.txtrefno.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 42)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl1.TabIndex = 2000000059
        Me.LabelControl1.Text = "TL / USD Parite"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(12, 16)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl17.TabIndex = 2000000057
        Me.LabelControl17.Text = "EUR / USD Parite"
        '
        'txteurusd
        '
        Me.txteurusd.Location = New System.Drawing.Point(111, 13)
        Me.txteurusd.MenuManager = Me.BarManager1
        Me.txteurusd.Name = "txteurusd"
        Me.txteurusd.Properties.Appearance.Options.UseTextOptions = True
        Me.txteurusd.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txteurusd.Properties.AutoHeight = False
        Me.txteurusd.Properties.DisplayFormat.FormatString = "n5"
        Me.txteurusd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txteurusd.Properties.EditFormat.FormatString = "n5"
        Me.txteurusd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txteurusd.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txteurusd.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txteurusd.Properties.MaskSettings.Set("mask", "n5")
        Me.txteurusd.Properties.NullText = "0,00000"
        Me.txteurusd.Size = New System.Drawing.Size(98, 20)
        Me.txteurusd.TabIndex = 2000000056
        '
        'txtusdtl
        '
        Me.txtusdtl.Location = New System.Drawing.Point(111, 39)
        Me.txtusdtl.MenuManager = Me.BarManager1
        Me.txtusdtl.Name = "txtusdtl"
        Me.txtusdtl.Properties.Appearance.Options.UseTextOptions = True
        Me.txtusdtl.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtusdtl.Properties.AutoHeight = False
        Me.txtusdtl.Properties.DisplayFormat.FormatString = "n5"
        Me.txtusdtl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtusdtl.Properties.EditFormat.FormatString = "n5"
        Me.txtusdtl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtusdtl.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtusdtl.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtusdtl.Properties.MaskSettings.Set("mask", "n5")
        Me.txtusdtl.Properties.NullText = "0,00000"
        Me.txtusdtl.Size = New System.Drawing.Size(98, 20)
        Me.txtusdtl.TabIndex = 2000000058
        '
        'FrmTekSatFiyat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1359, 700)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.SvgImage = CType(resources.GetObject("FrmTekSatFiyat.IconOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.Name = "FrmTekSatFiyat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Satınalma Talep Oluştur"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BandedGridViewSatinAlma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secstkkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secBrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDovKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secCarTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secCari, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secstkcins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seckalite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secbirim1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secbirim2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sectarih.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sectarih, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seccarpan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.securetici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secFiyTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secHarOzkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secDovKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secFiyatTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secBarkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secOzdesKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secBenzerKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtOzkod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzkod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzkod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txteurusd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtusdtl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents secstkkod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secBrm As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents secFiyatTip As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secFiyTip As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents GridDovKod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secBarkod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secOzdesKod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secBenzerKod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secstkcins As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents seckalite As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secbirim1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secbirim2 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents sectarih As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents seccarpan As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents securetici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents secHarOzkod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents secDovKod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BandedGridViewSatinAlma As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridStkKod As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnKaydet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents secCari As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BandedGridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtrefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txteurusd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtusdtl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOzkod1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOzkod2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOzkod1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtOzkod2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtOzkod3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblOzkod3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents secCarTip As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
End Class
