Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
        Dim EditorButtonImageOptions30 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions31 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions32 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions33 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject73 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject74 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject75 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject76 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions34 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject77 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject78 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject79 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject80 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions35 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject81 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject82 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject83 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject84 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions36 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions37 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions38 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject96 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl42.TabIndex = 2000000050
        Me.LabelControl42.Text = "Nakliye"
        Me.txtAdres2.EnterMoveNextControl = True
        Me.txtAdres2.Location = New System.Drawing.Point(131, 114)
        Me.txtAdres2.Name = "txtAdres2"
        Me.txtAdres2.Properties.MaxLength = 80
        Me.txtAdres2.Size = New System.Drawing.Size(315, 22)
        Me.txtAdres2.TabIndex = 4
        Me.txtNakliye.EnterMoveNextControl = True
        Me.txtNakliye.Location = New System.Drawing.Point(517, 37)
        Me.txtNakliye.Name = "txtNakliye"
        Me.txtNakliye.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtNakliye.Properties.Items.AddRange(New Object() {"", "Alıcı Ödemeli", "Satıcı Ödemeli"})
        Me.txtNakliye.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtNakliye.Size = New System.Drawing.Size(139, 22)
        Me.txtNakliye.TabIndex = 6
        Me.txtadres.EnterMoveNextControl = True
        Me.txtadres.Location = New System.Drawing.Point(131, 88)
        Me.txtadres.Name = "txtadres"
        Me.txtadres.Properties.MaxLength = 80
        Me.txtadres.Size = New System.Drawing.Size(315, 22)
        Me.txtadres.TabIndex = 3
        Me.txtSevkCarKod.EnterMoveNextControl = True
        Me.txtSevkCarKod.Location = New System.Drawing.Point(131, 12)
        Me.txtSevkCarKod.Name = "txtSevkCarKod"
        Me.txtSevkCarKod.Properties.AutoHeight = False
        EditorButtonImageOptions30.Image = CType(resources.GetObject("EditorButtonImageOptions30.Image"), System.Drawing.Image)
        EditorButtonImageOptions31.Image = My.Resources.Resources.depotalep
        EditorButtonImageOptions32.Image = CType(resources.GetObject("EditorButtonImageOptions32.Image"), System.Drawing.Image)
        Me.txtSevkCarKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions30, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "Kendisi", "0", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions31, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "Ambar Seçimi", "1", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions32, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "Daha Önceki Sevk Bilgileri", "2", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtSevkCarKod.Size = New System.Drawing.Size(247, 20)
        Me.txtSevkCarKod.TabIndex = 0
        Me.LabelControl40.Location = New System.Drawing.Point(27, 40)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl40.TabIndex = 5
        Me.LabelControl40.Text = "Sevk Cari Ünvanı"
        Me.txtUlke.EnterMoveNextControl = True
        Me.txtUlke.Location = New System.Drawing.Point(516, 63)
        Me.txtUlke.Name = "txtUlke"
        Me.txtUlke.Properties.MaxLength = 80
        Me.txtUlke.Size = New System.Drawing.Size(140, 22)
        Me.txtUlke.TabIndex = 7
        Me.LabelControl36.Location = New System.Drawing.Point(27, 66)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl36.TabIndex = 4
        Me.LabelControl36.Text = "Yetkili"
        Me.txtIlce.EnterMoveNextControl = True
        Me.txtIlce.Location = New System.Drawing.Point(516, 116)
        Me.txtIlce.Name = "txtIlce"
        Me.txtIlce.Properties.MaxLength = 80
        Me.txtIlce.Size = New System.Drawing.Size(140, 22)
        Me.txtIlce.TabIndex = 9
        Me.txtadresyetkili.EnterMoveNextControl = True
        Me.txtadresyetkili.Location = New System.Drawing.Point(131, 62)
        Me.txtadresyetkili.Name = "txtadresyetkili"
        Me.txtadresyetkili.Size = New System.Drawing.Size(315, 22)
        Me.txtadresyetkili.TabIndex = 2
        Me.LabelControl25.Location = New System.Drawing.Point(27, 118)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl25.TabIndex = 9
        Me.LabelControl25.Text = "Adres 2"
        Me.txtSevkCarUnvan.EnterMoveNextControl = True
        Me.txtSevkCarUnvan.Location = New System.Drawing.Point(131, 38)
        Me.txtSevkCarUnvan.Name = "txtSevkCarUnvan"
        Me.txtSevkCarUnvan.Size = New System.Drawing.Size(315, 22)
        Me.txtSevkCarUnvan.TabIndex = 1
        Me.txtIl.EnterMoveNextControl = True
        Me.txtIl.Location = New System.Drawing.Point(516, 89)
        Me.txtIl.Name = "txtIl"
        Me.txtIl.Properties.MaxLength = 80
        Me.txtIl.Size = New System.Drawing.Size(140, 22)
        Me.txtIl.TabIndex = 8
        Me.LabelControl35.Location = New System.Drawing.Point(457, 92)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(6, 13)
        Me.LabelControl35.TabIndex = 7
        Me.LabelControl35.Text = "İl"
        Me.LabelControl29.Location = New System.Drawing.Point(27, 143)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl29.TabIndex = 8
        Me.LabelControl29.Text = "Adres 3"
        Me.LabelControl33.Location = New System.Drawing.Point(457, 66)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(23, 13)
        Me.LabelControl33.TabIndex = 2
        Me.LabelControl33.Text = "Ülke "
        Me.LabelControl34.Location = New System.Drawing.Point(457, 119)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl34.TabIndex = 3
        Me.LabelControl34.Text = "İlçe"
        Me.LabelControl30.Location = New System.Drawing.Point(27, 92)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl30.TabIndex = 10
        Me.LabelControl30.Text = "Adres 1 "
        Me.GroupControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl3.Appearance.Options.UseBackColor = True
        Me.GroupControl3.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl3.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.GroupControl3.Controls.Add(Me.LabelControl52)
        Me.GroupControl3.Controls.Add(Me.txtTel3)
        Me.GroupControl3.Controls.Add(Me.txtTel)
        Me.GroupControl3.Controls.Add(Me.LabelControl18)
        Me.GroupControl3.Controls.Add(Me.LabelControl51)
        Me.GroupControl3.Controls.Add(Me.txtEposta)
        Me.GroupControl3.Controls.Add(Me.LabelControl50)
        Me.GroupControl3.Controls.Add(Me.txtTel2)
        Me.GroupControl3.GroupStyle = DevExpress.Utils.GroupStyle.Card
        Me.GroupControl3.Location = New System.Drawing.Point(1179, 12)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(336, 175)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "İletişim Bilgileri"
        Me.LabelControl52.Location = New System.Drawing.Point(38, 14)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl52.TabIndex = 2000000023
        Me.LabelControl52.Text = "Telefon 1"
        Me.txtTel3.EnterMoveNextControl = True
        Me.txtTel3.Location = New System.Drawing.Point(113, 63)
        Me.txtTel3.Name = "txtTel3"
        Me.txtTel3.Properties.MaxLength = 25
        Me.txtTel3.Size = New System.Drawing.Size(218, 22)
        Me.txtTel3.TabIndex = 2
        Me.txtTel.EnterMoveNextControl = True
        Me.txtTel.Location = New System.Drawing.Point(113, 12)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Properties.MaxLength = 25
        Me.txtTel.Size = New System.Drawing.Size(218, 22)
        Me.txtTel.TabIndex = 0
        Me.LabelControl18.Location = New System.Drawing.Point(38, 66)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl18.TabIndex = 2000000030
        Me.LabelControl18.Text = "Telefon 3"
        Me.LabelControl51.Location = New System.Drawing.Point(38, 39)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl51.TabIndex = 2000000025
        Me.LabelControl51.Text = "Telefon 2"
        Me.txtEposta.EnterMoveNextControl = True
        Me.txtEposta.Location = New System.Drawing.Point(113, 89)
        Me.txtEposta.Name = "txtEposta"
        Me.txtEposta.Properties.MaxLength = 40
        Me.txtEposta.Size = New System.Drawing.Size(218, 22)
        Me.txtEposta.TabIndex = 3
        Me.LabelControl50.Location = New System.Drawing.Point(38, 90)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl50.TabIndex = 2000000026
        Me.LabelControl50.Text = "E-Posta"
        Me.txtTel2.EnterMoveNextControl = True
        Me.txtTel2.Location = New System.Drawing.Point(113, 37)
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.Properties.MaxLength = 25
        Me.txtTel2.Size = New System.Drawing.Size(218, 22)
        Me.txtTel2.TabIndex = 1
        Me.tabTasiyiciBilgileri.Appearance.PageClient.BackColor = System.Drawing.Color.Turquoise
        Me.tabTasiyiciBilgileri.Appearance.PageClient.Options.UseBackColor = True
        Me.tabTasiyiciBilgileri.Controls.Add(Me.GroupControl7)
        Me.tabTasiyiciBilgileri.Controls.Add(Me.GroupControl4)
        Me.tabTasiyiciBilgileri.Controls.Add(Me.GroupControl2)
        Me.tabTasiyiciBilgileri.ImageOptions.Image = My.Resources.Resources.transit_16x16
        Me.tabTasiyiciBilgileri.Name = "tabTasiyiciBilgileri"
        Me.tabTasiyiciBilgileri.Size = New System.Drawing.Size(1668, 196)
        Me.tabTasiyiciBilgileri.Text = "&Taşıyıcı Bilgileri"
        Me.GroupControl7.CaptionImageOptions.Image = My.Resources.Resources.driving_16x16
        Me.GroupControl7.Controls.Add(Me.LabelControl78)
        Me.GroupControl7.Controls.Add(Me.txtAracPlaka)
        Me.GroupControl7.Location = New System.Drawing.Point(673, 4)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(269, 75)
        Me.GroupControl7.TabIndex = 2
        Me.GroupControl7.Text = "Araç Bilgisi"
        Me.LabelControl78.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl78.Name = "LabelControl78"
        Me.LabelControl78.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl78.TabIndex = 0
        Me.LabelControl78.Text = "Araç Plaka"
        Me.txtAracPlaka.Location = New System.Drawing.Point(78, 32)
        Me.txtAracPlaka.Name = "txtAracPlaka"
        Me.txtAracPlaka.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo)})
        Me.txtAracPlaka.Properties.MaxLength = 80
        Me.txtAracPlaka.Size = New System.Drawing.Size(186, 22)
        Me.txtAracPlaka.TabIndex = 0
        Me.GroupControl4.CaptionImageOptions.Image = My.Resources.Resources.user_16x16
        Me.GroupControl4.Controls.Add(Me.txtSurucuSoyadı)
        Me.GroupControl4.Controls.Add(Me.txtSurucuTcNo)
        Me.GroupControl4.Controls.Add(Me.txtSurucuAdi)
        Me.GroupControl4.Controls.Add(Me.txtSurucuKodu)
        Me.GroupControl4.Controls.Add(Me.LabelControl72)
        Me.GroupControl4.Controls.Add(Me.LabelControl73)
        Me.GroupControl4.Controls.Add(Me.LabelControl74)
        Me.GroupControl4.Controls.Add(Me.LabelControl75)
        Me.GroupControl4.Location = New System.Drawing.Point(342, 3)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(325, 166)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "Sürücü Bilgileri"
        Me.txtSurucuSoyadı.EnterMoveNextControl = True
        Me.txtSurucuSoyadı.Location = New System.Drawing.Point(120, 85)
        Me.txtSurucuSoyadı.MenuManager = Me.RibbonControl1
        Me.txtSurucuSoyadı.Name = "txtSurucuSoyadı"
        Me.txtSurucuSoyadı.Properties.MaxLength = 80
        Me.txtSurucuSoyadı.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuSoyadı.TabIndex = 2
        Me.txtSurucuTcNo.EnterMoveNextControl = True
        Me.txtSurucuTcNo.Location = New System.Drawing.Point(120, 111)
        Me.txtSurucuTcNo.Name = "txtSurucuTcNo"
        Me.txtSurucuTcNo.Properties.MaxLength = 80
        Me.txtSurucuTcNo.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuTcNo.TabIndex = 3
        Me.txtSurucuAdi.EnterMoveNextControl = True
        Me.txtSurucuAdi.Location = New System.Drawing.Point(120, 59)
        Me.txtSurucuAdi.MenuManager = Me.RibbonControl1
        Me.txtSurucuAdi.Name = "txtSurucuAdi"
        Me.txtSurucuAdi.Properties.MaxLength = 80
        Me.txtSurucuAdi.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuAdi.TabIndex = 1
        Me.txtSurucuKodu.EnterMoveNextControl = True
        Me.txtSurucuKodu.Location = New System.Drawing.Point(120, 32)
        Me.txtSurucuKodu.MenuManager = Me.RibbonControl1
        Me.txtSurucuKodu.Name = "txtSurucuKodu"
        Me.txtSurucuKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo)})
        Me.txtSurucuKodu.Properties.MaxLength = 80
        Me.txtSurucuKodu.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuKodu.TabIndex = 0
        Me.LabelControl72.Location = New System.Drawing.Point(5, 114)
        Me.LabelControl72.Name = "LabelControl72"
        Me.LabelControl72.Size = New System.Drawing.Size(101, 13)
        Me.LabelControl72.TabIndex = 0
        Me.LabelControl72.Text = "Sürücü T.C. Kimlik No"
        Me.LabelControl73.Location = New System.Drawing.Point(5, 88)
        Me.LabelControl73.Name = "LabelControl73"
        Me.LabelControl73.Size = New System.Drawing.Size(68, 13)
        Me.LabelControl73.TabIndex = 0
        Me.LabelControl73.Text = "Sürücü Soyadı"
        Me.LabelControl74.Location = New System.Drawing.Point(5, 62)
        Me.LabelControl74.Name = "LabelControl74"
        Me.LabelControl74.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl74.TabIndex = 0
        Me.LabelControl74.Text = "Sürücü Adı"
        Me.LabelControl75.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl75.Name = "LabelControl75"
        Me.LabelControl75.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl75.TabIndex = 0
        Me.LabelControl75.Text = "Sürücü Kodu"
        Me.GroupControl2.CaptionImageOptions.Image = My.Resources.Resources.transit_16x161
        Me.GroupControl2.Controls.Add(Me.txtTeslimEden)
        Me.GroupControl2.Controls.Add(Me.LabelControl70)
        Me.GroupControl2.Controls.Add(Me.txtVergiKimlikNo)
        Me.GroupControl2.Controls.Add(Me.txtTasiyiciUnvan)
        Me.GroupControl2.Controls.Add(Me.txtTasiyiciKod)
        Me.GroupControl2.Controls.Add(Me.LabelControl47)
        Me.GroupControl2.Controls.Add(Me.LabelControl28)
        Me.GroupControl2.Controls.Add(Me.LabelControl27)
        Me.GroupControl2.Controls.Add(Me.LabelControl26)
        Me.GroupControl2.Controls.Add(Me.txtVergiKimlikTipi)
        Me.GroupControl2.Location = New System.Drawing.Point(11, 3)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(325, 166)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Taşıyıcı Bilgileri"
        Me.txtTeslimEden.EnterMoveNextControl = True
        Me.txtTeslimEden.Location = New System.Drawing.Point(120, 137)
        Me.txtTeslimEden.Name = "txtTeslimEden"
        Me.txtTeslimEden.Properties.MaxLength = 80
        Me.txtTeslimEden.Size = New System.Drawing.Size(200, 22)
        Me.txtTeslimEden.TabIndex = 4
        Me.LabelControl70.Location = New System.Drawing.Point(5, 140)
        Me.LabelControl70.Name = "LabelControl70"
        Me.LabelControl70.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl70.TabIndex = 4
        Me.LabelControl70.Text = "Teslim Eden"
        Me.txtVergiKimlikNo.EnterMoveNextControl = True
        Me.txtVergiKimlikNo.Location = New System.Drawing.Point(120, 111)
        Me.txtVergiKimlikNo.Name = "txtVergiKimlikNo"
        Me.txtVergiKimlikNo.Properties.MaxLength = 80
        Me.txtVergiKimlikNo.Size = New System.Drawing.Size(200, 22)
        Me.txtVergiKimlikNo.TabIndex = 3
        Me.txtTasiyiciUnvan.EnterMoveNextControl = True
        Me.txtTasiyiciUnvan.Location = New System.Drawing.Point(120, 59)
        Me.txtTasiyiciUnvan.MenuManager = Me.RibbonControl1
        Me.txtTasiyiciUnvan.Name = "txtTasiyiciUnvan"
        Me.txtTasiyiciUnvan.Properties.MaxLength = 80
        Me.txtTasiyiciUnvan.Size = New System.Drawing.Size(200, 22)
        Me.txtTasiyiciUnvan.TabIndex = 1
        Me.txtTasiyiciKod.EnterMoveNextControl = True
        Me.txtTasiyiciKod.Location = New System.Drawing.Point(120, 32)
        Me.txtTasiyiciKod.MenuManager = Me.RibbonControl1
        Me.txtTasiyiciKod.Name = "txtTasiyiciKod"
        Me.txtTasiyiciKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo)})
        Me.txtTasiyiciKod.Properties.MaxLength = 80
        Me.txtTasiyiciKod.Size = New System.Drawing.Size(200, 22)
        Me.txtTasiyiciKod.TabIndex = 0
        Me.LabelControl47.Location = New System.Drawing.Point(5, 114)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl47.TabIndex = 0
        Me.LabelControl47.Text = "Vergi / Kimlik No"
        Me.LabelControl28.Location = New System.Drawing.Point(5, 88)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl28.TabIndex = 0
        Me.LabelControl28.Text = "Vergi / Kimlik Tipi"
        Me.LabelControl27.Location = New System.Drawing.Point(5, 62)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl27.TabIndex = 0
        Me.LabelControl27.Text = "Taşıyıcı Ünvanı"
        Me.LabelControl26.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl26.TabIndex = 0
        Me.LabelControl26.Text = "Taşıyıcı Kodu"
        Me.txtVergiKimlikTipi.EnterMoveNextControl = True
        Me.txtVergiKimlikTipi.Location = New System.Drawing.Point(120, 85)
        Me.txtVergiKimlikTipi.MenuManager = Me.RibbonControl1
        Me.txtVergiKimlikTipi.Name = "txtVergiKimlikTipi"
        Me.txtVergiKimlikTipi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtVergiKimlikTipi.Properties.Items.AddRange(New Object() {"0 - Vergi Hesap No", "1 - T.C. Kimlik No"})
        Me.txtVergiKimlikTipi.Properties.MaxLength = 80
        Me.txtVergiKimlikTipi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtVergiKimlikTipi.Size = New System.Drawing.Size(200, 22)
        Me.txtVergiKimlikTipi.TabIndex = 2
        Me.tabDuzenleme.Controls.Add(Me.LabelControl43)
        Me.tabDuzenleme.Controls.Add(Me.LabelControl44)
        Me.tabDuzenleme.Controls.Add(Me.LabelControl45)
        Me.tabDuzenleme.Controls.Add(Me.txtOnayAciklama)
        Me.tabDuzenleme.Controls.Add(Me.txtKontrolAciklama)
        Me.tabDuzenleme.Controls.Add(Me.txtHazAciklama)
        Me.tabDuzenleme.Controls.Add(Me.txtHazTar)
        Me.tabDuzenleme.Controls.Add(Me.txtKontrolTar)
        Me.tabDuzenleme.Controls.Add(Me.txtOnayTar)
        Me.tabDuzenleme.Controls.Add(Me.txtOnayKod)
        Me.tabDuzenleme.Controls.Add(Me.txtKontrolKod)
        Me.tabDuzenleme.Controls.Add(Me.txtHazKod)
        Me.tabDuzenleme.Controls.Add(Me.LabelControl46)
        Me.tabDuzenleme.Controls.Add(Me.LabelControl68)
        Me.tabDuzenleme.Controls.Add(Me.LabelControl69)
        Me.tabDuzenleme.ImageOptions.Image = CType(resources.GetObject("tabDuzenleme.ImageOptions.Image"), System.Drawing.Image)
        Me.tabDuzenleme.Name = "tabDuzenleme"
        Me.tabDuzenleme.Size = New System.Drawing.Size(1668, 196)
        Me.tabDuzenleme.Text = "&Düzenleme Bilgileri"
        Me.LabelControl43.Location = New System.Drawing.Point(463, 22)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl43.TabIndex = 74
        Me.LabelControl43.Text = "Açıklama"
        Me.LabelControl44.Location = New System.Drawing.Point(265, 22)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl44.TabIndex = 73
        Me.LabelControl44.Text = "Tarih"
        Me.LabelControl45.Location = New System.Drawing.Point(146, 22)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl45.TabIndex = 72
        Me.LabelControl45.Text = "Kod"
        Me.txtOnayAciklama.EnterMoveNextControl = True
        Me.txtOnayAciklama.Location = New System.Drawing.Point(340, 93)
        Me.txtOnayAciklama.Name = "txtOnayAciklama"
        Me.txtOnayAciklama.Properties.MaxLength = 80
        Me.txtOnayAciklama.Size = New System.Drawing.Size(287, 22)
        Me.txtOnayAciklama.TabIndex = 8
        Me.txtKontrolAciklama.EnterMoveNextControl = True
        Me.txtKontrolAciklama.Location = New System.Drawing.Point(340, 67)
        Me.txtKontrolAciklama.Name = "txtKontrolAciklama"
        Me.txtKontrolAciklama.Properties.MaxLength = 80
        Me.txtKontrolAciklama.Size = New System.Drawing.Size(287, 22)
        Me.txtKontrolAciklama.TabIndex = 5
        Me.txtHazAciklama.EnterMoveNextControl = True
        Me.txtHazAciklama.Location = New System.Drawing.Point(340, 41)
        Me.txtHazAciklama.Name = "txtHazAciklama"
        Me.txtHazAciklama.Properties.MaxLength = 80
        Me.txtHazAciklama.Size = New System.Drawing.Size(287, 22)
        Me.txtHazAciklama.TabIndex = 2
        Me.txtHazTar.EditValue = Nothing
        Me.txtHazTar.Location = New System.Drawing.Point(221, 41)
        Me.txtHazTar.Name = "txtHazTar"
        Me.txtHazTar.Properties.AutoHeight = False
        EditorButtonImageOptions33.Image = CType(resources.GetObject("EditorButtonImageOptions33.Image"), System.Drawing.Image)
        Me.txtHazTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions33, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject73, SerializableAppearanceObject74, SerializableAppearanceObject75, SerializableAppearanceObject76, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtHazTar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.False
        Me.txtHazTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtHazTar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtHazTar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtHazTar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtHazTar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtHazTar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtHazTar.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.txtHazTar.Properties.UseMaskAsDisplayFormat = True
        Me.txtHazTar.Size = New System.Drawing.Size(113, 20)
        Me.txtHazTar.TabIndex = 1
        Me.txtKontrolTar.EditValue = Nothing
        Me.txtKontrolTar.Location = New System.Drawing.Point(221, 67)
        Me.txtKontrolTar.Name = "txtKontrolTar"
        Me.txtKontrolTar.Properties.AutoHeight = False
        EditorButtonImageOptions34.Image = CType(resources.GetObject("EditorButtonImageOptions34.Image"), System.Drawing.Image)
        Me.txtKontrolTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions34, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject77, SerializableAppearanceObject78, SerializableAppearanceObject79, SerializableAppearanceObject80, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtKontrolTar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.False
        Me.txtKontrolTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtKontrolTar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtKontrolTar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtKontrolTar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtKontrolTar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtKontrolTar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtKontrolTar.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.txtKontrolTar.Properties.UseMaskAsDisplayFormat = True
        Me.txtKontrolTar.Size = New System.Drawing.Size(113, 20)
        Me.txtKontrolTar.TabIndex = 4
        Me.txtOnayTar.EditValue = Nothing
        Me.txtOnayTar.Location = New System.Drawing.Point(221, 93)
        Me.txtOnayTar.Name = "txtOnayTar"
        Me.txtOnayTar.Properties.AutoHeight = False
        EditorButtonImageOptions35.Image = CType(resources.GetObject("EditorButtonImageOptions35.Image"), System.Drawing.Image)
        Me.txtOnayTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions35, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject81, SerializableAppearanceObject82, SerializableAppearanceObject83, SerializableAppearanceObject84, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOnayTar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.False
        Me.txtOnayTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtOnayTar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtOnayTar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtOnayTar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtOnayTar.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtOnayTar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtOnayTar.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.txtOnayTar.Properties.UseMaskAsDisplayFormat = True
        Me.txtOnayTar.Size = New System.Drawing.Size(113, 20)
        Me.txtOnayTar.TabIndex = 7
        Me.txtOnayKod.EnterMoveNextControl = True
        Me.txtOnayKod.Location = New System.Drawing.Point(95, 93)
        Me.txtOnayKod.Name = "txtOnayKod"
        Me.txtOnayKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 25, True, True, False, EditorButtonImageOptions36, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOnayKod.Properties.MaxLength = 40
        Me.txtOnayKod.Size = New System.Drawing.Size(120, 22)
        Me.txtOnayKod.TabIndex = 6
        Me.txtKontrolKod.EnterMoveNextControl = True
        Me.txtKontrolKod.Location = New System.Drawing.Point(95, 67)
        Me.txtKontrolKod.Name = "txtKontrolKod"
        Me.txtKontrolKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 25, True, True, False, EditorButtonImageOptions37, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject89, SerializableAppearanceObject90, SerializableAppearanceObject91, SerializableAppearanceObject92, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtKontrolKod.Properties.MaxLength = 40
        Me.txtKontrolKod.Size = New System.Drawing.Size(120, 22)
        Me.txtKontrolKod.TabIndex = 3
        Me.txtHazKod.EnterMoveNextControl = True
        Me.txtHazKod.Location = New System.Drawing.Point(95, 41)
        Me.txtHazKod.MenuManager = Me.BarManager1
        Me.txtHazKod.Name = "txtHazKod"
        Me.txtHazKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 25, True, True, False, EditorButtonImageOptions38, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject93, SerializableAppearanceObject94, SerializableAppearanceObject95, SerializableAppearanceObject96, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtHazKod.Properties.MaxLength = 40
        Me.txtHazKod.Size = New System.Drawing.Size(120, 22)
        Me.txtHazKod.TabIndex = 0
        Me.LabelControl46.Location = New System.Drawing.Point(16, 96)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl46.TabIndex = 71
        Me.LabelControl46.Text = "Onaylayan"
        Me.LabelControl68.Location = New System.Drawing.Point(16, 70)
        Me.LabelControl68.Name = "LabelControl68"
        Me.LabelControl68.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl68.TabIndex = 70
        Me.LabelControl68.Text = "Kontrol Eden"
        Me.LabelControl69.Location = New System.Drawing.Point(16, 44)
        Me.LabelControl69.Name = "LabelControl69"
        Me.LabelControl69.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl69.TabIndex = 69
        Me.LabelControl69.Text = "Hazırlayan"
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovTar)
        Me.tabDovizBilgileri.Controls.Add(Me.GroupControl6)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl23)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovTur)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl12)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovKod)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl6)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl41)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovKur)
        Me.tabDovizBilgileri.ImageOptions.Image = My.Resources.Resources.currency_16x16
        Me.tabDovizBilgileri.Name = "tabDovizBilgileri"
        Me.tabDovizBilgileri.Size = New System.Drawing.Size(1668, 196)
        Me.tabDovizBilgileri.Text = "&Döviz Bilgileri"
        Me.txtDovTar.EditValue = Nothing
        Me.txtDovTar.EnterMoveNextControl = True
        Me.txtDovTar.Location = New System.Drawing.Point(74, 21)
        Me.txtDovTar.Name = "txtDovTar"
        Me.txtDovTar.Properties.AutoHeight = False

    End Sub

End Class
