Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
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
        Me.GroupKapora.Controls.Add(Me.txtKaporaTutar)
        Me.GroupKapora.Location = New System.Drawing.Point(758, 130)
        Me.GroupKapora.Name = "GroupKapora"
        Me.GroupKapora.Size = New System.Drawing.Size(453, 60)
        Me.GroupKapora.TabIndex = 18
        Me.GroupKapora.Text = "Kapora"
        '
        'txtKaporaDovizKodu
        '
        Me.txtKaporaDovizKodu.EnterMoveNextControl = True
        Me.txtKaporaDovizKodu.Location = New System.Drawing.Point(288, 29)
        Me.txtKaporaDovizKodu.MenuManager = Me.BarManager1
        Me.txtKaporaDovizKodu.Name = "txtKaporaDovizKodu"
        Me.txtKaporaDovizKodu.Properties.AutoHeight = False
        Me.txtKaporaDovizKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 23, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtKaporaDovizKodu.Size = New System.Drawing.Size(158, 20)
        Me.txtKaporaDovizKodu.TabIndex = 2000000098
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSatirEkle, Me.btnSatirSil, Me.btnOtomatikGenislik, Me.btnExport, Me.btnUrunHar, Me.BarButtonItem1, Me.btnSutunSecimi, Me.btnYapistir, Me.btnDetay, Me.btnYukari, Me.btnAsagi, Me.btnGridFocus, Me.btnDisTicaret, Me.btnCopy, Me.btnDisardanAl, Me.btnDisaVer})
        Me.BarManager1.MaxItemId = 21
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(398, 405)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnSatirEkle), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSatirSil), New DevExpress.XtraBars.LinkPersistInfo(Me.btnOtomatikGenislik, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYukari, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAsagi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopy, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYapistir, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDisardanAl, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDisaVer), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnGridFocus, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSutunSecimi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDetay), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisTicaret, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Tools"
        '
        'btnSatirEkle
        '
        Me.btnSatirEkle.Caption = "Satır Ekle"
        Me.btnSatirEkle.Id = 0
        Me.btnSatirEkle.ImageOptions.Image = CType(resources.GetObject("btnSatirEkle.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatirEkle.ImageOptions.LargeImage = CType(resources.GetObject("btnSatirEkle.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatirEkle.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys))
        Me.btnSatirEkle.Name = "btnSatirEkle"
        '
        'btnSatirSil
        '
        Me.btnSatirSil.Caption = "Satır Sil"
        Me.btnSatirSil.Id = 1
        Me.btnSatirSil.ImageOptions.Image = CType(resources.GetObject("btnSatirSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatirSil.ImageOptions.LargeImage = CType(resources.GetObject("btnSatirSil.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatirSil.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys))
        Me.btnSatirSil.Name = "btnSatirSil"
        '
        'btnOtomatikGenislik
        '
        Me.btnOtomatikGenislik.Caption = "Otomatik Genişlik"
        Me.btnOtomatikGenislik.Id = 2
        Me.btnOtomatikGenislik.ImageOptions.Image = CType(resources.GetObject("btnOtomatikGenislik.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOtomatikGenislik.ImageOptions.LargeImage = CType(resources.GetObject("btnOtomatikGenislik.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOtomatikGenislik.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.btnOtomatikGenislik.Name = "btnOtomatikGenislik"
        '
        'btnYukari
        '
        Me.btnYukari.Caption = "Satırı Yukarı Taşı"
        Me.btnYukari.Id = 11
        Me.btnYukari.ImageOptions.Image = CType(resources.GetObject("btnYukari.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYukari.ImageOptions.LargeImage = CType(resources.GetObject("btnYukari.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYukari.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys))
        Me.btnYukari.Name = "btnYukari"
        Me.btnYukari.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'btnAsagi
        '
        Me.btnAsagi.Caption = "Satırı Aşağı Taşı"
        Me.btnAsagi.Id = 12
        Me.btnAsagi.ImageOptions.Image = CType(resources.GetObject("btnAsagi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAsagi.ImageOptions.LargeImage = CType(resources.GetObject("btnAsagi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnAsagi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.btnAsagi.Name = "btnAsagi"
        Me.btnAsagi.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'btnCopy
        '
        Me.btnCopy.Caption = "Satır Kopyala"
        Me.btnCopy.Id = 15
        Me.btnCopy.ImageOptions.Image = CType(resources.GetObject("btnCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCopy.ImageOptions.LargeImage = CType(resources.GetObject("btnCopy.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnCopy.Name = "btnCopy"
        ToolTipItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipItem1.Text = "Satır Kopyalamak İçin Tıklayınız ..."
        ToolTipItem2.Text = "CTRL + SHIFT + * "
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipItem2)
        Me.btnCopy.SuperTip = SuperToolTip1
        '
        'btnYapistir
        '
        Me.btnYapistir.Caption = "Yapıştır"
        Me.btnYapistir.Id = 8
        Me.btnYapistir.ImageOptions.Image = CType(resources.GetObject("btnYapistir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYapistir.ImageOptions.LargeImage = CType(resources.GetObject("btnYapistir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYapistir.Name = "btnYapistir"
        '
        'btnDisardanAl
        '
        Me.btnDisardanAl.Caption = "Dışardan Al"
        Me.btnDisardanAl.Id = 16
        Me.btnDisardanAl.ImageOptions.Image = CType(resources.GetObject("btnDisardanAl.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisardanAl.ImageOptions.LargeImage = CType(resources.GetObject("btnDisardanAl.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisardanAl.Name = "btnDisardanAl"
        ToolTipItem3.Text = "Dışardan Veri Almak İçin Lütfen Tıklayınız ..."
        SuperToolTip2.Items.Add(ToolTipItem3)
        Me.btnDisardanAl.SuperTip = SuperToolTip2
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 17
        Me.btnDisaVer.ImageOptions.Image = CType(resources.GetObject("btnDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnGridFocus
        '
        Me.btnGridFocus.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.btnGridFocus.Id = 13
        Me.btnGridFocus.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.PageDown), System.Windows.Forms.Keys))
        Me.btnGridFocus.Name = "btnGridFocus"
        '
        'btnSutunSecimi
        '
        Me.btnSutunSecimi.Caption = "Sütun Seçimi"
        Me.btnSutunSecimi.Id = 7
        Me.btnSutunSecimi.ImageOptions.Image = CType(resources.GetObject("btnSutunSecimi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSutunSecimi.ImageOptions.LargeImage = CType(resources.GetObject("btnSutunSecimi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSutunSecimi.Name = "btnSutunSecimi"
        '
        'btnDetay
        '
        Me.btnDetay.Caption = "Stok Detay Bilgi"
        Me.btnDetay.Id = 9
        Me.btnDetay.ImageOptions.Image = CType(resources.GetObject("btnDetay.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDetay.Name = "btnDetay"
        '
        'btnDisTicaret
        '
        Me.btnDisTicaret.Caption = "Satınalma Fiyat Araştır"
        Me.btnDisTicaret.Id = 14
        Me.btnDisTicaret.ImageOptions.Image = CType(resources.GetObject("btnDisTicaret.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisTicaret.ImageOptions.LargeImage = CType(resources.GetObject("btnDisTicaret.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnDisTicaret.Name = "btnDisTicaret"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(2, 22)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1666, 25)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1670, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 778)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1670, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 778)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1670, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 778)
        '
        'btnExport
        '
        Me.btnExport.Caption = "Excel'e Ver"
        Me.btnExport.Id = 3
        Me.btnExport.ImageOptions.Image = CType(resources.GetObject("btnExport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExport.ImageOptions.LargeImage = CType(resources.GetObject("btnExport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnExport.Name = "btnExport"
        '
        'btnUrunHar
        '
        Me.btnUrunHar.Caption = "Stok Hareketleri"
        Me.btnUrunHar.Id = 5
        Me.btnUrunHar.Name = "btnUrunHar"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Hesaplama"
        Me.BarButtonItem1.Id = 6
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys))
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'LabelControl81
        '
        Me.LabelControl81.Location = New System.Drawing.Point(229, 33)
        Me.LabelControl81.Name = "LabelControl81"
        Me.LabelControl81.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl81.TabIndex = 2000000097
        Me.LabelControl81.Text = "Döviz Kodu"
        '
        'LabelControl80
        '
        Me.LabelControl80.Location = New System.Drawing.Point(11, 33)
        Me.LabelControl80.Name = "LabelControl80"
        Me.LabelControl80.Size = New System.Drawing.Size(26, 13)
        Me.LabelControl80.TabIndex = 2000000095
        Me.LabelControl80.Text = "Tutar"
        '
        'LabelControl79
        '
        Me.LabelControl79.Location = New System.Drawing.Point(8, 181)
        Me.LabelControl79.Name = "LabelControl79"
        Me.LabelControl79.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl79.TabIndex = 31
        Me.LabelControl79.Text = "Özel Kod 5"
        '
        'txtKaporaTutar
        '
        Me.txtKaporaTutar.Location = New System.Drawing.Point(43, 29)
        Me.txtKaporaTutar.Name = "txtKaporaTutar"
        Me.txtKaporaTutar.Properties.AutoHeight = False
        Me.txtKaporaTutar.Properties.DisplayFormat.FormatString = "n2"
        Me.txtKaporaTutar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKaporaTutar.Properties.EditFormat.FormatString = "n2"
        Me.txtKaporaTutar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKaporaTutar.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtKaporaTutar.Properties.MaskSettings.Set("mask", "n2")
        Me.txtKaporaTutar.Properties.UseMaskAsDisplayFormat = True
        Me.txtKaporaTutar.Size = New System.Drawing.Size(156, 20)
        Me.txtKaporaTutar.TabIndex = 0
        '
        'LabelControl77
        '
        Me.LabelControl77.Location = New System.Drawing.Point(11, 93)
        Me.LabelControl77.Name = "LabelControl77"
        Me.LabelControl77.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl77.TabIndex = 2000000114
        Me.LabelControl77.Text = "Talep No"
        '
        'GroupControl8
        '
        Me.GroupControl8.Controls.Add(Me.rbgIhracKayitli)
        Me.GroupControl8.Location = New System.Drawing.Point(545, 141)
        Me.GroupControl8.Name = "GroupControl8"
        Me.GroupControl8.Size = New System.Drawing.Size(207, 51)
        Me.GroupControl8.TabIndex = 2000000112
        Me.GroupControl8.Text = "Teklif Tipi"
        '
        'rbgIhracKayitli
        '
        Me.rbgIhracKayitli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbgIhracKayitli.EditValue = 0
        Me.rbgIhracKayitli.EnterMoveNextControl = True
        Me.rbgIhracKayitli.Location = New System.Drawing.Point(2, 22)
        Me.rbgIhracKayitli.Name = "rbgIhracKayitli"
        Me.rbgIhracKayitli.Properties.Appearance.Options.UseTextOptions = True
        Me.rbgIhracKayitli.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.rbgIhracKayitli.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rbgIhracKayitli.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "0 - Yurt İçi"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "1 - Yurt Dışı")})
        Me.rbgIhracKayitli.Size = New System.Drawing.Size(203, 27)
        Me.rbgIhracKayitli.TabIndex = 0
        Me.rbgIhracKayitli.Tag = "1010"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(11, 14)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl4.TabIndex = 2000000109
        Me.LabelControl4.Text = "Tarih"
        '
        'txtteslimatsekli
        '
        Me.txtteslimatsekli.EditValue = ""
        Me.txtteslimatsekli.EnterMoveNextControl = True
        Me.txtteslimatsekli.Location = New System.Drawing.Point(91, 168)
        Me.txtteslimatsekli.Name = "txtteslimatsekli"
        Me.txtteslimatsekli.Properties.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.txtteslimatsekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines)), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Yenile", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtteslimatsekli.Properties.MaxLength = 50
        Me.txtteslimatsekli.Properties.NullText = ""
        Me.txtteslimatsekli.Size = New System.Drawing.Size(121, 20)
        Me.txtteslimatsekli.TabIndex = 6
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(11, 172)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(63, 13)
        Me.LabelControl9.TabIndex = 2000000079
        Me.LabelControl9.Text = "Teslimat Şekli"
        '
        'LabelControl67
        '
        Me.LabelControl67.Location = New System.Drawing.Point(545, 91)
        Me.LabelControl67.Name = "LabelControl67"
        Me.LabelControl67.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl67.TabIndex = 12
        Me.LabelControl67.Text = "Vergi No"
        '
        'LabelControl66
        '
        Me.LabelControl66.Location = New System.Drawing.Point(229, 121)
        Me.LabelControl66.Name = "LabelControl66"
        Me.LabelControl66.Size = New System.Drawing.Size(25, 13)
        Me.LabelControl66.TabIndex = 2000000106
        Me.LabelControl66.Text = "Depo"
        '
        'txtDepo
        '
        Me.txtDepo.EnterMoveNextControl = True
        Me.txtDepo.Location = New System.Drawing.Point(317, 117)
        Me.txtDepo.MenuManager = Me.RibbonControl1
        Me.txtDepo.Name = "txtDepo"
        Me.txtDepo.Properties.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.apply_16x161
        Me.txtDepo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtDepo.Size = New System.Drawing.Size(200, 20)
        Me.txtDepo.TabIndex = 13
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl1.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl1.ApplicationButtonText = "Dosya"
        Me.RibbonControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnKaydet, Me.btn_KaydetYeni, Me.btnYeni, Me.BarButtonItem4, Me.btnKapat, Me.btnAktivite, Me.BarSubItem2, Me.btnGoruntule, Me.btnYazdir, Me.btnExcel, Me.btnWord, Me.btnPdf, Me.btnMusteri, Me.btnStk, Me.BarButtonItem6, Me.BarButtonItem13, Me.btnKopya, Me.btnSil, Me.BarButtonItem7, Me.BarSubItem3, Me.btnBarYeniMusteri, Me.btnBarYeniMusteriAdayi, Me.btnBarMusteriBilgileri, Me.btnBarUrunBilgi, Me.btnOnceki, Me.btnSonraki, Me.BarButtonItem8, Me.btn_FarkliKaydet, Me.btnTeklifOnay, Me.BarHeaderItem1, Me.BarUrunYonetimi, Me.btnCrmHeader, Me.btnYeniUrunKarti, Me.btnSon, Me.btnIlk, Me.btnServisTeklifOnay, Me.BarHeaderItem3, Me.btnKayitBilgisi, Me.BarHizmetYonetimi, Me.btnYeniHizmetKart, Me.btnBarHizmetBilgi, Me.btnOdemePlanHesapla, Me.btnFinans})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 52
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.OptionsPageCategories.ShowCaptions = False
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2019
        Me.RibbonControl1.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersInFormCaption = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1670, 73)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 1
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        '
        'btn_KaydetYeni
        '
        Me.btn_KaydetYeni.Caption = "Kaydet && Yeni"
        Me.btn_KaydetYeni.Id = 2
        Me.btn_KaydetYeni.ImageOptions.Image = My.Resources.Resources.saveandnew_16x16
        Me.btn_KaydetYeni.ImageOptions.LargeImage = My.Resources.Resources.saveandnew_32x32
        Me.btn_KaydetYeni.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.btn_KaydetYeni.Name = "btn_KaydetYeni"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 3
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeni.Name = "btnYeni"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Liste"
        Me.BarButtonItem4.Id = 4
        Me.BarButtonItem4.ImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.BarButtonItem4.ImageOptions.LargeImage = My.Resources.Resources.chartsshowlegend_32x32
        Me.BarButtonItem4.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 6
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'btnAktivite
        '
        Me.btnAktivite.Caption = "Yeni Aktivite"
        Me.btnAktivite.Id = 8
        Me.btnAktivite.ImageOptions.Image = CType(resources.GetObject("btnAktivite.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAktivite.Name = "btnAktivite"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Detay Bilgi"
        Me.BarSubItem2.Id = 9
        Me.BarSubItem2.ImageOptions.Image = CType(resources.GetObject("BarSubItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMusteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnStk, True)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Yeni Müşteri"
        Me.BarButtonItem6.Id = 17
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Yeni Hedef Müşteri"
        Me.BarButtonItem13.Id = 18
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'btnMusteri
        '
        Me.btnMusteri.Caption = "Müşteri Bilgileri"
        Me.btnMusteri.Id = 15
        Me.btnMusteri.Name = "btnMusteri"
        '
        'btnStk
        '
        Me.btnStk.Caption = "Stok Bilgileri"
        Me.btnStk.Id = 16
        Me.btnStk.Name = "btnStk"
        '
        'btnGoruntule
        '
        Me.btnGoruntule.Caption = "Görüntüle"
        Me.btnGoruntule.Id = 10
        Me.btnGoruntule.ImageOptions.Image = CType(resources.GetObject("btnGoruntule.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGoruntule.ImageOptions.LargeImage = CType(resources.GetObject("btnGoruntule.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGoruntule.Name = "btnGoruntule"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 11
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("btnYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'btnExcel
        '
        Me.btnExcel.Caption = "Excel'e Ver"
        Me.btnExcel.Id = 12
        Me.btnExcel.Name = "btnExcel"
        '
        'btnWord
        '
        Me.btnWord.Caption = "Word'e Ver"
        Me.btnWord.Id = 13
        Me.btnWord.Name = "btnWord"
        '
        'btnPdf
        '
        Me.btnPdf.Caption = "Pdf'e Ver"
        Me.btnPdf.Id = 14
        Me.btnPdf.Name = "btnPdf"
        '
        'btnKopya
        '
        Me.btnKopya.Caption = "Kopyala"
        Me.btnKopya.Enabled = False
        Me.btnKopya.Id = 20
        Me.btnKopya.ImageOptions.Image = CType(resources.GetObject("btnKopya.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKopya.ImageOptions.LargeImage = CType(resources.GetObject("btnKopya.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKopya.Name = "btnKopya"
        '
        'btnSil
        '
        Me.btnSil.Caption = "Sil"
        Me.btnSil.Id = 21
        Me.btnSil.ImageOptions.Image = CType(resources.GetObject("btnSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSil.ImageOptions.LargeImage = CType(resources.GetObject("btnSil.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSil.Name = "btnSil"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Id = 22
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Detay Bilgi"
        Me.BarSubItem3.Id = 23
        Me.BarSubItem3.ImageOptions.Image = My.Resources.Resources.contact_16x16
        Me.BarSubItem3.ImageOptions.LargeImage = My.Resources.Resources.contact_32x32
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnCrmHeader), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAktivite), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarYeniMusteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarYeniMusteriAdayi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarMusteriBilgileri), New DevExpress.XtraBars.LinkPersistInfo(Me.BarUrunYonetimi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniUrunKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarUrunBilgi), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHizmetYonetimi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniHizmetKart), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarHizmetBilgi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFinans), New DevExpress.XtraBars.LinkPersistInfo(Me.btnOdemePlanHesapla), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKayitBilgisi)})
        Me.BarSubItem3.Name = "BarSubItem3"
        Me.BarSubItem3.ShowNavigationHeader = DevExpress.Utils.DefaultBoolean.[False]
        '
        'btnCrmHeader
        '
        Me.btnCrmHeader.Caption = "Müşteri İlişkileri Yönetimi"
        Me.btnCrmHeader.Id = 39
        Me.btnCrmHeader.Name = "btnCrmHeader"
        '
        'BarHeaderItem1
        '
        Me.BarHeaderItem1.Caption = "Müşteri Yönetimi"
        Me.BarHeaderItem1.Id = 37
        Me.BarHeaderItem1.Name = "BarHeaderItem1"
        '
        'btnBarYeniMusteri
        '
        Me.btnBarYeniMusteri.Caption = "Yeni Müşteri"
        Me.btnBarYeniMusteri.Id = 24
        Me.btnBarYeniMusteri.ImageOptions.Image = CType(resources.GetObject("btnBarYeniMusteri.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarYeniMusteri.Name = "btnBarYeniMusteri"
        '
        'btnBarYeniMusteriAdayi
        '
        Me.btnBarYeniMusteriAdayi.Caption = "Yeni Müşteri Adayı"
        Me.btnBarYeniMusteriAdayi.Id = 25
        Me.btnBarYeniMusteriAdayi.ImageOptions.Image = My.Resources.Resources.bodetails_16x16
        Me.btnBarYeniMusteriAdayi.ImageOptions.LargeImage = My.Resources.Resources.bodetails_32x32
        Me.btnBarYeniMusteriAdayi.Name = "btnBarYeniMusteriAdayi"
        '
        'btnBarMusteriBilgileri
        '
        Me.btnBarMusteriBilgileri.Caption = "Müşteri Bilgileri"
        Me.btnBarMusteriBilgileri.Id = 26
        Me.btnBarMusteriBilgileri.ImageOptions.Image = My.Resources.Resources.findcustomers_16x161
        Me.btnBarMusteriBilgileri.ImageOptions.LargeImage = My.Resources.Resources.findcustomers_32x32
        Me.btnBarMusteriBilgileri.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys))
        Me.btnBarMusteriBilgileri.Name = "btnBarMusteriBilgileri"
        '
        'BarUrunYonetimi
        '
        Me.BarUrunYonetimi.Caption = "Stok Yönetimi"
        Me.BarUrunYonetimi.Id = 38
        Me.BarUrunYonetimi.Name = "BarUrunYonetimi"
        '
        'btnYeniUrunKarti
        '
        Me.btnYeniUrunKarti.Caption = "Yeni Stok Kartı"
        Me.btnYeniUrunKarti.Id = 40
        Me.btnYeniUrunKarti.ImageOptions.Image = CType(resources.GetObject("btnYeniUrunKarti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniUrunKarti.Name = "btnYeniUrunKarti"
        '
        'btnBarUrunBilgi
        '
        Me.btnBarUrunBilgi.Caption = "Stok Bilgileri"
        Me.btnBarUrunBilgi.Id = 27
        Me.btnBarUrunBilgi.ImageOptions.Image = CType(resources.GetObject("btnBarUrunBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarUrunBilgi.Name = "btnBarUrunBilgi"
        '
        'BarHizmetYonetimi
        '
        Me.BarHizmetYonetimi.Caption = "Hizmet Yönetimi"
        Me.BarHizmetYonetimi.Id = 47
        Me.BarHizmetYonetimi.Name = "BarHizmetYonetimi"
        '
        'btnYeniHizmetKart
        '
        Me.btnYeniHizmetKart.Caption = "Yeni Hizmet Kartı"
        Me.btnYeniHizmetKart.Id = 48
        Me.btnYeniHizmetKart.ImageOptions.Image = CType(resources.GetObject("btnYeniHizmetKart.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniHizmetKart.Name = "btnYeniHizmetKart"
        '
        'btnBarHizmetBilgi
        '
        Me.btnBarHizmetBilgi.Caption = "Hizmet Bilgileri"
        Me.btnBarHizmetBilgi.Id = 49
        Me.btnBarHizmetBilgi.ImageOptions.Image = CType(resources.GetObject("btnBarHizmetBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarHizmetBilgi.Name = "btnBarHizmetBilgi"
        '
        'btnFinans
        '
        Me.btnFinans.Caption = "Finans"
        Me.btnFinans.Id = 51
        Me.btnFinans.Name = "btnFinans"
        '
        'btnOdemePlanHesapla
        '
        Me.btnOdemePlanHesapla.Caption = "Ödeme Planı Hesapla"
        Me.btnOdemePlanHesapla.Id = 50
        Me.btnOdemePlanHesapla.ImageOptions.Image = CType(resources.GetObject("btnOdemePlanHesapla.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOdemePlanHesapla.Name = "btnOdemePlanHesapla"
        '
        'BarHeaderItem3
        '
        Me.BarHeaderItem3.Caption = "Kayıt Bilgisi"
        Me.BarHeaderItem3.Id = 45
        Me.BarHeaderItem3.Name = "BarHeaderItem3"
        '
        'btnKayitBilgisi
        '
        Me.btnKayitBilgisi.Caption = "Kayıt Bilgisi"
        Me.btnKayitBilgisi.Id = 46
        Me.btnKayitBilgisi.ImageOptions.Image = My.Resources.Resources.editcontact_16x16
        Me.btnKayitBilgisi.ImageOptions.LargeImage = My.Resources.Resources.editcontact_32x32
        Me.btnKayitBilgisi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.btnKayitBilgisi.Name = "btnKayitBilgisi"
        Me.btnKayitBilgisi.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'btnOnceki
        '
        Me.btnOnceki.Caption = "Önceki"
        Me.btnOnceki.Id = 28
        Me.btnOnceki.ImageOptions.Image = CType(resources.GetObject("btnOnceki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOnceki.ImageOptions.LargeImage = CType(resources.GetObject("btnOnceki.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOnceki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.btnOnceki.Name = "btnOnceki"
        Me.btnOnceki.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnSonraki
        '
        Me.btnSonraki.Caption = "Sonraki"
        Me.btnSonraki.Id = 29
        Me.btnSonraki.ImageOptions.Image = CType(resources.GetObject("btnSonraki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSonraki.ImageOptions.LargeImage = CType(resources.GetObject("btnSonraki.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSonraki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.btnSonraki.Name = "btnSonraki"
        Me.btnSonraki.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "sanen"
        Me.BarButtonItem8.Id = 33
        Me.BarButtonItem8.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.PageDown), System.Windows.Forms.Keys))
        Me.BarButtonItem8.Name = "BarButtonItem8"
        Me.BarButtonItem8.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btn_FarkliKaydet
        '
        Me.btn_FarkliKaydet.Caption = "Farklı Kaydet"
        Me.btn_FarkliKaydet.Id = 34
        Me.btn_FarkliKaydet.ImageOptions.Image = My.Resources.Resources.saveas_16x16
        Me.btn_FarkliKaydet.ImageOptions.LargeImage = My.Resources.Resources.saveas_32x32
        Me.btn_FarkliKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.btn_FarkliKaydet.Name = "btn_FarkliKaydet"
        '
        'btnTeklifOnay
        '
        Me.btnTeklifOnay.Caption = "Teklif Onay / Red"
        Me.btnTeklifOnay.Id = 35
        Me.btnTeklifOnay.ImageOptions.Image = My.Resources.Resources.iconsetsymbolscircled3_16x16
        Me.btnTeklifOnay.ImageOptions.LargeImage = My.Resources.Resources.iconsetsymbolscircled3_32x32
        Me.btnTeklifOnay.Name = "btnTeklifOnay"
        '
        'btnSon
        '
        Me.btnSon.Id = 42
        Me.btnSon.ImageOptions.Image = My.Resources.Resources.last_16x161
        Me.btnSon.ImageOptions.LargeImage = My.Resources.Resources.last_32x32
        Me.btnSon.Name = "btnSon"
        '
        'btnIlk
        '
        Me.btnIlk.Id = 43
        Me.btnIlk.ImageOptions.Image = My.Resources.Resources.first_16x16
        Me.btnIlk.ImageOptions.LargeImage = My.Resources.Resources.first_32x32
        Me.btnIlk.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys))
        Me.btnIlk.Name = "btnIlk"
        '
        'btnServisTeklifOnay
        '
        Me.btnServisTeklifOnay.Caption = "Servis Teklif Onay / Red"
        Me.btnServisTeklifOnay.Id = 44
        Me.btnServisTeklifOnay.ImageOptions.Image = My.Resources.Resources.checkbox_16x16
        Me.btnServisTeklifOnay.ImageOptions.LargeImage = My.Resources.Resources.checkbox_32x32
        Me.btnServisTeklifOnay.Name = "btnServisTeklifOnay"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "İşlemler"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydet)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btn_KaydetYeni)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btn_FarkliKaydet)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnTeklifOnay, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnServisTeklifOnay)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYeni, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSil, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYazdir, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem4, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarSubItem3, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnIlk, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnOnceki)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSonraki)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSon)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKapat, True)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'LabelControl63
        '
        Me.LabelControl63.Location = New System.Drawing.Point(11, 67)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl63.TabIndex = 2000000104
        Me.LabelControl63.Text = "Bilgi İşlem No"
        '
        'txtevrakno2
        '
        Me.txtevrakno2.EnterMoveNextControl = True
        Me.txtevrakno2.Location = New System.Drawing.Point(92, 63)
        Me.txtevrakno2.Name = "txtevrakno2"
        Me.txtevrakno2.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtevrakno2.Properties.Appearance.Options.UseBackColor = True
        Me.txtevrakno2.Properties.AutoHeight = False
        Me.txtevrakno2.Size = New System.Drawing.Size(121, 20)
        Me.txtevrakno2.TabIndex = 2
        '
        'GroupControl25
        '
        Me.GroupControl25.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl25.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl25.Controls.Add(Me.LabelControl15)
        Me.GroupControl25.Controls.Add(Me.lblOzkod1)
        Me.GroupControl25.Controls.Add(Me.lblOzkod2)
        Me.GroupControl25.Controls.Add(Me.lblOzkod3)
        Me.GroupControl25.Controls.Add(Me.txtOzkod1)
        Me.GroupControl25.Controls.Add(Me.txtOzkod2)
        Me.GroupControl25.Controls.Add(Me.txtOzkod3)
        Me.GroupControl25.Location = New System.Drawing.Point(758, 11)
        Me.GroupControl25.Name = "GroupControl25"
        Me.GroupControl25.Size = New System.Drawing.Size(321, 113)
        Me.GroupControl25.TabIndex = 17
        Me.GroupControl25.Text = "Özel Kodlar"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(8, 181)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl15.TabIndex = 31
        Me.LabelControl15.Text = "Özel Kod 5"
        '
        'lblOzkod1
        '
        Me.lblOzkod1.Location = New System.Drawing.Point(6, 37)
        Me.lblOzkod1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOzkod1.Name = "lblOzkod1"
        Me.lblOzkod1.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod1.TabIndex = 2000000043
        Me.lblOzkod1.Text = "Özel Kod 1"
        '
        'lblOzkod2
        '
        Me.lblOzkod2.Location = New System.Drawing.Point(6, 62)
        Me.lblOzkod2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOzkod2.Name = "lblOzkod2"
        Me.lblOzkod2.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod2.TabIndex = 2000000042
        Me.lblOzkod2.Text = "Özel Kod 2"
        '
        'lblOzkod3
        '
        Me.lblOzkod3.Location = New System.Drawing.Point(6, 86)
        Me.lblOzkod3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOzkod3.Name = "lblOzkod3"
        Me.lblOzkod3.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod3.TabIndex = 2000000041
        Me.lblOzkod3.Text = "Özel Kod 3"
        '
        'txtOzkod1
        '
        Me.txtOzkod1.EnterMoveNextControl = True
        Me.txtOzkod1.Location = New System.Drawing.Point(106, 34)
        Me.txtOzkod1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod1.Name = "txtOzkod1"
    End Sub

End Class
