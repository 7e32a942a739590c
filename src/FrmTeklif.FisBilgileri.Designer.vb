Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı'nı kullanarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip55 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem55 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim EditorButtonImageOptions22 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions23 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions24 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions25 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions26 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions27 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject96 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject97 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject98 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions28 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject99 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject100 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject101 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject102 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions29 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject103 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject104 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject105 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject106 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.txtOzkod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtOzkod1.Properties.MaxLength = 40
        Me.txtOzkod1.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtOzkod1.Size = New System.Drawing.Size(209, 22)
        Me.txtOzkod1.TabIndex = 0
        '
        'txtOzkod2
        '
        Me.txtOzkod2.EnterMoveNextControl = True
        Me.txtOzkod2.Location = New System.Drawing.Point(106, 59)
        Me.txtOzkod2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod2.Name = "txtOzkod2"
        Me.txtOzkod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtOzkod2.Properties.MaxLength = 40
        Me.txtOzkod2.Size = New System.Drawing.Size(209, 22)
        Me.txtOzkod2.TabIndex = 1
        '
        'txtOzkod3
        '
        Me.txtOzkod3.EnterMoveNextControl = True
        Me.txtOzkod3.Location = New System.Drawing.Point(106, 83)
        Me.txtOzkod3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod3.Name = "txtOzkod3"
        Me.txtOzkod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtOzkod3.Properties.MaxLength = 40
        Me.txtOzkod3.Size = New System.Drawing.Size(209, 22)
        Me.txtOzkod3.TabIndex = 2
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl5.Appearance.Options.UseBackColor = True
        Me.GroupControl5.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl5.Controls.Add(Me.picZiyaret)
        Me.GroupControl5.Controls.Add(Me.PictureEdit5)
        Me.GroupControl5.Controls.Add(Me.PictureEdit6)
        Me.GroupControl5.Controls.Add(Me.radioiletisim)
        Me.GroupControl5.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.GroupControl5.Location = New System.Drawing.Point(1085, 11)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(126, 113)
        Me.GroupControl5.TabIndex = 19
        Me.GroupControl5.Text = "İletişim Şekli"
        '
        'picZiyaret
        '
        Me.picZiyaret.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picZiyaret.EditValue = resources.GetObject("picZiyaret.EditValue")
        Me.picZiyaret.EnterMoveNextControl = True
        Me.picZiyaret.Location = New System.Drawing.Point(97, 82)
        Me.picZiyaret.Name = "picZiyaret"
        Me.picZiyaret.Properties.AllowFocused = False
        Me.picZiyaret.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picZiyaret.Properties.Appearance.Options.UseBackColor = True
        Me.picZiyaret.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picZiyaret.Properties.ReadOnly = True
        Me.picZiyaret.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picZiyaret.Properties.ShowMenu = False
        Me.picZiyaret.Size = New System.Drawing.Size(22, 23)
        Me.picZiyaret.TabIndex = 31
        '
        'PictureEdit5
        '
        Me.PictureEdit5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit5.EditValue = resources.GetObject("PictureEdit5.EditValue")
        Me.PictureEdit5.EnterMoveNextControl = True
        Me.PictureEdit5.Location = New System.Drawing.Point(97, 56)
        Me.PictureEdit5.Name = "PictureEdit5"
        Me.PictureEdit5.Properties.AllowFocused = False
        Me.PictureEdit5.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit5.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit5.Properties.ReadOnly = True
        Me.PictureEdit5.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit5.Properties.ShowMenu = False
        Me.PictureEdit5.Size = New System.Drawing.Size(22, 23)
        Me.PictureEdit5.TabIndex = 31
        '
        'PictureEdit6
        '
        Me.PictureEdit6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit6.EditValue = resources.GetObject("PictureEdit6.EditValue")
        Me.PictureEdit6.EnterMoveNextControl = True
        Me.PictureEdit6.Location = New System.Drawing.Point(97, 28)
        Me.PictureEdit6.MenuManager = Me.BarManager1
        Me.PictureEdit6.Name = "PictureEdit6"
        Me.PictureEdit6.Properties.AllowFocused = False
        Me.PictureEdit6.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit6.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit6.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit6.Properties.ReadOnly = True
        Me.PictureEdit6.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit6.Properties.ShowMenu = False
        Me.PictureEdit6.Size = New System.Drawing.Size(22, 23)
        Me.PictureEdit6.TabIndex = 31
        '
        'radioiletisim
        '
        Me.radioiletisim.Cursor = System.Windows.Forms.Cursors.Hand
        Me.radioiletisim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.radioiletisim.EditValue = 1
        Me.radioiletisim.EnterMoveNextControl = True
        Me.radioiletisim.Location = New System.Drawing.Point(2, 22)
        Me.radioiletisim.Name = "radioiletisim"
        Me.radioiletisim.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioiletisim.Properties.Appearance.Options.UseBackColor = True
        Me.radioiletisim.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioiletisim.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.radioiletisim.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Faks/Mail"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Telefon"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Ziyaret")})
        Me.radioiletisim.Size = New System.Drawing.Size(122, 89)
        ToolTipTitleItem55.Text = "Müşteriniz İle Yapmış Olduğunuz İletişim Şeklini Seçiniz ..."
        SuperToolTip55.Items.Add(ToolTipTitleItem55)
        Me.radioiletisim.SuperTip = SuperToolTip55
        Me.radioiletisim.TabIndex = 0
        '
        'txtGecerlilikSure
        '
        Me.txtGecerlilikSure.EditValue = Nothing
        Me.txtGecerlilikSure.EnterMoveNextControl = True
        Me.txtGecerlilikSure.Location = New System.Drawing.Point(317, 143)
        Me.txtGecerlilikSure.Name = "txtGecerlilikSure"
        Me.txtGecerlilikSure.Properties.AutoHeight = False
        EditorButtonImageOptions22.Image = CType(resources.GetObject("EditorButtonImageOptions22.Image"), System.Drawing.Image)
        Me.txtGecerlilikSure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions22, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject75, SerializableAppearanceObject76, SerializableAppearanceObject77, SerializableAppearanceObject78, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtGecerlilikSure.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtGecerlilikSure.Properties.MaxLength = 80
        Me.txtGecerlilikSure.Size = New System.Drawing.Size(200, 20)
        Me.txtGecerlilikSure.TabIndex = 15
        '
        'txtVadeTar
        '
        Me.txtVadeTar.EditValue = Nothing
        Me.txtVadeTar.EnterMoveNextControl = True
        Me.txtVadeTar.Location = New System.Drawing.Point(317, 168)
        Me.txtVadeTar.Name = "txtVadeTar"
        Me.txtVadeTar.Properties.AutoHeight = False
        EditorButtonImageOptions23.Image = CType(resources.GetObject("EditorButtonImageOptions23.Image"), System.Drawing.Image)
        Me.txtVadeTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions23, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject79, SerializableAppearanceObject80, SerializableAppearanceObject81, SerializableAppearanceObject82, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtVadeTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtVadeTar.Properties.MaxLength = 80
        Me.txtVadeTar.Size = New System.Drawing.Size(200, 20)
        Me.txtVadeTar.TabIndex = 16
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(229, 172)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl10.TabIndex = 2000000100
        Me.LabelControl10.Text = "Vade Tarihi"
        '
        'txttarih
        '
        Me.txttarih.EditValue = Nothing
        Me.txttarih.EnterMoveNextControl = True
        Me.txttarih.Location = New System.Drawing.Point(91, 11)
        Me.txttarih.MenuManager = Me.BarManager1
        Me.txttarih.Name = "txttarih"
        Me.txttarih.Properties.AutoHeight = False
        EditorButtonImageOptions24.Image = CType(resources.GetObject("EditorButtonImageOptions24.Image"), System.Drawing.Image)
        Me.txttarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions24, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject83, SerializableAppearanceObject84, SerializableAppearanceObject85, SerializableAppearanceObject86, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txttarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txttarih.Size = New System.Drawing.Size(121, 20)
        Me.txttarih.TabIndex = 0
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(229, 147)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl5.TabIndex = 2000000099
        Me.LabelControl5.Text = "Geçerlilik Süresi"
        '
        'picLogo
        '
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.EditValue = resources.GetObject("picLogo.EditValue")
        Me.picLogo.Location = New System.Drawing.Point(1480, 0)
        Me.picLogo.MenuManager = Me.BarManager1
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Properties.AllowFocused = False
        Me.picLogo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.picLogo.Properties.Appearance.Options.UseBackColor = True
        Me.picLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picLogo.Properties.ReadOnly = True
        Me.picLogo.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picLogo.Properties.ShowMenu = False
        Me.picLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.picLogo.Size = New System.Drawing.Size(188, 196)
        Me.picLogo.TabIndex = 2000000098
        '
        'txtMusteriTip
        '
        Me.txtMusteriTip.EditValue = "Kayıtlı"
        Me.txtMusteriTip.EnterMoveNextControl = True
        Me.txtMusteriTip.Location = New System.Drawing.Point(604, 11)
        Me.txtMusteriTip.MenuManager = Me.BarManager1
        Me.txtMusteriTip.Name = "txtMusteriTip"
        Me.txtMusteriTip.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtMusteriTip.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtMusteriTip.Properties.Items.AddRange(New Object() {"Kayıtlı", "Kayıtsız"})
        Me.txtMusteriTip.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtMusteriTip.Size = New System.Drawing.Size(148, 22)
        Me.txtMusteriTip.TabIndex = 7
        '
        'LabelControl49
        '
        Me.LabelControl49.Location = New System.Drawing.Point(545, 14)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl49.TabIndex = 2000000096
        Me.LabelControl49.Text = "Müşteri Tip"
        '
        'txtSaticiKodu
        '
        Me.txtSaticiKodu.EnterMoveNextControl = True
        Me.txtSaticiKodu.Location = New System.Drawing.Point(604, 115)
        Me.txtSaticiKodu.Name = "txtSaticiKodu"
        Me.txtSaticiKodu.Properties.AppearanceReadOnly.BackColor = System.Drawing.SystemColors.Info
        Me.txtSaticiKodu.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtSaticiKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 23, True, True, False, EditorButtonImageOptions25, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject87, SerializableAppearanceObject88, SerializableAppearanceObject89, SerializableAppearanceObject90, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtSaticiKodu.Properties.MaxLength = 40
        Me.txtSaticiKodu.Size = New System.Drawing.Size(148, 22)
        Me.txtSaticiKodu.TabIndex = 14
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(545, 118)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl37.TabIndex = 2000000094
        Me.LabelControl37.Text = "Plasiyer"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(11, 120)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl7.TabIndex = 2000000095
        Me.LabelControl7.Text = "Termin Tarihi"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(229, 67)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl3.TabIndex = 2000000090
        Me.LabelControl3.Text = "Yetkili Kişi"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(229, 39)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl2.TabIndex = 2000000091
        Me.LabelControl2.Text = "Müşteri Ünvanı"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(229, 93)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl16.TabIndex = 2000000093
        Me.LabelControl16.Text = "Vergi Dairesi"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(229, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl1.TabIndex = 2000000092
        Me.LabelControl1.Text = "Müşteri Kodu"
        '
        'txtVerdaire
        '
        Me.txtVerdaire.EnterMoveNextControl = True
        Me.txtVerdaire.Location = New System.Drawing.Point(317, 89)
        Me.txtVerdaire.Name = "txtVerdaire"
        Me.txtVerdaire.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 23, True, True, False, EditorButtonImageOptions26, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject91, SerializableAppearanceObject92, SerializableAppearanceObject93, SerializableAppearanceObject94, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtVerdaire.Properties.MaxLength = 80
        Me.txtVerdaire.Size = New System.Drawing.Size(200, 22)
        Me.txtVerdaire.TabIndex = 11
        '
        'txtCarKod
        '
        Me.txtCarKod.EnterMoveNextControl = True
        Me.txtCarKod.Location = New System.Drawing.Point(317, 11)
        Me.txtCarKod.Name = "txtCarKod"
        Me.txtCarKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 23, True, True, False, EditorButtonImageOptions27, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject95, SerializableAppearanceObject96, SerializableAppearanceObject97, SerializableAppearanceObject98, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtCarKod.Properties.MaxLength = 40
        Me.txtCarKod.Size = New System.Drawing.Size(200, 22)
        Me.txtCarKod.TabIndex = 8
        '
        'txtodemesekli
        '
        Me.txtodemesekli.EnterMoveNextControl = True
        Me.txtodemesekli.Location = New System.Drawing.Point(92, 143)
        Me.txtodemesekli.Name = "txtodemesekli"
        Me.txtodemesekli.Properties.AutoHeight = False
        Me.txtodemesekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtodemesekli.Properties.Items.AddRange(New Object() {""})
        Me.txtodemesekli.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtodemesekli.Size = New System.Drawing.Size(121, 20)
        Me.txtodemesekli.TabIndex = 5
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(11, 147)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(58, 13)
        Me.LabelControl8.TabIndex = 2000000088
        Me.LabelControl8.Text = "Ödeme Şekli"
        '
        'txtLblEvrakNo
        '
        Me.txtLblEvrakNo.Location = New System.Drawing.Point(11, 39)
        Me.txtLblEvrakNo.Name = "txtLblEvrakNo"
        Me.txtLblEvrakNo.Size = New System.Drawing.Size(41, 13)
        Me.txtLblEvrakNo.TabIndex = 2000000089
        Me.txtLblEvrakNo.Text = "Teklif No"
        '
        'txtevrakno
        '
        Me.txtevrakno.EnterMoveNextControl = True
        Me.txtevrakno.Location = New System.Drawing.Point(91, 37)
        Me.txtevrakno.Name = "txtevrakno"
        Me.txtevrakno.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtevrakno.Properties.Appearance.Options.UseBackColor = True
        Me.txtevrakno.Properties.AutoHeight = False
        Me.txtevrakno.Size = New System.Drawing.Size(121, 20)
        Me.txtevrakno.TabIndex = 1
        '
        'txtVerHesNo
        '
        Me.txtVerHesNo.EditValue = ""
        Me.txtVerHesNo.EnterMoveNextControl = True
        Me.txtVerHesNo.Location = New System.Drawing.Point(604, 89)
        Me.txtVerHesNo.Name = "txtVerHesNo"
        Me.txtVerHesNo.Properties.MaxLength = 80
        Me.txtVerHesNo.Size = New System.Drawing.Size(148, 22)
        Me.txtVerHesNo.TabIndex = 12
        '
        'txtcarunvan
        '
        Me.txtcarunvan.EnterMoveNextControl = True
        Me.txtcarunvan.Location = New System.Drawing.Point(317, 37)
        Me.txtcarunvan.Name = "txtcarunvan"
        Me.txtcarunvan.Properties.MaxLength = 80
        Me.txtcarunvan.Size = New System.Drawing.Size(435, 22)
        Me.txtcarunvan.TabIndex = 9
        '
        'txtcaryetkili
        '
        Me.txtcaryetkili.EnterMoveNextControl = True
        Me.txtcaryetkili.Location = New System.Drawing.Point(317, 63)
        Me.txtcaryetkili.Name = "txtcaryetkili"
        Me.txtcaryetkili.Properties.MaxLength = 40
        Me.txtcaryetkili.Size = New System.Drawing.Size(435, 22)
        Me.txtcaryetkili.TabIndex = 10
        '
        'txttermintarihi
        '
        Me.txttermintarihi.EditValue = Nothing
        Me.txttermintarihi.EnterMoveNextControl = True
        Me.txttermintarihi.Location = New System.Drawing.Point(91, 117)
        Me.txttermintarihi.Name = "txttermintarihi"
        Me.txttermintarihi.Properties.AutoHeight = False
        EditorButtonImageOptions28.Image = CType(resources.GetObject("EditorButtonImageOptions28.Image"), System.Drawing.Image)
        EditorButtonImageOptions29.Image = My.Resources.Resources.apply_16x161
        Me.txttermintarihi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions28, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject99, SerializableAppearanceObject100, SerializableAppearanceObject101, SerializableAppearanceObject102, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions29, New DevExpress.Utils.KeyShortcut(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject103, SerializableAppearanceObject104, SerializableAppearanceObject105, SerializableAppearanceObject106, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txttermintarihi.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txttermintarihi.Properties.MaxLength = 80
        Me.txttermintarihi.Size = New System.Drawing.Size(122, 20)
        Me.txttermintarihi.TabIndex = 4
        '
        'txtTalepNo
        '
        Me.txtTalepNo.EnterMoveNextControl = True
        Me.txtTalepNo.Location = New System.Drawing.Point(92, 90)
        Me.txtTalepNo.Name = "txtTalepNo"
        Me.txtTalepNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTalepNo.Properties.Appearance.Options.UseBackColor = True
        Me.txtTalepNo.Properties.AutoHeight = False
        Me.txtTalepNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTalepNo.Size = New System.Drawing.Size(121, 20)
        Me.txtTalepNo.TabIndex = 3
        '
        'tabIletisimBilgileri
        '
        Me.tabIletisimBilgileri.Controls.Add(Me.grpFatAdr)
        Me.tabIletisimBilgileri.Controls.Add(Me.grpSevkAdr)
        Me.tabIletisimBilgileri.Controls.Add(Me.GroupControl3)
        Me.tabIletisimBilgileri.ImageOptions.Image = My.Resources.Resources.bocontact_16x16
        Me.tabIletisimBilgileri.Name = "tabIletisimBilgileri"
        Me.tabIletisimBilgileri.Size = New System.Drawing.Size(1668, 196)
        Me.tabIletisimBilgileri.Text = "&İletişim Bilgileri"
        '
        'grpFatAdr
        '
        Me.grpFatAdr.CaptionImageOptions.Image = CType(resources.GetObject("grpFatAdr.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpFatAdr.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grpFatAdr.Controls.Add(Me.txtAdresNoFat)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrIl)
        Me.grpFatAdr.Controls.Add(Me.LabelControl61)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdr1)
        Me.grpFatAdr.Controls.Add(Me.LabelControl60)
        Me.grpFatAdr.Controls.Add(Me.LabelControl54)
        Me.grpFatAdr.Controls.Add(Me.LabelControl59)
        Me.grpFatAdr.Controls.Add(Me.LabelControl55)
        Me.grpFatAdr.Controls.Add(Me.txtFatPostaKodu)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdr2)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrUlke)
        Me.grpFatAdr.Controls.Add(Me.LabelControl56)
        Me.grpFatAdr.Controls.Add(Me.LabelControl58)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdr3)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrIlce)
        Me.grpFatAdr.Controls.Add(Me.LabelControl57)
        Me.grpFatAdr.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.grpFatAdr.Location = New System.Drawing.Point(671, 14)
        Me.grpFatAdr.Name = "grpFatAdr"
        Me.grpFatAdr.Size = New System.Drawing.Size(503, 175)
        Me.grpFatAdr.TabIndex = 1
        Me.grpFatAdr.Text = "Fatura Adresi"
        '
        'txtAdresNoFat
        '
        Me.txtAdresNoFat.EnterMoveNextControl = True
        Me.txtAdresNoFat.Location = New System.Drawing.Point(97, 11)
        Me.txtAdresNoFat.MenuManager = Me.RibbonControl1
        Me.txtAdresNoFat.Name = "txtAdresNoFat"
        Me.txtAdresNoFat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtAdresNoFat.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BASITEMNO", "Name2", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BASKOD", "Name1")})
        Me.txtAdresNoFat.Properties.NullText = "Adres Seçiniz ..."
        Me.txtAdresNoFat.Properties.ShowFooter = False
        Me.txtAdresNoFat.Properties.ShowHeader = False
        Me.txtAdresNoFat.Size = New System.Drawing.Size(155, 22)
        Me.txtAdresNoFat.TabIndex = 0
        '
        'txtFatAdrIl
        '
        Me.txtFatAdrIl.EnterMoveNextControl = True
        Me.txtFatAdrIl.Location = New System.Drawing.Point(97, 140)
        Me.txtFatAdrIl.Name = "txtFatAdrIl"
        Me.txtFatAdrIl.Properties.MaxLength = 80
        Me.txtFatAdrIl.Size = New System.Drawing.Size(155, 22)
        Me.txtFatAdrIl.TabIndex = 5
        '
        'LabelControl61
        '
        Me.LabelControl61.Location = New System.Drawing.Point(32, 14)
        Me.LabelControl61.Name = "LabelControl61"
        Me.LabelControl61.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl61.TabIndex = 2000000022
        Me.LabelControl61.Text = "Adres Seçimi"
        '
        'txtFatAdr1
        '
        Me.txtFatAdr1.EnterMoveNextControl = True
        Me.txtFatAdr1.Location = New System.Drawing.Point(97, 37)
        Me.txtFatAdr1.Name = "txtFatAdr1"
        Me.txtFatAdr1.Properties.MaxLength = 80
        Me.txtFatAdr1.Size = New System.Drawing.Size(391, 22)
        Me.txtFatAdr1.TabIndex = 1
        '
        'LabelControl60
        '
        Me.LabelControl60.Location = New System.Drawing.Point(32, 40)
        Me.LabelControl60.Name = "LabelControl60"
        Me.LabelControl60.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl60.TabIndex = 2000000022
        Me.LabelControl60.Text = "Adres"
        '
        'LabelControl54
        '
        Me.LabelControl54.Location = New System.Drawing.Point(259, 119)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl54.TabIndex = 2000000022
        Me.LabelControl54.Text = "Posta Kodu"
        '
        'LabelControl59
        '
        Me.LabelControl59.Location = New System.Drawing.Point(32, 66)
        Me.LabelControl59.Name = "LabelControl59"
        Me.LabelControl59.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl59.TabIndex = 6
        Me.LabelControl59.Text = "Adres 2"
        '
        'LabelControl55
        '
        Me.LabelControl55.Location = New System.Drawing.Point(32, 118)
        Me.LabelControl55.Name = "LabelControl55"
        Me.LabelControl55.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl55.TabIndex = 9
        Me.LabelControl55.Text = "Ülke"
        '
        'txtFatPostaKodu
        '
        Me.txtFatPostaKodu.EnterMoveNextControl = True
        Me.txtFatPostaKodu.Location = New System.Drawing.Point(319, 116)
        Me.txtFatPostaKodu.Name = "txtFatPostaKodu"
        Me.txtFatPostaKodu.Properties.MaxLength = 80
        Me.txtFatPostaKodu.Size = New System.Drawing.Size(169, 22)
        Me.txtFatPostaKodu.TabIndex = 6
        '
        'txtFatAdr2
        '
        Me.txtFatAdr2.EnterMoveNextControl = True
        Me.txtFatAdr2.Location = New System.Drawing.Point(97, 63)
        Me.txtFatAdr2.Name = "txtFatAdr2"
        Me.txtFatAdr2.Properties.MaxLength = 80
        Me.txtFatAdr2.Size = New System.Drawing.Size(391, 22)
        Me.txtFatAdr2.TabIndex = 2
        '
        'txtFatAdrUlke
        '
        Me.txtFatAdrUlke.EnterMoveNextControl = True
        Me.txtFatAdrUlke.Location = New System.Drawing.Point(97, 115)
        Me.txtFatAdrUlke.Name = "txtFatAdrUlke"
        Me.txtFatAdrUlke.Properties.MaxLength = 80
        Me.txtFatAdrUlke.Size = New System.Drawing.Size(155, 22)
        Me.txtFatAdrUlke.TabIndex = 4
        '
        'LabelControl56
        '
        Me.LabelControl56.Location = New System.Drawing.Point(259, 144)
        Me.LabelControl56.Name = "LabelControl56"
        Me.LabelControl56.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl56.TabIndex = 6
        Me.LabelControl56.Text = "İlçe"
        '
        'LabelControl58
        '
        Me.LabelControl58.Location = New System.Drawing.Point(32, 92)
        Me.LabelControl58.Name = "LabelControl58"
        Me.LabelControl58.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl58.TabIndex = 7
        Me.LabelControl58.Text = "Adres 3"
        '
        'txtFatAdr3
        '
        Me.txtFatAdr3.EnterMoveNextControl = True
        Me.txtFatAdr3.Location = New System.Drawing.Point(97, 89)
        Me.txtFatAdr3.Name = "txtFatAdr3"
        Me.txtFatAdr3.Properties.MaxLength = 80
        Me.txtFatAdr3.Size = New System.Drawing.Size(391, 22)
        Me.txtFatAdr3.TabIndex = 3
        '
        'txtFatAdrIlce
        '
        Me.txtFatAdrIlce.EnterMoveNextControl = True
        Me.txtFatAdrIlce.Location = New System.Drawing.Point(319, 141)
        Me.txtFatAdrIlce.Name = "txtFatAdrIlce"
        Me.txtFatAdrIlce.Properties.MaxLength = 80
        Me.txtFatAdrIlce.Size = New System.Drawing.Size(168, 22)
        Me.txtFatAdrIlce.TabIndex = 7
        '
        'LabelControl57
        '
        Me.LabelControl57.Location = New System.Drawing.Point(32, 144)
        Me.LabelControl57.Name = "LabelControl57"
        Me.LabelControl57.Size = New System.Drawing.Size(6, 13)
        Me.LabelControl57.TabIndex = 2000000022
        Me.LabelControl57.Text = "İl"
        '
        'grpSevkAdr
        '
        Me.grpSevkAdr.CaptionImageOptions.Image = CType(resources.GetObject("grpSevkAdr.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpSevkAdr.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grpSevkAdr.Controls.Add(Me.txtPostaKodu)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl38)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl53)
        Me.grpSevkAdr.Controls.Add(Me.txtAdres3)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl42)
        Me.grpSevkAdr.Controls.Add(Me.txtAdres2)
        Me.grpSevkAdr.Controls.Add(Me.txtNakliye)
        Me.grpSevkAdr.Controls.Add(Me.txtadres)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkCarKod)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl40)
        Me.grpSevkAdr.Controls.Add(Me.txtUlke)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl36)
        Me.grpSevkAdr.Controls.Add(Me.txtIlce)
        Me.grpSevkAdr.Controls.Add(Me.txtadresyetkili)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl25)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkCarUnvan)
        Me.grpSevkAdr.Controls.Add(Me.txtIl)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl35)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl29)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl33)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl34)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl30)
        Me.grpSevkAdr.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.grpSevkAdr.Location = New System.Drawing.Point(3, 12)
        Me.grpSevkAdr.Name = "grpSevkAdr"
        Me.grpSevkAdr.Size = New System.Drawing.Size(661, 175)
        Me.grpSevkAdr.TabIndex = 0
        Me.grpSevkAdr.Text = "Sevk Adresi"
        '
        'txtPostaKodu
        '
        Me.txtPostaKodu.EnterMoveNextControl = True
        Me.txtPostaKodu.Location = New System.Drawing.Point(517, 142)
        Me.txtPostaKodu.Name = "txtPostaKodu"
        Me.txtPostaKodu.Properties.MaxLength = 80
        Me.txtPostaKodu.Size = New System.Drawing.Size(139, 22)
        Me.txtPostaKodu.TabIndex = 10
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(27, 14)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl38.TabIndex = 6
        Me.LabelControl38.Text = "Sevk Cari Kodu"
        '
        'LabelControl53
        '
        Me.LabelControl53.Location = New System.Drawing.Point(457, 146)
        Me.LabelControl53.Name = "LabelControl53"
        Me.LabelControl53.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl53.TabIndex = 2000000032
        Me.LabelControl53.Text = "Posta Kodu"
        '
        'txtAdres3
        '
        Me.txtAdres3.EnterMoveNextControl = True
        Me.txtAdres3.Location = New System.Drawing.Point(131, 140)
        Me.txtAdres3.Name = "txtAdres3"
        Me.txtAdres3.Properties.MaxLength = 80
        Me.txtAdres3.Size = New System.Drawing.Size(315, 22)
        Me.txtAdres3.TabIndex = 5
        '
        'LabelControl42
        '
        Me.LabelControl42.Location = New System.Drawing.Point(457, 39)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(34, 13)
    End Sub

End Class
