Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
        Dim EditorButtonImageOptions50 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject97 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject98 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject99 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject100 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions51 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject101 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject102 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject103 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject104 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim EditorButtonImageOptions52 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject105 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject106 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject107 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject108 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions53 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject109 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject110 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject111 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject112 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions54 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject113 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject114 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject115 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject116 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions55 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject117 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject118 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject119 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject120 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions56 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject121 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject122 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject123 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject124 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions57 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject125 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject126 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject127 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject128 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions58 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject129 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject130 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject131 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject132 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions59 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject133 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject134 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject135 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject136 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions60 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject137 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject138 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject139 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject140 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'txtSeviyeNo
        '
        Me.txtSeviyeNo.Location = New System.Drawing.Point(102, 91)
        Me.txtSeviyeNo.Name = "txtSeviyeNo"
        Me.txtSeviyeNo.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.txtSeviyeNo.Properties.Appearance.Options.UseForeColor = True
        Me.txtSeviyeNo.Properties.ReadOnly = True
        Me.txtSeviyeNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSeviyeNo.Size = New System.Drawing.Size(150, 22)
        Me.txtSeviyeNo.TabIndex = 2000000109
        '
        'LabelControl76
        '
        Me.LabelControl76.Location = New System.Drawing.Point(617, 98)
        Me.LabelControl76.Name = "LabelControl76"
        Me.LabelControl76.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl76.TabIndex = 2000000071
        Me.LabelControl76.Text = "Cari Fiyat Listesi"
        Me.LabelControl76.Visible = False
        '
        'LabelControl71
        '
        Me.LabelControl71.Location = New System.Drawing.Point(618, 72)
        Me.LabelControl71.Name = "LabelControl71"
        Me.LabelControl71.Size = New System.Drawing.Size(88, 13)
        Me.LabelControl71.TabIndex = 2000000070
        Me.LabelControl71.Text = "Cari Satış Fiyat No"
        Me.LabelControl71.Visible = False
        '
        'checkYazdirildiMi
        '
        Me.checkYazdirildiMi.Enabled = False
        Me.checkYazdirildiMi.EnterMoveNextControl = True
        Me.checkYazdirildiMi.Location = New System.Drawing.Point(102, 147)
        Me.checkYazdirildiMi.MenuManager = Me.RibbonControl1
        Me.checkYazdirildiMi.Name = "checkYazdirildiMi"
        Me.checkYazdirildiMi.Properties.Caption = "Yazdırıldı Mı?"
        Me.checkYazdirildiMi.Size = New System.Drawing.Size(128, 20)
        Me.checkYazdirildiMi.TabIndex = 2000000108
        '
        'txtsipfisrefno
        '
        Me.txtsipfisrefno.EnterMoveNextControl = True
        Me.txtsipfisrefno.Location = New System.Drawing.Point(102, 34)
        Me.txtsipfisrefno.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsipfisrefno.Name = "txtsipfisrefno"
        Me.txtsipfisrefno.Properties.Appearance.Options.UseTextOptions = True
        Me.txtsipfisrefno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtsipfisrefno.Properties.AutoHeight = False
        EditorButtonImageOptions50.Image = CType(resources.GetObject("EditorButtonImageOptions50.Image"), System.Drawing.Image)
        EditorButtonImageOptions51.Image = CType(resources.GetObject("EditorButtonImageOptions51.Image"), System.Drawing.Image)
        Me.txtsipfisrefno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions50, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject97, SerializableAppearanceObject98, SerializableAppearanceObject99, SerializableAppearanceObject100, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions51, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject101, SerializableAppearanceObject102, SerializableAppearanceObject103, SerializableAppearanceObject104, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtsipfisrefno.Properties.ReadOnly = True
        Me.txtsipfisrefno.Size = New System.Drawing.Size(150, 21)
        Me.txtsipfisrefno.TabIndex = 2000000069
        '
        'txtCarFiyList
        '
        Me.txtCarFiyList.Location = New System.Drawing.Point(712, 95)
        Me.txtCarFiyList.Name = "txtCarFiyList"
        Me.txtCarFiyList.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtCarFiyList.Properties.Appearance.Options.UseBackColor = True
        Me.txtCarFiyList.Size = New System.Drawing.Size(150, 22)
        Me.txtCarFiyList.TabIndex = 2000000068
        Me.txtCarFiyList.Visible = False
        '
        'txtCarOtoCikFiyNo
        '
        Me.txtCarOtoCikFiyNo.EnterMoveNextControl = True
        Me.txtCarOtoCikFiyNo.Location = New System.Drawing.Point(712, 69)
        Me.txtCarOtoCikFiyNo.Name = "txtCarOtoCikFiyNo"
        Me.txtCarOtoCikFiyNo.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.txtCarOtoCikFiyNo.Properties.Appearance.Options.UseForeColor = True
        Me.txtCarOtoCikFiyNo.Properties.ReadOnly = True
        Me.txtCarOtoCikFiyNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCarOtoCikFiyNo.Size = New System.Drawing.Size(150, 22)
        ToolTipTitleItem21.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem21.Text = "Sipariş Bilgisi"
        ToolTipTitleItem22.Text = "Siparişi Görmek İçin Çift Tıklayınız ..."
        SuperToolTip7.Items.Add(ToolTipTitleItem21)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem22)
        Me.txtCarOtoCikFiyNo.SuperTip = SuperToolTip7
        Me.txtCarOtoCikFiyNo.TabIndex = 2000000022
        Me.txtCarOtoCikFiyNo.Visible = False
        '
        'txtKaynak
        '
        Me.txtKaynak.Location = New System.Drawing.Point(102, 63)
        Me.txtKaynak.MenuManager = Me.RibbonControl1
        Me.txtKaynak.Name = "txtKaynak"
        Me.txtKaynak.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtKaynak.Properties.NullText = ""
        Me.txtKaynak.Properties.ReadOnly = True
        Me.txtKaynak.Size = New System.Drawing.Size(150, 22)
        Me.txtKaynak.TabIndex = 2000000021
        '
        'LabelControl64
        '
        Me.LabelControl64.Location = New System.Drawing.Point(27, 67)
        Me.LabelControl64.Name = "LabelControl64"
        Me.LabelControl64.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl64.TabIndex = 2000000020
        Me.LabelControl64.Text = "Kaynak"
        '
        'chkiptal
        '
        Me.chkiptal.Location = New System.Drawing.Point(749, 123)
        Me.chkiptal.Name = "chkiptal"
        Me.chkiptal.Properties.Caption = "İptal"
        Me.chkiptal.Size = New System.Drawing.Size(93, 20)
        Me.chkiptal.TabIndex = 2000000003
        Me.chkiptal.Visible = False
        '
        'txtgcflag
        '
        Me.txtgcflag.EditValue = "2"
        Me.txtgcflag.EnterMoveNextControl = True
        Me.txtgcflag.Location = New System.Drawing.Point(424, 29)
        Me.txtgcflag.Name = "txtgcflag"
        Me.txtgcflag.Size = New System.Drawing.Size(93, 22)
        Me.txtgcflag.TabIndex = 2000000002
        Me.txtgcflag.Visible = False
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(27, 38)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl31.TabIndex = 11
        Me.LabelControl31.Text = "Sipariş No"
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(27, 12)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl32.TabIndex = 12
        Me.LabelControl32.Text = "Kayıt No"
        '
        'txtrefno
        '
        Me.txtrefno.EnterMoveNextControl = True
        Me.txtrefno.Location = New System.Drawing.Point(102, 9)
        Me.txtrefno.Name = "txtrefno"
        Me.txtrefno.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.txtrefno.Properties.Appearance.Options.UseForeColor = True
        Me.txtrefno.Properties.ReadOnly = True
        Me.txtrefno.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtrefno.Size = New System.Drawing.Size(150, 22)
        Me.txtrefno.TabIndex = 14
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.GridControl1)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Controls.Add(Me.StandaloneBarDockControl1)
        Me.GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.GroupStyle = CType(1, DevExpress.Utils.GroupStyle)
        Me.GroupControl1.Location = New System.Drawing.Point(0, 295)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1670, 483)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Kalem Bilgileri"
        '
        'GridControl1
        '
        Me.GridControl1.AllowDrop = True
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.AllowDrop = True
        Me.GridControl1.Location = New System.Drawing.Point(2, 47)
        Me.GridControl1.MainView = Me.TeklifGridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secstkkod, Me.secstkcins, Me.seckalite, Me.secbirim1, Me.secbirim2, Me.sectarih, Me.RepositoryItemButtonEdit1, Me.seccarpan, Me.RepositoryItemButtonEdit3, Me.securetici, Me.secBrm, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.secFiyTip, Me.secDovKod, Me.RepositoryItemDateEdit1, Me.GridDovKod, Me.secFiyatTip, Me.secBarkod, Me.secOzdesKod, Me.secBenzerKod, Me.secAlisFiyatTip, Me.SecDovTur, Me.secDepo, Me.CalcEditN2, Me.CalcEditN5, Me.secAmbalaj, Me.secPartiNo, Me.secOzkod, Me.comboUrunOzellik, Me.RepositoryItemGridLookUpEdit1, Me.secOzellikler, Me.GridtxtStkCins})
        Me.GridControl1.Size = New System.Drawing.Size(1666, 299)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TeklifGridView1})
        '
        'TeklifGridView1
        '
        Me.TeklifGridView1.ColumnPanelRowHeight = 30
        Me.TeklifGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTEKHARSTKKOD, Me.colTEKHARSTKCINS, Me.colTEKHARSTKBRM, Me.colTEKHARMIKTAR, Me.colTEKHARFIYTIP, Me.colTEKHARFIYAT, Me.colTEKHARTUTAR, Me.colTEKHARKDVYUZ, Me.colTEKHARISKYUZ1, Me.colTEKHARISKYUZ2, Me.colTEKHARISKYUZ3, Me.colTEKHARKDVTUTAR, Me.colTEKHARACIKLAMA, Me.colTEKHARACIKLAMA2, Me.colTEKHARACIKLAMA3, Me.colTEKHARTERMINTAR, Me.GridColumn14, Me.colTEKHARDOVKOD, Me.colTEKHARDOVKUR, Me.colTEKHARDOVTUTAR, Me.colTEKHARDOVFIYAT, Me.colTEKHAREN, Me.colTEKHARBOY, Me.colTEKHARAGIRLIK, Me.colTEKHARHACIM, Me.colTEKHARYUKSEKLIK, Me.colTEKHARNETFIYAT, Me.colTEKHARBARKOD, Me.colTEKHAROZDESKOD, Me.colTEKHARBENZERKOD, Me.colTEKHARMIKTAR2, Me.colTEKHARMIKTAR3, Me.colAlisFiyno, Me.colAlisFiyat, Me.colAlisDovkod, Me.colKar, Me.colTEKHARGENINDYUZ, Me.colTEKHARGENINDTOP, Me.colTEKHARKDVMATRAH, Me.colTEKHARDOVTUR, Me.colTEKHARISKYUZ4, Me.colTEKHARISKYUZ5, Me.colTEKHARISKYTUT1, Me.colTEKHARISKYTUT2, Me.colTEKHARISKYTUT3, Me.colTEKHARISKYTUT4, Me.colTEKHARISKYTUT5, Me.colTEKHARKODTIP, Me.colTEKHARDEPOKOD, Me.colTEKHARDOVNETFIYAT, Me.GridColumn1, Me.GridColumn2, Me.colTEKHARID, Me.colTEKHARSIRANO, Me.colTEKSATHARID, Me.colTEKSATID, Me.colTEKSATHARSIRANO, Me.colTEKSATTEKFISID, Me.colTEKSATSTKKOD, Me.colTEKSATSTKCINS, Me.colTEKSATSTKBRM, Me.colTEKSATMIKTAR, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.colTEKHARPARTINO, Me.COLTEKHAROZKOD, Me.colTEKHARSTKOZELLIK})
        Me.TeklifGridView1.CustomizationFormBounds = New System.Drawing.Rectangle(1329, 445, 252, 406)
        Me.TeklifGridView1.GridControl = Me.GridControl1
        Me.TeklifGridView1.Name = "TeklifGridView1"
        Me.TeklifGridView1.OptionsBehavior.SummariesIgnoreNullValues = True
        Me.TeklifGridView1.OptionsLayout.StoreAppearance = True
        Me.TeklifGridView1.OptionsLayout.StoreFormatRules = True
        Me.TeklifGridView1.OptionsMenu.ShowConditionalFormattingItem = True
        Me.TeklifGridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.TeklifGridView1.OptionsPrint.EnableAppearanceEvenRow = True
        Me.TeklifGridView1.OptionsPrint.EnableAppearanceOddRow = True
        Me.TeklifGridView1.OptionsPrint.ExpandAllDetails = True
        Me.TeklifGridView1.OptionsPrint.PrintPreview = True
        Me.TeklifGridView1.OptionsView.ColumnAutoWidth = False
        Me.TeklifGridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.TeklifGridView1.OptionsView.ShowGroupPanel = False
        '
        'colTEKHARSTKKOD
        '
        Me.colTEKHARSTKKOD.Caption = "Stok Kodu"
        Me.colTEKHARSTKKOD.ColumnEdit = Me.secstkkod
        Me.colTEKHARSTKKOD.FieldName = "TEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Name = "colTEKHARSTKKOD"
        Me.colTEKHARSTKKOD.Visible = True
        Me.colTEKHARSTKKOD.VisibleIndex = 1
        Me.colTEKHARSTKKOD.Width = 100
        '
        'secstkkod
        '
        Me.secstkkod.AutoHeight = False
        Me.secstkkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions52, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject105, SerializableAppearanceObject106, SerializableAppearanceObject107, SerializableAppearanceObject108, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secstkkod.Name = "secstkkod"
        '
        'colTEKHARSTKCINS
        '
        Me.colTEKHARSTKCINS.Caption = "Stok Cinsi"
        Me.colTEKHARSTKCINS.ColumnEdit = Me.GridtxtStkCins
        Me.colTEKHARSTKCINS.FieldName = "TEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Name = "colTEKHARSTKCINS"
        Me.colTEKHARSTKCINS.Visible = True
        Me.colTEKHARSTKCINS.VisibleIndex = 2
        Me.colTEKHARSTKCINS.Width = 86
        '
        'GridtxtStkCins
        '
        Me.GridtxtStkCins.AutoHeight = False
        Me.GridtxtStkCins.MaxLength = 80
        Me.GridtxtStkCins.Name = "GridtxtStkCins"
        '
        'colTEKHARSTKBRM
        '
        Me.colTEKHARSTKBRM.Caption = "Birim"
        Me.colTEKHARSTKBRM.ColumnEdit = Me.secBrm
        Me.colTEKHARSTKBRM.FieldName = "TEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Name = "colTEKHARSTKBRM"
        Me.colTEKHARSTKBRM.Visible = True
        Me.colTEKHARSTKBRM.VisibleIndex = 3
        Me.colTEKHARSTKBRM.Width = 61
        '
        'secBrm
        '
        Me.secBrm.AutoHeight = False
        Me.secBrm.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secBrm.Name = "secBrm"
        '
        'colTEKHARMIKTAR
        '
        Me.colTEKHARMIKTAR.Caption = "Miktar"
        Me.colTEKHARMIKTAR.FieldName = "TEKHARMIKTAR"
        Me.colTEKHARMIKTAR.Name = "colTEKHARMIKTAR"
        Me.colTEKHARMIKTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARMIKTAR", "{0:n2}")})
        Me.colTEKHARMIKTAR.Tag = "m"
        Me.colTEKHARMIKTAR.Visible = True
        Me.colTEKHARMIKTAR.VisibleIndex = 4
        Me.colTEKHARMIKTAR.Width = 58
        '
        'colTEKHARFIYTIP
        '
        Me.colTEKHARFIYTIP.Caption = "Fiyat Tipi"
        Me.colTEKHARFIYTIP.ColumnEdit = Me.secFiyatTip
        Me.colTEKHARFIYTIP.FieldName = "TEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Name = "colTEKHARFIYTIP"
        Me.colTEKHARFIYTIP.Visible = True
        Me.colTEKHARFIYTIP.VisibleIndex = 13
        Me.colTEKHARFIYTIP.Width = 93
        '
        'secFiyatTip
        '
        Me.secFiyatTip.AutoHeight = False
        EditorButtonImageOptions53.Image = My.Resources.Resources.bosale_16x16
        Me.secFiyatTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions53, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject109, SerializableAppearanceObject110, SerializableAppearanceObject111, SerializableAppearanceObject112, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secFiyatTip.DisplayFormat.FormatString = "n2"
        Me.secFiyatTip.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.secFiyatTip.EditFormat.FormatString = "n2"
        Me.secFiyatTip.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.secFiyatTip.Name = "secFiyatTip"
        '
        'colTEKHARFIYAT
        '
        Me.colTEKHARFIYAT.Caption = "Birim Fiyat"
        Me.colTEKHARFIYAT.FieldName = "TEKHARFIYAT"
        Me.colTEKHARFIYAT.Name = "colTEKHARFIYAT"
        Me.colTEKHARFIYAT.Tag = "f"
        Me.colTEKHARFIYAT.Visible = True
        Me.colTEKHARFIYAT.VisibleIndex = 14
        Me.colTEKHARFIYAT.Width = 96
        '
        'colTEKHARTUTAR
        '
        Me.colTEKHARTUTAR.Caption = "Tutar"
        Me.colTEKHARTUTAR.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARTUTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARTUTAR.FieldName = "TEKHARTUTAR"
        Me.colTEKHARTUTAR.Name = "colTEKHARTUTAR"
        Me.colTEKHARTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TEKHARTUTAR", "{0:n2}")})
        Me.colTEKHARTUTAR.Visible = True
        Me.colTEKHARTUTAR.VisibleIndex = 17
        Me.colTEKHARTUTAR.Width = 98
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit1.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.RepositoryItemTextEdit1.MaskSettings.Set("mask", "n2")
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'colTEKHARKDVYUZ
        '
        Me.colTEKHARKDVYUZ.Caption = "Kdv (%)"
        Me.colTEKHARKDVYUZ.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatString = "n0"
        Me.colTEKHARKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVYUZ.FieldName = "TEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Name = "colTEKHARKDVYUZ"
        Me.colTEKHARKDVYUZ.Visible = True
        Me.colTEKHARKDVYUZ.VisibleIndex = 18
        Me.colTEKHARKDVYUZ.Width = 78
        '
        'colTEKHARISKYUZ1
        '
        Me.colTEKHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colTEKHARISKYUZ1.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYUZ1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ1.FieldName = "TEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ1.Name = "colTEKHARISKYUZ1"
        Me.colTEKHARISKYUZ1.Visible = True
        Me.colTEKHARISKYUZ1.VisibleIndex = 21
        Me.colTEKHARISKYUZ1.Width = 89
        '
        'colTEKHARISKYUZ2
        '
        Me.colTEKHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colTEKHARISKYUZ2.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ2.FieldName = "TEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ2.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ2.Name = "colTEKHARISKYUZ2"
        Me.colTEKHARISKYUZ2.Visible = True
        Me.colTEKHARISKYUZ2.VisibleIndex = 23
        Me.colTEKHARISKYUZ2.Width = 86
        '
        'colTEKHARISKYUZ3
        '
        Me.colTEKHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colTEKHARISKYUZ3.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ3.FieldName = "TEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ3.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ3.Name = "colTEKHARISKYUZ3"
        Me.colTEKHARISKYUZ3.Visible = True
        Me.colTEKHARISKYUZ3.VisibleIndex = 25
        Me.colTEKHARISKYUZ3.Width = 87
        '
        'colTEKHARKDVTUTAR
        '
        Me.colTEKHARKDVTUTAR.Caption = "Kdv Tutarı"
        Me.colTEKHARKDVTUTAR.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARKDVTUTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARKDVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVTUTAR.FieldName = "TEKHARKDVTUTAR"
        Me.colTEKHARKDVTUTAR.Name = "colTEKHARKDVTUTAR"
        Me.colTEKHARKDVTUTAR.OptionsColumn.AllowEdit = False
        Me.colTEKHARKDVTUTAR.OptionsColumn.AllowFocus = False
        Me.colTEKHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKHARKDVTUTAR.Visible = True
        Me.colTEKHARKDVTUTAR.VisibleIndex = 19
        Me.colTEKHARKDVTUTAR.Width = 111
        '
        'colTEKHARACIKLAMA
        '
        Me.colTEKHARACIKLAMA.Caption = "Açıklama 1"
        Me.colTEKHARACIKLAMA.FieldName = "TEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Name = "colTEKHARACIKLAMA"
        Me.colTEKHARACIKLAMA.Visible = True
        Me.colTEKHARACIKLAMA.VisibleIndex = 38
        Me.colTEKHARACIKLAMA.Width = 108
        '
        'colTEKHARACIKLAMA2
        '
        Me.colTEKHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colTEKHARACIKLAMA2.FieldName = "TEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Name = "colTEKHARACIKLAMA2"
        Me.colTEKHARACIKLAMA2.Visible = True
        Me.colTEKHARACIKLAMA2.VisibleIndex = 39
        Me.colTEKHARACIKLAMA2.Width = 110
        '
        'colTEKHARACIKLAMA3
        '
        Me.colTEKHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colTEKHARACIKLAMA3.FieldName = "TEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Name = "colTEKHARACIKLAMA3"
        Me.colTEKHARACIKLAMA3.Visible = True
        Me.colTEKHARACIKLAMA3.VisibleIndex = 40
        Me.colTEKHARACIKLAMA3.Width = 119
        '
        'colTEKHARTERMINTAR
        '
        Me.colTEKHARTERMINTAR.Caption = "Termin Tarih"
        Me.colTEKHARTERMINTAR.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.colTEKHARTERMINTAR.FieldName = "TEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Name = "colTEKHARTERMINTAR"
        Me.colTEKHARTERMINTAR.Visible = True
        Me.colTEKHARTERMINTAR.VisibleIndex = 46
        Me.colTEKHARTERMINTAR.Width = 91
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "İndirim Toplamı"
        Me.GridColumn14.FieldName = "TEKHARINDTOP"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKHARDOVKOD
        '
        Me.colTEKHARDOVKOD.Caption = "Döviz Kodu"
        Me.colTEKHARDOVKOD.ColumnEdit = Me.GridDovKod
        Me.colTEKHARDOVKOD.FieldName = "TEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Name = "colTEKHARDOVKOD"
        Me.colTEKHARDOVKOD.Visible = True
        Me.colTEKHARDOVKOD.VisibleIndex = 31
        Me.colTEKHARDOVKOD.Width = 111
        '
        'GridDovKod
        '
        Me.GridDovKod.AutoHeight = False
        EditorButtonImageOptions54.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.GridDovKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions54, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject113, SerializableAppearanceObject114, SerializableAppearanceObject115, SerializableAppearanceObject116, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.GridDovKod.Name = "GridDovKod"
        '
        'colTEKHARDOVKUR
        '
        Me.colTEKHARDOVKUR.Caption = "Döviz Kuru"
        Me.colTEKHARDOVKUR.ColumnEdit = Me.CalcEditN5
        Me.colTEKHARDOVKUR.DisplayFormat.FormatString = "n5"
        Me.colTEKHARDOVKUR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVKUR.FieldName = "TEKHARDOVKUR"
        Me.colTEKHARDOVKUR.Name = "colTEKHARDOVKUR"
        Me.colTEKHARDOVKUR.Visible = True
        Me.colTEKHARDOVKUR.VisibleIndex = 33
        Me.colTEKHARDOVKUR.Width = 107
        '
        'CalcEditN5
        '
        Me.CalcEditN5.AutoHeight = False
        Me.CalcEditN5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CalcEditN5.DisplayFormat.FormatString = "n5"
        Me.CalcEditN5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CalcEditN5.EditFormat.FormatString = "n5"
        Me.CalcEditN5.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CalcEditN5.MaskSettings.Set("mask", "n5")
        Me.CalcEditN5.Name = "CalcEditN5"
        Me.CalcEditN5.UseMaskAsDisplayFormat = True
        '
        'colTEKHARDOVTUTAR
        '
        Me.colTEKHARDOVTUTAR.Caption = "Döviz Tutarı"
        Me.colTEKHARDOVTUTAR.DisplayFormat.FormatString = "n2"
        Me.colTEKHARDOVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVTUTAR.FieldName = "TEKHARDOVTUTAR"
        Me.colTEKHARDOVTUTAR.Name = "colTEKHARDOVTUTAR"
        Me.colTEKHARDOVTUTAR.Visible = True
        Me.colTEKHARDOVTUTAR.VisibleIndex = 36
        Me.colTEKHARDOVTUTAR.Width = 100
        '
        'colTEKHARDOVFIYAT
        '
        Me.colTEKHARDOVFIYAT.AppearanceCell.Options.UseBackColor = True
        Me.colTEKHARDOVFIYAT.Caption = "Döviz Fiyatı"
        Me.colTEKHARDOVFIYAT.ColumnEdit = Me.CalcEditN2
        Me.colTEKHARDOVFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARDOVFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARDOVFIYAT.FieldName = "TEKHARDOVFIYAT"
        Me.colTEKHARDOVFIYAT.Name = "colTEKHARDOVFIYAT"
        Me.colTEKHARDOVFIYAT.Visible = True
        Me.colTEKHARDOVFIYAT.VisibleIndex = 34
        Me.colTEKHARDOVFIYAT.Width = 155
        '
        'CalcEditN2
        '
        Me.CalcEditN2.AutoHeight = False
        EditorButtonImageOptions55.Image = My.Resources.Resources.calculatenow_16x16
        Me.CalcEditN2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions55, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject117, SerializableAppearanceObject118, SerializableAppearanceObject119, SerializableAppearanceObject120, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.CalcEditN2.DisplayFormat.FormatString = "n2"
        Me.CalcEditN2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CalcEditN2.EditFormat.FormatString = "n2"
        Me.CalcEditN2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CalcEditN2.MaskSettings.Set("mask", "n2")
        Me.CalcEditN2.Name = "CalcEditN2"
        Me.CalcEditN2.UseMaskAsDisplayFormat = True
        '
        'colTEKHAREN
        '
        Me.colTEKHAREN.Caption = "En"
        Me.colTEKHAREN.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHAREN.FieldName = "TEKHAREN"
        Me.colTEKHAREN.Name = "colTEKHAREN"
        Me.colTEKHAREN.Visible = True
        Me.colTEKHAREN.VisibleIndex = 47
        Me.colTEKHAREN.Width = 71
        '
        'colTEKHARBOY
        '
        Me.colTEKHARBOY.Caption = "Boy"
        Me.colTEKHARBOY.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARBOY.FieldName = "TEKHARBOY"
        Me.colTEKHARBOY.Name = "colTEKHARBOY"
        Me.colTEKHARBOY.Visible = True
        Me.colTEKHARBOY.VisibleIndex = 48
        Me.colTEKHARBOY.Width = 95
        '
        'colTEKHARAGIRLIK
        '
        Me.colTEKHARAGIRLIK.Caption = "Ağırlık"
        Me.colTEKHARAGIRLIK.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARAGIRLIK.FieldName = "TEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Name = "colTEKHARAGIRLIK"
        Me.colTEKHARAGIRLIK.Visible = True
        Me.colTEKHARAGIRLIK.VisibleIndex = 49
        Me.colTEKHARAGIRLIK.Width = 90
        '
        'colTEKHARHACIM
        '
        Me.colTEKHARHACIM.Caption = "Hacim"
        Me.colTEKHARHACIM.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARHACIM.FieldName = "TEKHARHACIM"
        Me.colTEKHARHACIM.Name = "colTEKHARHACIM"
        Me.colTEKHARHACIM.Visible = True
        Me.colTEKHARHACIM.VisibleIndex = 50
        Me.colTEKHARHACIM.Width = 99
        '
        'colTEKHARYUKSEKLIK
        '
        Me.colTEKHARYUKSEKLIK.Caption = "Yükseklik"
        Me.colTEKHARYUKSEKLIK.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARYUKSEKLIK.FieldName = "TEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Name = "colTEKHARYUKSEKLIK"
        Me.colTEKHARYUKSEKLIK.Visible = True
        Me.colTEKHARYUKSEKLIK.VisibleIndex = 51
        Me.colTEKHARYUKSEKLIK.Width = 87
        '
        'colTEKHARNETFIYAT
        '
        Me.colTEKHARNETFIYAT.Caption = "Net Fiyat"
        Me.colTEKHARNETFIYAT.ColumnEdit = Me.CalcEditN2
        Me.colTEKHARNETFIYAT.DisplayFormat.FormatString = "n2"
        Me.colTEKHARNETFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARNETFIYAT.FieldName = "TEKHARNETFIYAT"
        Me.colTEKHARNETFIYAT.Name = "colTEKHARNETFIYAT"
        Me.colTEKHARNETFIYAT.OptionsColumn.AllowEdit = False
        Me.colTEKHARNETFIYAT.Tag = "f"
        Me.colTEKHARNETFIYAT.Visible = True
        Me.colTEKHARNETFIYAT.VisibleIndex = 16
        Me.colTEKHARNETFIYAT.Width = 131
        '
        'colTEKHARBARKOD
        '
        Me.colTEKHARBARKOD.Caption = "Barkod"
        Me.colTEKHARBARKOD.ColumnEdit = Me.secBarkod
        Me.colTEKHARBARKOD.FieldName = "TEKHARBARKOD"
        Me.colTEKHARBARKOD.Name = "colTEKHARBARKOD"
        Me.colTEKHARBARKOD.Visible = True
        Me.colTEKHARBARKOD.VisibleIndex = 43
        Me.colTEKHARBARKOD.Width = 80
        '
        'secBarkod
        '
        Me.secBarkod.AutoHeight = False
        Me.secBarkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(1, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions56, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject121, SerializableAppearanceObject122, SerializableAppearanceObject123, SerializableAppearanceObject124, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secBarkod.Name = "secBarkod"
        '
        'colTEKHAROZDESKOD
        '
        Me.colTEKHAROZDESKOD.Caption = "Özdeş Kod"
        Me.colTEKHAROZDESKOD.ColumnEdit = Me.secOzdesKod
        Me.colTEKHAROZDESKOD.FieldName = "TEKHAROZDESKOD"
        Me.colTEKHAROZDESKOD.Name = "colTEKHAROZDESKOD"
        Me.colTEKHAROZDESKOD.Visible = True
        Me.colTEKHAROZDESKOD.VisibleIndex = 44
        Me.colTEKHAROZDESKOD.Width = 96
        '
        'secOzdesKod
        '
        Me.secOzdesKod.AutoHeight = False
        Me.secOzdesKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(1, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions57, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject125, SerializableAppearanceObject126, SerializableAppearanceObject127, SerializableAppearanceObject128, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secOzdesKod.Name = "secOzdesKod"
        '
        'colTEKHARBENZERKOD
        '
        Me.colTEKHARBENZERKOD.Caption = "Benzer Kod"
        Me.colTEKHARBENZERKOD.ColumnEdit = Me.secBenzerKod
        Me.colTEKHARBENZERKOD.FieldName = "TEKHARBENZERKOD"
        Me.colTEKHARBENZERKOD.Name = "colTEKHARBENZERKOD"
        Me.colTEKHARBENZERKOD.Visible = True
        Me.colTEKHARBENZERKOD.VisibleIndex = 45
        Me.colTEKHARBENZERKOD.Width = 117
        '
        'secBenzerKod
        '
        Me.secBenzerKod.AutoHeight = False
        Me.secBenzerKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(1, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions58, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject129, SerializableAppearanceObject130, SerializableAppearanceObject131, SerializableAppearanceObject132, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secBenzerKod.Name = "secBenzerKod"
        '
        'colTEKHARMIKTAR2
        '
        Me.colTEKHARMIKTAR2.Caption = "Miktar 2"
        Me.colTEKHARMIKTAR2.FieldName = "TEKHARMIKTAR2"
        Me.colTEKHARMIKTAR2.Name = "colTEKHARMIKTAR2"
        Me.colTEKHARMIKTAR2.Tag = "m"
        Me.colTEKHARMIKTAR2.Visible = True
        Me.colTEKHARMIKTAR2.VisibleIndex = 5
        Me.colTEKHARMIKTAR2.Width = 72
        '
        'colTEKHARMIKTAR3
        '
        Me.colTEKHARMIKTAR3.Caption = "Miktar 3"
        Me.colTEKHARMIKTAR3.FieldName = "TEKHARMIKTAR3"
        Me.colTEKHARMIKTAR3.Name = "colTEKHARMIKTAR3"
        Me.colTEKHARMIKTAR3.Tag = "m"
        Me.colTEKHARMIKTAR3.Visible = True
        Me.colTEKHARMIKTAR3.VisibleIndex = 6
        Me.colTEKHARMIKTAR3.Width = 91
        '
        'colAlisFiyno
        '
        Me.colAlisFiyno.Caption = "Alış Fiyat No"
        Me.colAlisFiyno.ColumnEdit = Me.secAlisFiyatTip
        Me.colAlisFiyno.FieldName = "TEKHARALISFIYNO"
        Me.colAlisFiyno.Name = "colAlisFiyno"
        Me.colAlisFiyno.Visible = True
        Me.colAlisFiyno.VisibleIndex = 10
        Me.colAlisFiyno.Width = 80
        '
        'secAlisFiyatTip
        '
        Me.secAlisFiyatTip.AutoHeight = False
        EditorButtonImageOptions59.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), System.Drawing.Image)
        Me.secAlisFiyatTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions59, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject133, SerializableAppearanceObject134, SerializableAppearanceObject135, SerializableAppearanceObject136, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secAlisFiyatTip.Name = "secAlisFiyatTip"
        '
        'colAlisFiyat
        '
        Me.colAlisFiyat.Caption = "Alış Fiyatı"
        Me.colAlisFiyat.ColumnEdit = Me.CalcEditN2
        Me.colAlisFiyat.DisplayFormat.FormatString = "n2"
        Me.colAlisFiyat.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colAlisFiyat.FieldName = "TEKHARALISFIYAT"
        Me.colAlisFiyat.Name = "colAlisFiyat"
        Me.colAlisFiyat.Tag = "f"
        Me.colAlisFiyat.Visible = True
        Me.colAlisFiyat.VisibleIndex = 11
        Me.colAlisFiyat.Width = 77
        '
        'colAlisDovkod
        '
        Me.colAlisDovkod.Caption = "Alış Döviz Kodu"
        Me.colAlisDovkod.ColumnEdit = Me.GridDovKod
        Me.colAlisDovkod.FieldName = "TEKHARALISDOVKOD"
        Me.colAlisDovkod.Name = "colAlisDovkod"
        Me.colAlisDovkod.Visible = True
        Me.colAlisDovkod.VisibleIndex = 12
        Me.colAlisDovkod.Width = 111
        '
        'colKar
        '
        Me.colKar.Caption = "Kar (%)"
        Me.colKar.ColumnEdit = Me.CalcEditN2
        Me.colKar.DisplayFormat.FormatString = "n2"
        Me.colKar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKar.FieldName = "TEKHARKARYUZ"
        Me.colKar.Name = "colKar"
        Me.colKar.Visible = True
        Me.colKar.VisibleIndex = 15
        Me.colKar.Width = 87
        '
        'colTEKHARGENINDYUZ
        '
        Me.colTEKHARGENINDYUZ.Caption = "Genel İskonto (%)"
        Me.colTEKHARGENINDYUZ.DisplayFormat.FormatString = "n2"
        Me.colTEKHARGENINDYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARGENINDYUZ.FieldName = "TEKHARGENINDYUZ"
        Me.colTEKHARGENINDYUZ.Name = "colTEKHARGENINDYUZ"
        Me.colTEKHARGENINDYUZ.OptionsColumn.AllowEdit = False
        Me.colTEKHARGENINDYUZ.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKHARGENINDTOP
        '
        Me.colTEKHARGENINDTOP.Caption = "Genel İndirim Tutarı"
        Me.colTEKHARGENINDTOP.DisplayFormat.FormatString = "n2"
        Me.colTEKHARGENINDTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARGENINDTOP.FieldName = "TEKHARGENINDTOP"
        Me.colTEKHARGENINDTOP.Name = "colTEKHARGENINDTOP"
        Me.colTEKHARGENINDTOP.OptionsColumn.AllowEdit = False
        Me.colTEKHARGENINDTOP.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKHARKDVMATRAH
        '
        Me.colTEKHARKDVMATRAH.Caption = "Kdv Matrahı"
        Me.colTEKHARKDVMATRAH.DisplayFormat.FormatString = "n2"
        Me.colTEKHARKDVMATRAH.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARKDVMATRAH.FieldName = "TEKHARKDVMATRAH"
        Me.colTEKHARKDVMATRAH.Name = "colTEKHARKDVMATRAH"
        Me.colTEKHARKDVMATRAH.OptionsColumn.AllowEdit = False
        Me.colTEKHARKDVMATRAH.Visible = True
        Me.colTEKHARKDVMATRAH.VisibleIndex = 20
        Me.colTEKHARKDVMATRAH.Width = 119
        '
        'colTEKHARDOVTUR
        '
        Me.colTEKHARDOVTUR.Caption = "Döviz Türü"
        Me.colTEKHARDOVTUR.ColumnEdit = Me.SecDovTur
        Me.colTEKHARDOVTUR.FieldName = "TEKHARDOVTUR"
        Me.colTEKHARDOVTUR.Name = "colTEKHARDOVTUR"
        Me.colTEKHARDOVTUR.Visible = True
        Me.colTEKHARDOVTUR.VisibleIndex = 32
        Me.colTEKHARDOVTUR.Width = 104
        '
        'SecDovTur
        '
        Me.SecDovTur.AutoHeight = False
        Me.SecDovTur.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions60, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject137, SerializableAppearanceObject138, SerializableAppearanceObject139, SerializableAppearanceObject140, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.SecDovTur.Name = "SecDovTur"
        '
        'colTEKHARISKYUZ4
        '
        Me.colTEKHARISKYUZ4.Caption = "İsk.4 (%)"
        Me.colTEKHARISKYUZ4.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYUZ4.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ4.FieldName = "TEKHARISKYUZ4"
        Me.colTEKHARISKYUZ4.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ4.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ4.Name = "colTEKHARISKYUZ4"
        Me.colTEKHARISKYUZ4.Visible = True
        Me.colTEKHARISKYUZ4.VisibleIndex = 27
        Me.colTEKHARISKYUZ4.Width = 86
        '
        'colTEKHARISKYUZ5
        '
        Me.colTEKHARISKYUZ5.Caption = "İsk.5 (%)"
        Me.colTEKHARISKYUZ5.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYUZ5.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ5.FieldName = "TEKHARISKYUZ5"
        Me.colTEKHARISKYUZ5.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYUZ5.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYUZ5.Name = "colTEKHARISKYUZ5"
        Me.colTEKHARISKYUZ5.Visible = True
        Me.colTEKHARISKYUZ5.VisibleIndex = 29
        Me.colTEKHARISKYUZ5.Width = 71
        '
        'colTEKHARISKYTUT1
        '
        Me.colTEKHARISKYTUT1.Caption = "İsk.1 (Tutar)"
        Me.colTEKHARISKYTUT1.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYTUT1.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT1.FieldName = "TEKHARISKYTUT1"
        Me.colTEKHARISKYTUT1.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT1.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT1.Name = "colTEKHARISKYTUT1"
        Me.colTEKHARISKYTUT1.Visible = True
        Me.colTEKHARISKYTUT1.VisibleIndex = 22
        Me.colTEKHARISKYTUT1.Width = 129
        '
        'colTEKHARISKYTUT2
        '
        Me.colTEKHARISKYTUT2.Caption = "İsk.2 (Tutar)"
    End Sub

End Class
