Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
        Dim EditorButtonImageOptions39 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject174 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject175 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject176 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject177 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ButtonImageOptions37 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions40 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject178 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject179 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject180 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject181 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions41 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject182 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject183 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject184 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject185 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions42 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject186 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject187 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject188 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject189 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions43 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject190 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject191 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject192 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject193 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions44 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject194 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject195 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject196 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject197 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions45 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject198 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject199 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject200 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject201 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions46 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject202 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject203 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject204 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject205 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions47 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject206 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject207 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject208 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject209 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions48 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject210 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject211 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject212 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject213 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions49 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject214 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject215 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject216 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject217 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        ' 
        ' txtDovTar
        ' 
        EditorButtonImageOptions39.Image = CType(resources.GetObject("EditorButtonImageOptions39.Image"), Image)
        txtDovTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions39, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject174, SerializableAppearanceObject175, SerializableAppearanceObject176, SerializableAppearanceObject177, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtDovTar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDovTar.Size = New Size(130, 20)
        txtDovTar.TabIndex = 0
        ' 
        ' GroupControl6
        ' 
        GroupControl6.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl6.CaptionImageOptions.Image"), Image)
        GroupControl6.Controls.Add(GridControl2)
        ButtonImageOptions37.Image = My.Resources.Resources.exportfile_16x162
        GroupControl6.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Dışa Ver", True, ButtonImageOptions37, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        GroupControl6.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        GroupControl6.GroupStyle = DevExpress.Utils.GroupStyle.Light
        GroupControl6.Location = New Point(210, 14)
        GroupControl6.Name = "GroupControl6"
        GroupControl6.Size = New Size(368, 168)
        GroupControl6.TabIndex = 2000000054
        GroupControl6.Text = "Döviz Bilgileri"
        ' 
        ' GridControl2
        ' 
        GridControl2.Dock = DockStyle.Fill
        GridControl2.Location = New Point(0, 24)
        GridControl2.MainView = GridView2
        GridControl2.Name = "GridControl2"
        GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemButtonEdit2, RepositoryItemButtonEdit4, RepositoryItemLookUpEdit1, RepositoryItemLookUpEdit2, RepositoryItemLookUpEdit3, RepositoryItemDateEdit3, RepositoryItemButtonEdit7, RepositoryItemComboBox2, RepositoryItemButtonEdit8, RepositoryItemLookUpEdit4, RepositoryItemComboBox1, RepositoryItemTextEdit3, RepositoryItemTextEdit4, RepositoryItemButtonEdit5, RepositoryItemButtonEdit9, RepositoryItemButtonEdit10, RepositoryItemDateEdit2, RepositoryItemButtonEdit6})
        GridControl2.Size = New Size(368, 144)
        GridControl2.TabIndex = 0
        GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {GridView2})
        ' 
        ' GridView2
        ' 
        GridView2.Appearance.HeaderPanel.Font = New Font("Calibri", 9.0F, FontStyle.Bold)
        GridView2.Appearance.HeaderPanel.ForeColor = Color.MediumBlue
        GridView2.Appearance.HeaderPanel.Options.UseFont = True
        GridView2.Appearance.HeaderPanel.Options.UseForeColor = True
        GridView2.Appearance.HeaderPanel.Options.UseTextOptions = True
        GridView2.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        GridView2.Appearance.OddRow.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        GridView2.Appearance.OddRow.BackColor2 = Color.FromArgb(CByte(192), CByte(192), CByte(255))
        GridView2.Appearance.OddRow.Options.UseBackColor = True
        GridView2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        GridView2.ColumnPanelRowHeight = 25
        GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {GridColumn29, GridColumn35, colDovKod, colDovkur, colDovTutar})
        GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        GridView2.GridControl = GridControl2
        GridView2.IndicatorWidth = 40
        GridView2.Name = "GridView2"
        GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        GridView2.OptionsBehavior.Editable = False
        GridView2.OptionsCustomization.AllowFilter = False
        GridView2.OptionsCustomization.AllowGroup = False
        GridView2.OptionsCustomization.AllowSort = False
        GridView2.OptionsFind.AllowFindPanel = False
        GridView2.OptionsMenu.EnableColumnMenu = False
        GridView2.OptionsMenu.EnableGroupPanelMenu = False
        GridView2.OptionsNavigation.EnterMoveNextColumn = True
        GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        GridView2.OptionsView.ColumnAutoWidth = False
        GridView2.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.True
        GridView2.OptionsView.EnableAppearanceOddRow = True
        GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        GridView2.OptionsView.ShowGroupPanel = False
        GridView2.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
        GridView2.OptionsView.ShowIndicator = False
        GridView2.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
        GridView2.RowSeparatorHeight = 1
        ' 
        ' GridColumn29
        ' 
        GridColumn29.Caption = "Kdv Tutarı"
        GridColumn29.ColumnEdit = RepositoryItemTextEdit3
        GridColumn29.DisplayFormat.FormatString = "n2"
        GridColumn29.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn29.FieldName = "TEKHARKDVTUTAR"
        GridColumn29.Name = "GridColumn29"
        GridColumn29.OptionsColumn.AllowEdit = False
        GridColumn29.OptionsColumn.AllowFocus = False
        GridColumn29.OptionsColumn.ShowInCustomizationForm = False
        ' 
        ' RepositoryItemTextEdit3
        ' 
        RepositoryItemTextEdit3.AutoHeight = False
        RepositoryItemTextEdit3.DisplayFormat.FormatString = "n0"
        RepositoryItemTextEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit3.EditFormat.FormatString = "n0"
        RepositoryItemTextEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit3.Mask.UseMaskAsDisplayFormat = True
        RepositoryItemTextEdit3.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        RepositoryItemTextEdit3.MaskSettings.Set("mask", "n2")
        RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        ' 
        ' GridColumn35
        ' 
        GridColumn35.FieldName = "TEKHARINDTOP"
        GridColumn35.Name = "GridColumn35"
        GridColumn35.OptionsColumn.ShowInCustomizationForm = False
        ' 
        ' colDovKod
        ' 
        colDovKod.AppearanceCell.BackColor = Color.Transparent
        colDovKod.AppearanceCell.BackColor2 = Color.Transparent
        colDovKod.AppearanceCell.Options.UseBackColor = True
        colDovKod.AppearanceHeader.ForeColor = Color.MediumBlue
        colDovKod.AppearanceHeader.Options.UseForeColor = True
        colDovKod.Caption = "Döviz Kodu"
        colDovKod.ColumnEdit = RepositoryItemButtonEdit6
        colDovKod.FieldName = "TEKHARDOVKOD"
        colDovKod.Name = "colDovKod"
        colDovKod.Visible = True
        colDovKod.VisibleIndex = 0
        colDovKod.Width = 108
        ' 
        ' RepositoryItemButtonEdit6
        ' 
        RepositoryItemButtonEdit6.AutoHeight = False
        EditorButtonImageOptions40.Image = CType(resources.GetObject("EditorButtonImageOptions40.Image"), Image)
        RepositoryItemButtonEdit6.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions40, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject178, SerializableAppearanceObject179, SerializableAppearanceObject180, SerializableAppearanceObject181, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit6.Name = "RepositoryItemButtonEdit6"
        ' 
        ' colDovkur
        ' 
        colDovkur.AppearanceCell.BackColor = Color.Transparent
        colDovkur.AppearanceCell.BackColor2 = Color.Transparent
        colDovkur.AppearanceCell.Options.UseBackColor = True
        colDovkur.AppearanceHeader.ForeColor = Color.MediumBlue
        colDovkur.AppearanceHeader.Options.UseForeColor = True
        colDovkur.Caption = "Döviz Kuru"
        colDovkur.DisplayFormat.FormatString = "n2"
        colDovkur.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colDovkur.FieldName = "TEKHARDOVKUR"
        colDovkur.Name = "colDovkur"
        colDovkur.Visible = True
        colDovkur.VisibleIndex = 1
        colDovkur.Width = 92
        ' 
        ' colDovTutar
        ' 
        colDovTutar.AppearanceCell.BackColor = Color.Transparent
        colDovTutar.AppearanceCell.BackColor2 = Color.Transparent
        colDovTutar.AppearanceCell.Options.UseBackColor = True
        colDovTutar.AppearanceHeader.ForeColor = Color.MediumBlue
        colDovTutar.AppearanceHeader.Options.UseForeColor = True
        colDovTutar.Caption = "Döviz Tutarı"
        colDovTutar.DisplayFormat.FormatString = "n2"
        colDovTutar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colDovTutar.FieldName = "TEKHARDOVTUTAR"
        colDovTutar.Name = "colDovTutar"
        colDovTutar.Visible = True
        colDovTutar.VisibleIndex = 2
        colDovTutar.Width = 123
        ' 
        ' RepositoryItemButtonEdit2
        ' 
        RepositoryItemButtonEdit2.AutoHeight = False
        RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, True, False, EditorButtonImageOptions41, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject182, SerializableAppearanceObject183, SerializableAppearanceObject184, SerializableAppearanceObject185, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        ' 
        ' RepositoryItemButtonEdit4
        ' 
        RepositoryItemButtonEdit4.AutoHeight = False
        RepositoryItemButtonEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit4.Name = "RepositoryItemButtonEdit4"
        ' 
        ' RepositoryItemLookUpEdit1
        ' 
        RepositoryItemLookUpEdit1.AutoHeight = False
        RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        RepositoryItemLookUpEdit1.NullText = ""
        RepositoryItemLookUpEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        ' 
        ' RepositoryItemLookUpEdit2
        ' 
        RepositoryItemLookUpEdit2.AutoHeight = False
        RepositoryItemLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        RepositoryItemLookUpEdit2.NullText = ""
        ' 
        ' RepositoryItemLookUpEdit3
        ' 
        RepositoryItemLookUpEdit3.AutoHeight = False
        RepositoryItemLookUpEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit3.Name = "RepositoryItemLookUpEdit3"
        ' 
        ' RepositoryItemDateEdit3
        ' 
        RepositoryItemDateEdit3.AutoHeight = False
        RepositoryItemDateEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right)})
        RepositoryItemDateEdit3.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateEdit3.Name = "RepositoryItemDateEdit3"
        ' 
        ' RepositoryItemButtonEdit7
        ' 
        RepositoryItemButtonEdit7.AutoHeight = False
        RepositoryItemButtonEdit7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit7.Name = "RepositoryItemButtonEdit7"
        ' 
        ' RepositoryItemComboBox2
        ' 
        RepositoryItemComboBox2.AutoHeight = False
        RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemComboBox2.Items.AddRange(New Object() {"", "X1", "X2", "X3", "X4"})
        RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        ' 
        ' RepositoryItemButtonEdit8
        ' 
        RepositoryItemButtonEdit8.AutoHeight = False
        RepositoryItemButtonEdit8.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit8.DisplayFormat.FormatString = "d"
        RepositoryItemButtonEdit8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        RepositoryItemButtonEdit8.EditFormat.FormatString = "d"
        RepositoryItemButtonEdit8.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        RepositoryItemButtonEdit8.Name = "RepositoryItemButtonEdit8"
        ' 
        ' RepositoryItemLookUpEdit4
        ' 
        RepositoryItemLookUpEdit4.AutoHeight = False
        RepositoryItemLookUpEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit4.Name = "RepositoryItemLookUpEdit4"
        RepositoryItemLookUpEdit4.NullText = ""
        RepositoryItemLookUpEdit4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        ' 
        ' RepositoryItemComboBox1
        ' 
        RepositoryItemComboBox1.AutoHeight = False
        RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        ' 
        ' RepositoryItemTextEdit4
        ' 
        RepositoryItemTextEdit4.AutoHeight = False
        RepositoryItemTextEdit4.DisplayFormat.FormatString = "n0"
        RepositoryItemTextEdit4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit4.EditFormat.FormatString = "n0"
        RepositoryItemTextEdit4.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit4.Mask.UseMaskAsDisplayFormat = True
        RepositoryItemTextEdit4.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        RepositoryItemTextEdit4.MaskSettings.Set("mask", "n0")
        RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        ' 
        ' RepositoryItemButtonEdit5
        ' 
        RepositoryItemButtonEdit5.AutoHeight = False
        RepositoryItemButtonEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions42, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject186, SerializableAppearanceObject187, SerializableAppearanceObject188, SerializableAppearanceObject189, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit5.Name = "RepositoryItemButtonEdit5"
        ' 
        ' RepositoryItemButtonEdit9
        ' 
        RepositoryItemButtonEdit9.AutoHeight = False
        RepositoryItemButtonEdit9.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 25, True, True, False, EditorButtonImageOptions43, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject190, SerializableAppearanceObject191, SerializableAppearanceObject192, SerializableAppearanceObject193, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit9.MaxLength = 10
        RepositoryItemButtonEdit9.Name = "RepositoryItemButtonEdit9"
        ' 
        ' RepositoryItemButtonEdit10
        ' 
        RepositoryItemButtonEdit10.AutoHeight = False
        RepositoryItemButtonEdit10.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit10.Name = "RepositoryItemButtonEdit10"
        ' 
        ' RepositoryItemDateEdit2
        ' 
        RepositoryItemDateEdit2.AutoHeight = False
        RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        ' 
        ' LabelControl23
        ' 
        LabelControl23.Location = New Point(10, 24)
        LabelControl23.Name = "LabelControl23"
        LabelControl23.Size = New Size(24, 13)
        LabelControl23.TabIndex = 2000000053
        LabelControl23.Text = "Tarih"
        ' 
        ' txtDovTur
        ' 
        txtDovTur.EnterMoveNextControl = True
        txtDovTur.Location = New Point(74, 73)
        txtDovTur.MenuManager = BarManager1
        txtDovTur.Name = "txtDovTur"
        txtDovTur.Properties.AutoHeight = False
        EditorButtonImageOptions44.Image = My.Resources.Resources.apply_16x161
        txtDovTur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 23, True, True, False, EditorButtonImageOptions45, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject194, SerializableAppearanceObject195, SerializableAppearanceObject196, SerializableAppearanceObject197, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions44, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Shift Or Keys.Alt), SerializableAppearanceObject198, SerializableAppearanceObject199, SerializableAppearanceObject200, SerializableAppearanceObject201, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovTur.Size = New Size(130, 20)
        txtDovTur.TabIndex = 2
        ' 
        ' LabelControl12
        ' 
        LabelControl12.Location = New Point(10, 76)
        LabelControl12.Name = "LabelControl12"
        LabelControl12.Size = New Size(51, 13)
        LabelControl12.TabIndex = 2000000052
        LabelControl12.Text = "Döviz Türü"
        ' 
        ' txtDovKod
        ' 
        txtDovKod.EnterMoveNextControl = True
        txtDovKod.Location = New Point(74, 47)
        txtDovKod.MenuManager = BarManager1
        txtDovKod.Name = "txtDovKod"
        txtDovKod.Properties.AutoHeight = False
        EditorButtonImageOptions46.Image = My.Resources.Resources.apply_16x161
        txtDovKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 23, True, True, False, EditorButtonImageOptions47, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject202, SerializableAppearanceObject203, SerializableAppearanceObject204, SerializableAppearanceObject205, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions46, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Shift Or Keys.Alt), SerializableAppearanceObject206, SerializableAppearanceObject207, SerializableAppearanceObject208, SerializableAppearanceObject209, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovKod.Size = New Size(130, 20)
        txtDovKod.TabIndex = 1
        ' 
        ' LabelControl6
        ' 
        LabelControl6.Location = New Point(10, 50)
        LabelControl6.Name = "LabelControl6"
        LabelControl6.Size = New Size(53, 13)
        LabelControl6.TabIndex = 2000000051
        LabelControl6.Text = "Döviz Kodu"
        ' 
        ' LabelControl41
        ' 
        LabelControl41.Location = New Point(10, 102)
        LabelControl41.Name = "LabelControl41"
        LabelControl41.Size = New Size(51, 13)
        LabelControl41.TabIndex = 2000000050
        LabelControl41.Text = "Döviz Kuru"
        ' 
        ' txtDovKur
        ' 
        txtDovKur.Location = New Point(74, 99)
        txtDovKur.MenuManager = BarManager1
        txtDovKur.Name = "txtDovKur"
        txtDovKur.Properties.Appearance.Options.UseTextOptions = True
        txtDovKur.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtDovKur.Properties.AutoHeight = False
        EditorButtonImageOptions49.Image = My.Resources.Resources.apply_16x161
        txtDovKur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, EditorButtonImageOptions48, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Alt), SerializableAppearanceObject210, SerializableAppearanceObject211, SerializableAppearanceObject212, SerializableAppearanceObject213, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions49, New DevExpress.Utils.KeyShortcut(Keys.LButton Or Keys.MButton Or Keys.Back Or Keys.Shift Or Keys.Alt), SerializableAppearanceObject214, SerializableAppearanceObject215, SerializableAppearanceObject216, SerializableAppearanceObject217, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovKur.Properties.DisplayFormat.FormatString = "n5"
        txtDovKur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtDovKur.Properties.EditFormat.FormatString = "n5"
        txtDovKur.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtDovKur.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtDovKur.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtDovKur.Properties.MaskSettings.Set("mask", "n5")
        txtDovKur.Properties.NullText = "0,00000"
        txtDovKur.Size = New Size(130, 20)
        txtDovKur.TabIndex = 3
        ' 
        ' tabDetayBilgi
        ' 
        tabDetayBilgi.Controls.Add(UserDetayTan1)
        tabDetayBilgi.ImageOptions.Image = My.Resources.Resources.info_16x16
        tabDetayBilgi.Name = "tabDetayBilgi"
        tabDetayBilgi.Size = New Size(1668, 196)
        tabDetayBilgi.Text = "&Detay Bilgi"
        ' 
        ' UserDetayTan1
        ' 
        UserDetayTan1.Dock = DockStyle.Fill
        UserDetayTan1.Location = New Point(0, 0)
        UserDetayTan1.Margin = New Padding(4)
        UserDetayTan1.Name = "UserDetayTan1"
        UserDetayTan1.Size = New Size(1668, 196)
        UserDetayTan1.TabIndex = 0
        ' 
        ' tabOdemePlan
        ' 
        tabOdemePlan.Controls.Add(UserOdemePlan1)
        tabOdemePlan.Controls.Add(XtraUserControl11)
        tabOdemePlan.ImageOptions.Image = My.Resources.Resources.odemeplan16
        tabOdemePlan.Name = "tabOdemePlan"
        tabOdemePlan.Size = New Size(1668, 196)
        tabOdemePlan.Text = "Ödeme Planı"
        ' 
        ' UserOdemePlan1
        ' 
        UserOdemePlan1.Dock = DockStyle.Fill
        UserOdemePlan1.Location = New Point(0, 31)
        UserOdemePlan1.Name = "UserOdemePlan1"
        UserOdemePlan1.Size = New Size(1668, 165)
        UserOdemePlan1.TabIndex = 0
        ' 
        ' XtraUserControl11
        ' 
        XtraUserControl11.Dock = DockStyle.Top
        XtraUserControl11.Location = New Point(0, 0)
        XtraUserControl11.Name = "XtraUserControl11"
        XtraUserControl11.Size = New Size(1668, 31)
        XtraUserControl11.TabIndex = 1
        ' 
        ' tabToplamlar
        ' 
        tabToplamlar.Controls.Add(GroupControl10)
        tabToplamlar.Controls.Add(GroupControl9)
        tabToplamlar.ImageOptions.Image = CType(resources.GetObject("tabToplamlar.ImageOptions.Image"), Image)
        tabToplamlar.Name = "tabToplamlar"
        tabToplamlar.Size = New Size(1668, 196)
        tabToplamlar.Text = "&Toplamlar"
        ' 
        ' GroupControl10
        ' 
        GroupControl10.CaptionImageOptions.Image = My.Resources.Resources.bosale_16x161
        GroupControl10.Controls.Add(txtIskontoTutar)
        GroupControl10.Controls.Add(LabelControl17)
        GroupControl10.Controls.Add(LabelControl62)
        GroupControl10.Controls.Add(txtIskontoYuzde)
        GroupControl10.Dock = DockStyle.Left
        GroupControl10.Location = New Point(284, 0)
        GroupControl10.Name = "GroupControl10"
        GroupControl10.Size = New Size(306, 196)
        GroupControl10.TabIndex = 0
        GroupControl10.Text = "Genel İndirimler"
        ' 
        ' txtIskontoTutar
        ' 
        txtIskontoTutar.EditValue = ""
        txtIskontoTutar.EnterMoveNextControl = True
        txtIskontoTutar.Location = New Point(125, 56)
        txtIskontoTutar.MenuManager = BarManager1
        txtIskontoTutar.Name = "txtIskontoTutar"
        txtIskontoTutar.Properties.Appearance.Options.UseTextOptions = True
        txtIskontoTutar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtIskontoTutar.Properties.AutoHeight = False
        txtIskontoTutar.Properties.DisplayFormat.FormatString = "n2"
        txtIskontoTutar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoTutar.Properties.EditFormat.FormatString = "n2"
        txtIskontoTutar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoTutar.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtIskontoTutar.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtIskontoTutar.Properties.MaskSettings.Set("mask", "n2")
        txtIskontoTutar.Properties.NullText = "0,00000"
        txtIskontoTutar.Size = New Size(167, 20)
        txtIskontoTutar.TabIndex = 1
        ' 
        ' LabelControl17
        ' 
        LabelControl17.Location = New Point(5, 59)
        LabelControl17.Name = "LabelControl17"
        LabelControl17.Size = New Size(97, 13)
        LabelControl17.TabIndex = 2000000041
        LabelControl17.Text = "Genel İskonto Tutarı"
        ' 
        ' LabelControl62
        ' 
        LabelControl62.Location = New Point(5, 33)
        LabelControl62.Name = "LabelControl62"
        LabelControl62.Size = New Size(88, 13)
        LabelControl62.TabIndex = 2000000043
        LabelControl62.Text = "Genel İskonto (%)"
        ' 
        ' txtIskontoYuzde
        ' 
        txtIskontoYuzde.EditValue = ""
        txtIskontoYuzde.EnterMoveNextControl = True
        txtIskontoYuzde.Location = New Point(125, 30)
        txtIskontoYuzde.MenuManager = BarManager1
        txtIskontoYuzde.Name = "txtIskontoYuzde"
        txtIskontoYuzde.Properties.Appearance.Options.UseTextOptions = True
        txtIskontoYuzde.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtIskontoYuzde.Properties.AutoHeight = False
        txtIskontoYuzde.Properties.DisplayFormat.FormatString = "n2"
        txtIskontoYuzde.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoYuzde.Properties.EditFormat.FormatString = "n2"
        txtIskontoYuzde.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoYuzde.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtIskontoYuzde.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtIskontoYuzde.Properties.MaskSettings.Set("mask", "P")
        txtIskontoYuzde.Properties.NullText = "%0,00"
        txtIskontoYuzde.Size = New Size(167, 20)
        txtIskontoYuzde.TabIndex = 0
        ' 
        ' GroupControl9
        ' 
        GroupControl9.CaptionImageOptions.Image = My.Resources.Resources.bosaleitem_16x16
        GroupControl9.Controls.Add(txtKalamIndirimiDahilToplam)
        GroupControl9.Controls.Add(LabelControl65)
        GroupControl9.Dock = DockStyle.Left
        GroupControl9.Location = New Point(0, 0)
        GroupControl9.Name = "GroupControl9"
        GroupControl9.Size = New Size(284, 196)
        GroupControl9.TabIndex = 2000000044
        GroupControl9.Text = "Kalem İndirimleri"
        ' 
        ' txtKalamIndirimiDahilToplam
        ' 
        txtKalamIndirimiDahilToplam.EditValue = ""
        txtKalamIndirimiDahilToplam.EnterMoveNextControl = True
        txtKalamIndirimiDahilToplam.Location = New Point(112, 29)
        txtKalamIndirimiDahilToplam.Name = "txtKalamIndirimiDahilToplam"
        txtKalamIndirimiDahilToplam.Properties.Appearance.Options.UseTextOptions = True
        txtKalamIndirimiDahilToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtKalamIndirimiDahilToplam.Properties.AutoHeight = False
        txtKalamIndirimiDahilToplam.Properties.DisplayFormat.FormatString = "n2"
        txtKalamIndirimiDahilToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtKalamIndirimiDahilToplam.Properties.EditFormat.FormatString = "n2"
        txtKalamIndirimiDahilToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtKalamIndirimiDahilToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtKalamIndirimiDahilToplam.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtKalamIndirimiDahilToplam.Properties.MaskSettings.Set("mask", "n2")
        txtKalamIndirimiDahilToplam.Properties.NullText = "0,00000"
        txtKalamIndirimiDahilToplam.Properties.ReadOnly = True
        txtKalamIndirimiDahilToplam.Size = New Size(167, 20)
        txtKalamIndirimiDahilToplam.TabIndex = 2000000040
        ' 
        ' LabelControl65
        ' 
        LabelControl65.Location = New Point(4, 33)
        LabelControl65.Name = "LabelControl65"
        LabelControl65.Size = New Size(102, 13)
        LabelControl65.TabIndex = 2000000041
        LabelControl65.Text = "Toplam Kalem İndirimi"
        ' 
        ' tabBaglantiBilgileri
        ' 
        tabBaglantiBilgileri.Controls.Add(txtIsyeri)
        tabBaglantiBilgileri.Controls.Add(LabelControl82)
        tabBaglantiBilgileri.Controls.Add(LabelControl83)
        tabBaglantiBilgileri.Controls.Add(txtSeviyeNo)
        tabBaglantiBilgileri.Controls.Add(LabelControl76)
        tabBaglantiBilgileri.Controls.Add(LabelControl71)
        tabBaglantiBilgileri.Controls.Add(checkYazdirildiMi)
        tabBaglantiBilgileri.Controls.Add(txtsipfisrefno)
        tabBaglantiBilgileri.Controls.Add(txtCarFiyList)
        tabBaglantiBilgileri.Controls.Add(txtCarOtoCikFiyNo)
        tabBaglantiBilgileri.Controls.Add(txtKaynak)
        tabBaglantiBilgileri.Controls.Add(LabelControl64)
        tabBaglantiBilgileri.Controls.Add(chkiptal)
        tabBaglantiBilgileri.Controls.Add(txtgcflag)
        tabBaglantiBilgileri.Controls.Add(LabelControl31)
        tabBaglantiBilgileri.Controls.Add(LabelControl32)
        tabBaglantiBilgileri.Controls.Add(txtrefno)
        tabBaglantiBilgileri.ImageOptions.Image = CType(resources.GetObject("tabBaglantiBilgileri.ImageOptions.Image"), Image)
        tabBaglantiBilgileri.Name = "tabBaglantiBilgileri"
        tabBaglantiBilgileri.Size = New Size(1668, 196)
        tabBaglantiBilgileri.Text = "&Bağlantı Bilgileri"
        ' 
        ' txtIsyeri
        ' 
        txtIsyeri.EditValue = "Merkez"
        txtIsyeri.Location = New Point(102, 119)
        txtIsyeri.MenuManager = RibbonControl1
        txtIsyeri.Name = "txtIsyeri"
        txtIsyeri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        txtIsyeri.Size = New Size(150, 22)
        txtIsyeri.TabIndex = 2000000110
        ' 
        ' LabelControl82
        ' 
        LabelControl82.Location = New Point(27, 95)
        LabelControl82.Name = "LabelControl82"
        LabelControl82.Size = New Size(48, 13)
        LabelControl82.TabIndex = 2000000111
        LabelControl82.Text = "Seviye No"
        ' 
        ' LabelControl83
        ' 
        LabelControl83.Location = New Point(27, 123)
        LabelControl83.Name = "LabelControl83"
        LabelControl83.Size = New Size(54, 13)
        LabelControl83.TabIndex = 2000000112
        LabelControl83.Text = "İşyeri Kodu"
        ' 
        ' txtSeviyeNo
        ' 
        txtSeviyeNo.EnterMoveNextControl = True
    End Sub


End Class
