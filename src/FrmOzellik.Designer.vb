<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOzellik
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOzellik))
        Me.StokOzellikGridControl = New DevExpress.XtraGrid.GridControl()
        Me.StokOzellikGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTEKOZSTKOZELLIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secOzellik = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colSTKHARDEGER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secDeger = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colSTKHARDEGER2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secdeger2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colSTKHARDEGER3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secdeger3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colSTKHARDEGER4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secdeger4 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colSTKHARDEGER5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secdeger5 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secSil = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtStokOzellik = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtStkCins = New DevExpress.XtraEditors.TextEdit()
        Me.txtStkKod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnDisardanAl = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.StokOzellikGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StokOzellikGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secOzellik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secDeger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secdeger2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secdeger3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secdeger4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secdeger5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secSil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtStokOzellik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStkCins.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStkKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StokOzellikGridControl
        '
        Me.StokOzellikGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StokOzellikGridControl.Location = New System.Drawing.Point(0, 0)
        Me.StokOzellikGridControl.MainView = Me.StokOzellikGridView
        Me.StokOzellikGridControl.Name = "StokOzellikGridControl"
        Me.StokOzellikGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secDeger, Me.secOzellik, Me.secSil, Me.secdeger2, Me.secdeger3, Me.secdeger4, Me.secdeger5})
        Me.StokOzellikGridControl.Size = New System.Drawing.Size(846, 396)
        Me.StokOzellikGridControl.TabIndex = 10
        Me.StokOzellikGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.StokOzellikGridView})
        '
        'StokOzellikGridView
        '
        Me.StokOzellikGridView.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StokOzellikGridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.StokOzellikGridView.Appearance.HeaderPanel.Options.UseFont = True
        Me.StokOzellikGridView.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.StokOzellikGridView.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.StokOzellikGridView.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.StokOzellikGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTEKOZSTKOZELLIK, Me.colSTKHARDEGER, Me.colSTKHARDEGER2, Me.colSTKHARDEGER3, Me.colSTKHARDEGER4, Me.colSTKHARDEGER5, Me.GridColumn2})
        Me.StokOzellikGridView.GridControl = Me.StokOzellikGridControl
        Me.StokOzellikGridView.IndicatorWidth = 45
        Me.StokOzellikGridView.Name = "StokOzellikGridView"
        Me.StokOzellikGridView.OptionsCustomization.AllowFilter = False
        Me.StokOzellikGridView.OptionsCustomization.AllowGroup = False
        Me.StokOzellikGridView.OptionsCustomization.AllowSort = False
        Me.StokOzellikGridView.OptionsFilter.AllowFilterEditor = False
        Me.StokOzellikGridView.OptionsMenu.EnableColumnMenu = False
        Me.StokOzellikGridView.OptionsMenu.EnableFooterMenu = False
        Me.StokOzellikGridView.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.StokOzellikGridView.OptionsView.ShowGroupPanel = False
        Me.StokOzellikGridView.Tag = "Ozellik"
        '
        'colTEKOZSTKOZELLIK
        '
        Me.colTEKOZSTKOZELLIK.Caption = "Özellik"
        Me.colTEKOZSTKOZELLIK.ColumnEdit = Me.secOzellik
        Me.colTEKOZSTKOZELLIK.FieldName = "STKHAROZELLIK"
        Me.colTEKOZSTKOZELLIK.Name = "colTEKOZSTKOZELLIK"
        Me.colTEKOZSTKOZELLIK.Visible = True
        Me.colTEKOZSTKOZELLIK.VisibleIndex = 1
        Me.colTEKOZSTKOZELLIK.Width = 216
        '
        'secOzellik
        '
        Me.secOzellik.AutoHeight = False
        Me.secOzellik.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secOzellik.MaxLength = 200
        Me.secOzellik.Name = "secOzellik"
        Me.secOzellik.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colSTKHARDEGER
        '
        Me.colSTKHARDEGER.Caption = "Değer"
        Me.colSTKHARDEGER.ColumnEdit = Me.secDeger
        Me.colSTKHARDEGER.FieldName = "STKHARDEGER"
        Me.colSTKHARDEGER.Name = "colSTKHARDEGER"
        Me.colSTKHARDEGER.Visible = True
        Me.colSTKHARDEGER.VisibleIndex = 2
        Me.colSTKHARDEGER.Width = 110
        '
        'secDeger
        '
        Me.secDeger.AutoHeight = False
        Me.secDeger.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secDeger.MaxLength = 200
        Me.secDeger.Name = "secDeger"
        Me.secDeger.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colSTKHARDEGER2
        '
        Me.colSTKHARDEGER2.Caption = "Değer 2"
        Me.colSTKHARDEGER2.ColumnEdit = Me.secdeger2
        Me.colSTKHARDEGER2.FieldName = "STKHARDEGER2"
        Me.colSTKHARDEGER2.Name = "colSTKHARDEGER2"
        Me.colSTKHARDEGER2.OptionsColumn.ShowInCustomizationForm = False
        Me.colSTKHARDEGER2.Visible = True
        Me.colSTKHARDEGER2.VisibleIndex = 3
        Me.colSTKHARDEGER2.Width = 124
        '
        'secdeger2
        '
        Me.secdeger2.AutoHeight = False
        Me.secdeger2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secdeger2.MaxLength = 200
        Me.secdeger2.Name = "secdeger2"
        Me.secdeger2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colSTKHARDEGER3
        '
        Me.colSTKHARDEGER3.Caption = "Değer 3"
        Me.colSTKHARDEGER3.ColumnEdit = Me.secdeger3
        Me.colSTKHARDEGER3.FieldName = "STKHARDEGER3"
        Me.colSTKHARDEGER3.Name = "colSTKHARDEGER3"
        Me.colSTKHARDEGER3.Visible = True
        Me.colSTKHARDEGER3.VisibleIndex = 4
        Me.colSTKHARDEGER3.Width = 109
        '
        'secdeger3
        '
        Me.secdeger3.AutoHeight = False
        Me.secdeger3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secdeger3.MaxLength = 200
        Me.secdeger3.Name = "secdeger3"
        Me.secdeger3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colSTKHARDEGER4
        '
        Me.colSTKHARDEGER4.Caption = "Değer 4"
        Me.colSTKHARDEGER4.ColumnEdit = Me.secdeger4
        Me.colSTKHARDEGER4.FieldName = "STKHARDEGER4"
        Me.colSTKHARDEGER4.Name = "colSTKHARDEGER4"
        Me.colSTKHARDEGER4.Visible = True
        Me.colSTKHARDEGER4.VisibleIndex = 5
        Me.colSTKHARDEGER4.Width = 101
        '
        'secdeger4
        '
        Me.secdeger4.AutoHeight = False
        Me.secdeger4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secdeger4.MaxLength = 200
        Me.secdeger4.Name = "secdeger4"
        Me.secdeger4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colSTKHARDEGER5
        '
        Me.colSTKHARDEGER5.Caption = "Değer 5"
        Me.colSTKHARDEGER5.ColumnEdit = Me.secdeger5
        Me.colSTKHARDEGER5.FieldName = "STKHARDEGER5"
        Me.colSTKHARDEGER5.Name = "colSTKHARDEGER5"
        Me.colSTKHARDEGER5.Visible = True
        Me.colSTKHARDEGER5.VisibleIndex = 6
        Me.colSTKHARDEGER5.Width = 104
        '
        'secdeger5
        '
        Me.secdeger5.AutoHeight = False
        Me.secdeger5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secdeger5.MaxLength = 200
        Me.secdeger5.Name = "secdeger5"
        Me.secdeger5.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn2
        '
        Me.GridColumn2.ColumnEdit = Me.secSil
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 35
        '
        'secSil
        '
        Me.secSil.AutoHeight = False
        Me.secSil.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.secSil.Name = "secSil"
        Me.secSil.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.txtStokOzellik)
        Me.PanelControl1.Controls.Add(Me.txtStkCins)
        Me.PanelControl1.Controls.Add(Me.txtStkKod)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(846, 95)
        Me.PanelControl1.TabIndex = 11
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 68)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl3.TabIndex = 3
        Me.LabelControl3.Text = "Stok Genel Özellik "
        '
        'txtStokOzellik
        '
        Me.txtStokOzellik.Location = New System.Drawing.Point(105, 64)
        Me.txtStokOzellik.Name = "txtStokOzellik"
        Me.txtStokOzellik.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtStokOzellik.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STKGENOZBASLIK", "Özellik Başlık")})
        Me.txtStokOzellik.Properties.NullText = ""
        Me.txtStokOzellik.Size = New System.Drawing.Size(205, 22)
        Me.txtStokOzellik.TabIndex = 2
        '
        'txtStkCins
        '
        Me.txtStkCins.Location = New System.Drawing.Point(105, 39)
        Me.txtStkCins.Name = "txtStkCins"
        Me.txtStkCins.Properties.AppearanceReadOnly.BackColor = System.Drawing.SystemColors.Info
        Me.txtStkCins.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtStkCins.Properties.ReadOnly = True
        Me.txtStkCins.Size = New System.Drawing.Size(467, 22)
        Me.txtStkCins.TabIndex = 1
        '
        'txtStkKod
        '
        Me.txtStkKod.Location = New System.Drawing.Point(105, 11)
        Me.txtStkKod.Name = "txtStkKod"
        Me.txtStkKod.Properties.AppearanceReadOnly.BackColor = System.Drawing.SystemColors.Info
        Me.txtStkKod.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtStkKod.Properties.ReadOnly = True
        Me.txtStkKod.Size = New System.Drawing.Size(205, 22)
        Me.txtStkKod.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 43)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Stok Cinsi"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Stok Kodu"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.StokOzellikGridControl)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 95)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(846, 396)
        Me.PanelControl2.TabIndex = 12
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.SimpleButton1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(0, 491)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(846, 69)
        Me.PanelControl3.TabIndex = 13
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.apply_32x321
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(712, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(122, 57)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "Tamam"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnDisardanAl})
        Me.BarManager1.MaxItemId = 3
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(846, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 560)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(846, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 560)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(846, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 560)
        '
        'btnDisardanAl
        '
        Me.btnDisardanAl.Caption = "Dışardan Al"
        Me.btnDisardanAl.Id = 0
        Me.btnDisardanAl.ImageOptions.Image = CType(resources.GetObject("btnDisardanAl.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDisardanAl.Name = "btnDisardanAl"
        '
        'FrmOzellik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.SimpleButton1
        Me.ClientSize = New System.Drawing.Size(846, 560)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources.Resources.packageproduct_16x16
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOzellik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Özellikleri"
        CType(Me.StokOzellikGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StokOzellikGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secOzellik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secDeger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secdeger2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secdeger3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secdeger4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secdeger5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secSil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtStokOzellik.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStkCins.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStkKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StokOzellikGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents StokOzellikGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSTKHARDEGER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTEKOZSTKOZELLIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtStkCins As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtStkKod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents secOzellik As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents secDeger As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents colSTKHARDEGER2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secSil As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtStokOzellik As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnDisardanAl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colSTKHARDEGER3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSTKHARDEGER4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSTKHARDEGER5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secdeger2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents secdeger3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents secdeger4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents secdeger5 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
End Class
