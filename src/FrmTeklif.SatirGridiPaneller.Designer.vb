Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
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
        Me.colTEKHARISKYTUT2.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYTUT2.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT2.FieldName = "TEKHARISKYTUT2"
        Me.colTEKHARISKYTUT2.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT2.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT2.Name = "colTEKHARISKYTUT2"
        Me.colTEKHARISKYTUT2.Visible = True
        Me.colTEKHARISKYTUT2.VisibleIndex = 24
        Me.colTEKHARISKYTUT2.Width = 123
        '
        'colTEKHARISKYTUT3
        '
        Me.colTEKHARISKYTUT3.Caption = "İsk.3 (Tutar)"
        Me.colTEKHARISKYTUT3.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYTUT3.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT3.FieldName = "TEKHARISKYTUT3"
        Me.colTEKHARISKYTUT3.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT3.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT3.Name = "colTEKHARISKYTUT3"
        Me.colTEKHARISKYTUT3.Visible = True
        Me.colTEKHARISKYTUT3.VisibleIndex = 26
        Me.colTEKHARISKYTUT3.Width = 106
        '
        'colTEKHARISKYTUT4
        '
        Me.colTEKHARISKYTUT4.Caption = "İsk.4 (Tutar)"
        Me.colTEKHARISKYTUT4.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYTUT4.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT4.FieldName = "TEKHARISKYTUT4"
        Me.colTEKHARISKYTUT4.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT4.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT4.Name = "colTEKHARISKYTUT4"
        Me.colTEKHARISKYTUT4.Visible = True
        Me.colTEKHARISKYTUT4.VisibleIndex = 28
        Me.colTEKHARISKYTUT4.Width = 128
        '
        'colTEKHARISKYTUT5
        '
        Me.colTEKHARISKYTUT5.Caption = "İsk.5 (Tutar)"
        Me.colTEKHARISKYTUT5.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARISKYTUT5.DisplayFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT5.FieldName = "TEKHARISKYTUT5"
        Me.colTEKHARISKYTUT5.GroupFormat.FormatString = "n2"
        Me.colTEKHARISKYTUT5.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTEKHARISKYTUT5.Name = "colTEKHARISKYTUT5"
        Me.colTEKHARISKYTUT5.Visible = True
        Me.colTEKHARISKYTUT5.VisibleIndex = 30
        Me.colTEKHARISKYTUT5.Width = 159
        '
        'colTEKHARKODTIP
        '
        Me.colTEKHARKODTIP.Caption = "Kod Tipi"
        Me.colTEKHARKODTIP.FieldName = "TEKHARKODTIP"
        Me.colTEKHARKODTIP.Name = "colTEKHARKODTIP"
        Me.colTEKHARKODTIP.Visible = True
        Me.colTEKHARKODTIP.VisibleIndex = 0
        Me.colTEKHARKODTIP.Width = 79
        '
        'colTEKHARDEPOKOD
        '
        Me.colTEKHARDEPOKOD.Caption = "Depo"
        Me.colTEKHARDEPOKOD.ColumnEdit = Me.secDepo
        Me.colTEKHARDEPOKOD.FieldName = "TEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Name = "colTEKHARDEPOKOD"
        Me.colTEKHARDEPOKOD.Visible = True
        Me.colTEKHARDEPOKOD.VisibleIndex = 41
        Me.colTEKHARDEPOKOD.Width = 74
        '
        'secDepo
        '
        Me.secDepo.AutoHeight = False
        Me.secDepo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.secDepo.Name = "secDepo"
        '
        'colTEKHARDOVNETFIYAT
        '
        Me.colTEKHARDOVNETFIYAT.Caption = "Döviz Net Fiyat"
        Me.colTEKHARDOVNETFIYAT.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colTEKHARDOVNETFIYAT.FieldName = "TEKHARDOVNETFIYAT"
        Me.colTEKHARDOVNETFIYAT.Name = "colTEKHARDOVNETFIYAT"
        Me.colTEKHARDOVNETFIYAT.Visible = True
        Me.colTEKHARDOVNETFIYAT.VisibleIndex = 35
        Me.colTEKHARDOVNETFIYAT.Width = 160
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ambalaj Türü"
        Me.GridColumn1.ColumnEdit = Me.secAmbalaj
        Me.GridColumn1.FieldName = "TEKHARAMBALAJ"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 8
        Me.GridColumn1.Width = 141
        '
        'secAmbalaj
        '
        Me.secAmbalaj.AutoHeight = False
        Me.secAmbalaj.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secAmbalaj.Name = "secAmbalaj"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ambalaj Miktarı"
        Me.GridColumn2.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.GridColumn2.DisplayFormat.FormatString = "N2"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "TEKHARAMBALAJMIK"
        Me.GridColumn2.GroupFormat.FormatString = "n2"
        Me.GridColumn2.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 9
        Me.GridColumn2.Width = 134
        '
        'colTEKHARID
        '
        Me.colTEKHARID.Caption = "Hareket No"
        Me.colTEKHARID.FieldName = "TEKHARID"
        Me.colTEKHARID.Name = "colTEKHARID"
        Me.colTEKHARID.OptionsColumn.AllowEdit = False
        Me.colTEKHARID.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKHARSIRANO
        '
        Me.colTEKHARSIRANO.Caption = "Hareket Sıra no"
        Me.colTEKHARSIRANO.FieldName = "TEKHARSIRANO"
        Me.colTEKHARSIRANO.Name = "colTEKHARSIRANO"
        Me.colTEKHARSIRANO.OptionsColumn.AllowEdit = False
        Me.colTEKHARSIRANO.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKSATHARID
        '
        Me.colTEKSATHARID.Caption = "Satınalma Hareket No"
        Me.colTEKSATHARID.FieldName = "TEKSATHARID"
        Me.colTEKSATHARID.Name = "colTEKSATHARID"
        Me.colTEKSATHARID.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKSATID
        '
        Me.colTEKSATID.Caption = "Satınalma Fiş No"
        Me.colTEKSATID.FieldName = "TEKSATID"
        Me.colTEKSATID.Name = "colTEKSATID"
        Me.colTEKSATID.OptionsColumn.ShowInCustomizationForm = False
        '
        'colTEKSATHARSIRANO
        '
        Me.colTEKSATHARSIRANO.Caption = "Satınalma Hareket Sıra No"
        Me.colTEKSATHARSIRANO.FieldName = "TEKSATHARSIRANO"
        Me.colTEKSATHARSIRANO.Name = "colTEKSATHARSIRANO"
        Me.colTEKSATHARSIRANO.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKSATHARSIRANO.Width = 50
        '
        'colTEKSATTEKFISID
        '
        Me.colTEKSATTEKFISID.Caption = "Satınalma  Teklif Fiş Id"
        Me.colTEKSATTEKFISID.FieldName = "TEKSATTEKFISID"
        Me.colTEKSATTEKFISID.Name = "colTEKSATTEKFISID"
        Me.colTEKSATTEKFISID.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKSATTEKFISID.Width = 50
        '
        'colTEKSATSTKKOD
        '
        Me.colTEKSATSTKKOD.Caption = "Satınalma Stok Kodu"
        Me.colTEKSATSTKKOD.FieldName = "TEKSATSTKKOD"
        Me.colTEKSATSTKKOD.Name = "colTEKSATSTKKOD"
        Me.colTEKSATSTKKOD.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKSATSTKKOD.Width = 50
        '
        'colTEKSATSTKCINS
        '
        Me.colTEKSATSTKCINS.Caption = "Satınalma Stok Cinsi"
        Me.colTEKSATSTKCINS.FieldName = "TEKSATSTKCINS"
        Me.colTEKSATSTKCINS.Name = "colTEKSATSTKCINS"
        Me.colTEKSATSTKCINS.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKSATSTKCINS.Width = 50
        '
        'colTEKSATSTKBRM
        '
        Me.colTEKSATSTKBRM.Caption = "Satınalma Stok Birim"
        Me.colTEKSATSTKBRM.FieldName = "TEKSATSTKBRM"
        Me.colTEKSATSTKBRM.Name = "colTEKSATSTKBRM"
        Me.colTEKSATSTKBRM.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKSATSTKBRM.Width = 50
        '
        'colTEKSATMIKTAR
        '
        Me.colTEKSATMIKTAR.Caption = "Miktar"
        Me.colTEKSATMIKTAR.FieldName = "TEKSATMIKTAR"
        Me.colTEKSATMIKTAR.Name = "colTEKSATMIKTAR"
        Me.colTEKSATMIKTAR.OptionsColumn.ShowInCustomizationForm = False
        Me.colTEKSATMIKTAR.Width = 50
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Termin Tarihi"
        Me.GridColumn7.FieldName = "TEKSATTERMINTAR"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn7.Width = 50
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Açıklama"
        Me.GridColumn8.FieldName = "TEKSATACIKLAMA"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn8.Width = 50
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Fiyat"
        Me.GridColumn9.FieldName = "TEKSATFIYAT"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn9.Width = 50
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Döviz Kodu"
        Me.GridColumn10.FieldName = "TEKSATDOVKOD"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.Width = 50
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Cari Kodu"
        Me.GridColumn3.FieldName = "TEKSATCARKOD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn3.Width = 50
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Cari Ünvan"
        Me.GridColumn4.FieldName = "TEKSATCARUNVAN"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn4.Width = 50
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Fiyat 2"
        Me.GridColumn5.FieldName = "TEKSATFIYAT2"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn5.Width = 50
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Döviz Kodu 2"
        Me.GridColumn6.FieldName = "TEKSATDOVKOD2"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn6.Width = 50
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Cari Kod 2"
        Me.GridColumn11.FieldName = "TEKSATCARKOD2"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.Width = 50
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Cari Ünvan"
        Me.GridColumn12.FieldName = "TEKSATCARUNVAN2"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn12.Width = 50
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Fiyat 3"
        Me.GridColumn13.FieldName = "TEKSATFIYAT3"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn13.Width = 50
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Döviz Kodu"
        Me.GridColumn15.FieldName = "TEKSATDOVKOD3"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn15.Width = 50
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Cari Kodu"
        Me.GridColumn16.FieldName = "TEKSATCARKOD3"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn16.Width = 50
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Cari Ünvan"
        Me.GridColumn17.FieldName = "TEKSATCARUNVAN3"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn17.Width = 50
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Termin Tarihi 2"
        Me.GridColumn18.FieldName = "TEKSATTERMINTAR2"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn18.Width = 50
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Termin Tarihi 3"
        Me.GridColumn19.FieldName = "TEKSATTERMINTAR3"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn19.Width = 50
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Euro Usd"
        Me.GridColumn20.FieldName = "TEKSATEURUSD"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn20.Width = 50
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "TL Usd"
        Me.GridColumn21.FieldName = "TEKSATTLUSD"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn21.Width = 50
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Cari Tip 3"
        Me.GridColumn22.FieldName = "TEKSATCARTIP3"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn22.Width = 50
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Cari Tip 2"
        Me.GridColumn23.FieldName = "TEKSATCARTIP2"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn23.Width = 50
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Cari Tip"
        Me.GridColumn24.FieldName = "TEKSATCARTIP"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn24.Width = 50
        '
        'colTEKHARPARTINO
        '
        Me.colTEKHARPARTINO.Caption = "Parti No"
        Me.colTEKHARPARTINO.ColumnEdit = Me.secPartiNo
        Me.colTEKHARPARTINO.FieldName = "TEKHARPARTINO"
        Me.colTEKHARPARTINO.Name = "colTEKHARPARTINO"
        Me.colTEKHARPARTINO.Visible = True
        Me.colTEKHARPARTINO.VisibleIndex = 42
        '
        'secPartiNo
        '
        Me.secPartiNo.AutoHeight = False
        Me.secPartiNo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secPartiNo.Name = "secPartiNo"
        '
        'COLTEKHAROZKOD
        '
        Me.COLTEKHAROZKOD.Caption = "Özel Kod"
        Me.COLTEKHAROZKOD.ColumnEdit = Me.secOzkod
        Me.COLTEKHAROZKOD.FieldName = "TEKHAROZKOD"
        Me.COLTEKHAROZKOD.Name = "COLTEKHAROZKOD"
        Me.COLTEKHAROZKOD.Visible = True
        Me.COLTEKHAROZKOD.VisibleIndex = 37
        Me.COLTEKHAROZKOD.Width = 106
        '
        'secOzkod
        '
        Me.secOzkod.AutoHeight = False
        Me.secOzkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secOzkod.MaxLength = 40
        Me.secOzkod.Name = "secOzkod"
        '
        'colTEKHARSTKOZELLIK
        '
        Me.colTEKHARSTKOZELLIK.Caption = "Stok Özellikleri"
        Me.colTEKHARSTKOZELLIK.ColumnEdit = Me.secOzellikler
        Me.colTEKHARSTKOZELLIK.FieldName = "TEKHARSTKOZELLIK"
        Me.colTEKHARSTKOZELLIK.Name = "colTEKHARSTKOZELLIK"
        Me.colTEKHARSTKOZELLIK.Visible = True
        Me.colTEKHARSTKOZELLIK.VisibleIndex = 7
        '
        'secOzellikler
        '
        Me.secOzellikler.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.urunozellik16
        Me.secOzellikler.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secOzellikler.Name = "secOzellikler"
        Me.secOzellikler.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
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
        Me.sectarih.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right)})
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
        Me.seccarpan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions14.Image"), System.Drawing.Image)
        Me.secFiyTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), System.Windows.Forms.Keys)), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secFiyTip.DisplayFormat.FormatString = "n2"
        Me.secFiyTip.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.secFiyTip.EditFormat.FormatString = "n2"
        Me.secFiyTip.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.secFiyTip.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.secFiyTip.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.secFiyTip.MaskSettings.Set("mask", "n2")
        Me.secFiyTip.Name = "secFiyTip"
        Me.secFiyTip.UseMaskAsDisplayFormat = True
        '
        'secDovKod
        '
        Me.secDovKod.AutoHeight = False
        Me.secDovKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.secDovKod.Name = "secDovKod"
        '
        'comboUrunOzellik
        '
        Me.comboUrunOzellik.AutoHeight = False
        Me.comboUrunOzellik.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.comboUrunOzellik.Name = "comboUrunOzellik"
        '
        'RepositoryItemGridLookUpEdit1
        '
        Me.RepositoryItemGridLookUpEdit1.AutoHeight = False
        Me.RepositoryItemGridLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemGridLookUpEdit1.Name = "RepositoryItemGridLookUpEdit1"
        Me.RepositoryItemGridLookUpEdit1.PopupView = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.XtraTabControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 346)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1666, 135)
        Me.PanelControl1.TabIndex = 3
        '
        'XtraTabControl3
        '
        Me.XtraTabControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.XtraTabControl3.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.XtraTabControl3.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabControl3.Name = "XtraTabControl3"
        Me.XtraTabControl3.SelectedTabPage = Me.tabUrun
        Me.XtraTabControl3.Size = New System.Drawing.Size(566, 135)
        Me.XtraTabControl3.TabIndex = 12
        Me.XtraTabControl3.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabUrun, Me.tabNot})
        '
        'tabUrun
        '
        Me.tabUrun.Controls.Add(Me.UserStokBakiye1)
        Me.tabUrun.ImageOptions.Image = CType(resources.GetObject("tabUrun.ImageOptions.Image"), System.Drawing.Image)
        Me.tabUrun.Margin = New System.Windows.Forms.Padding(2)
        Me.tabUrun.Name = "tabUrun"
        Me.tabUrun.Size = New System.Drawing.Size(540, 133)
        '
        'UserStokBakiye1
        '
        Me.UserStokBakiye1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UserStokBakiye1.Location = New System.Drawing.Point(0, 0)
        Me.UserStokBakiye1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UserStokBakiye1.Name = "UserStokBakiye1"
        Me.UserStokBakiye1.Size = New System.Drawing.Size(539, 133)
        Me.UserStokBakiye1.TabIndex = 2
        '
        'tabNot
        '
        Me.tabNot.Controls.Add(Me.txtNot)
        Me.tabNot.ImageOptions.Image = CType(resources.GetObject("tabNot.ImageOptions.Image"), System.Drawing.Image)
        Me.tabNot.Margin = New System.Windows.Forms.Padding(2)
        Me.tabNot.Name = "tabNot"
        Me.tabNot.Size = New System.Drawing.Size(540, 133)
        '
        'txtNot
        '
        Me.txtNot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNot.Location = New System.Drawing.Point(0, 0)
        Me.txtNot.MenuManager = Me.RibbonControl1
        Me.txtNot.Name = "txtNot"
        Me.txtNot.Properties.MaxLength = 80
        Me.txtNot.Size = New System.Drawing.Size(540, 133)
        Me.txtNot.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.GroupAltDoviz)
        Me.PanelControl2.Controls.Add(Me.GroupAltTL)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(1090, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(576, 135)
        Me.PanelControl2.TabIndex = 11
        '
        'GroupAltDoviz
        '
        Me.GroupAltDoviz.CaptionImageOptions.Image = CType(resources.GetObject("GroupAltDoviz.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupAltDoviz.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.GroupAltDoviz.Controls.Add(Me.LabelControl48)
        Me.GroupAltDoviz.Controls.Add(Me.LabelControl11)
        Me.GroupAltDoviz.Controls.Add(Me.LabelControl14)
        Me.GroupAltDoviz.Controls.Add(Me.LabelControl24)
        Me.GroupAltDoviz.Controls.Add(Me.LabelControl39)
        Me.GroupAltDoviz.Controls.Add(Me.txtDovMalToplami)
        Me.GroupAltDoviz.Controls.Add(Me.txtDovIndirimToplami)
        Me.GroupAltDoviz.Controls.Add(Me.txtDovAraToplam)
        Me.GroupAltDoviz.Controls.Add(Me.txtDovGenelToplam)
        Me.GroupAltDoviz.Controls.Add(Me.txtDovKdvTutari)
        Me.GroupAltDoviz.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupAltDoviz.Location = New System.Drawing.Point(0, 0)
        Me.GroupAltDoviz.Name = "GroupAltDoviz"
        Me.GroupAltDoviz.Size = New System.Drawing.Size(288, 135)
        Me.GroupAltDoviz.TabIndex = 9
        Me.GroupAltDoviz.Text = "Döviz Toplamları"
        '
        'LabelControl48
        '
        Me.LabelControl48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl48.Location = New System.Drawing.Point(31, 113)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl48.TabIndex = 1
        Me.LabelControl48.Text = "Genel Toplam"
        '
        'LabelControl11
        '
        Me.LabelControl11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl11.Location = New System.Drawing.Point(31, 88)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl11.TabIndex = 1
        Me.LabelControl11.Text = "Kdv Tutarı"
        '
        'LabelControl14
        '
        Me.LabelControl14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl14.Location = New System.Drawing.Point(31, 62)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl14.TabIndex = 1
        Me.LabelControl14.Text = "Ara Toplam"
        '
        'LabelControl24
        '
        Me.LabelControl24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl24.Location = New System.Drawing.Point(31, 36)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl24.TabIndex = 1
        Me.LabelControl24.Text = "İndirim Toplamı"
        '
        'LabelControl39
        '
        Me.LabelControl39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl39.Location = New System.Drawing.Point(31, 10)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl39.TabIndex = 1
        Me.LabelControl39.Text = "Stok / Hizmet Top."
        '
        'txtDovMalToplami
        '
        Me.txtDovMalToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovMalToplami.Location = New System.Drawing.Point(125, 6)
        Me.txtDovMalToplami.Name = "txtDovMalToplami"
        Me.txtDovMalToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovMalToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovMalToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovMalToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovMalToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovMalToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovMalToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovMalToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovMalToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovMalToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovMalToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtDovMalToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovMalToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovMalToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDovMalToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtDovMalToplami.Properties.NullText = "0,00"
        Me.txtDovMalToplami.Properties.ReadOnly = True
        Me.txtDovMalToplami.Size = New System.Drawing.Size(158, 24)
        Me.txtDovMalToplami.TabIndex = 1
        '
        'txtDovIndirimToplami
        '
        Me.txtDovIndirimToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovIndirimToplami.Location = New System.Drawing.Point(125, 32)
        Me.txtDovIndirimToplami.Name = "txtDovIndirimToplami"
        Me.txtDovIndirimToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovIndirimToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovIndirimToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovIndirimToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovIndirimToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtDovIndirimToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovIndirimToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovIndirimToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDovIndirimToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtDovIndirimToplami.Properties.NullText = "0,00"
        Me.txtDovIndirimToplami.Properties.ReadOnly = True
        Me.txtDovIndirimToplami.Size = New System.Drawing.Size(158, 24)
        Me.txtDovIndirimToplami.TabIndex = 2
        '
        'txtDovAraToplam
        '
        Me.txtDovAraToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovAraToplam.Location = New System.Drawing.Point(125, 58)
        Me.txtDovAraToplam.Name = "txtDovAraToplam"
        Me.txtDovAraToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovAraToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovAraToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovAraToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovAraToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtDovAraToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovAraToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovAraToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDovAraToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtDovAraToplam.Properties.NullText = "0,00"
        Me.txtDovAraToplam.Properties.ReadOnly = True
        Me.txtDovAraToplam.Size = New System.Drawing.Size(158, 24)
        Me.txtDovAraToplam.TabIndex = 3
        '
        'txtDovGenelToplam
        '
        Me.txtDovGenelToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovGenelToplam.Location = New System.Drawing.Point(125, 110)
        Me.txtDovGenelToplam.Name = "txtDovGenelToplam"
        Me.txtDovGenelToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovGenelToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovGenelToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovGenelToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovGenelToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtDovGenelToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovGenelToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovGenelToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDovGenelToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtDovGenelToplam.Properties.NullText = "0,00"
        Me.txtDovGenelToplam.Properties.ReadOnly = True
        Me.txtDovGenelToplam.Size = New System.Drawing.Size(158, 24)
        Me.txtDovGenelToplam.TabIndex = 5
        '
        'txtDovKdvTutari
        '
        Me.txtDovKdvTutari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovKdvTutari.Location = New System.Drawing.Point(125, 84)
        Me.txtDovKdvTutari.Name = "txtDovKdvTutari"
        Me.txtDovKdvTutari.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovKdvTutari.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovKdvTutari.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovKdvTutari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovKdvTutari.Properties.EditFormat.FormatString = "n2"
        Me.txtDovKdvTutari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovKdvTutari.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovKdvTutari.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDovKdvTutari.Properties.MaskSettings.Set("mask", "n2")
        Me.txtDovKdvTutari.Properties.NullText = "0,00"
        Me.txtDovKdvTutari.Properties.ReadOnly = True
        Me.txtDovKdvTutari.Size = New System.Drawing.Size(158, 24)
        Me.txtDovKdvTutari.TabIndex = 4
        '
        'GroupAltTL
        '
        Me.GroupAltTL.CaptionImageOptions.Image = CType(resources.GetObject("GroupAltTL.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupAltTL.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.GroupAltTL.Controls.Add(Me.LabelControl22)
        Me.GroupAltTL.Controls.Add(Me.txtGenelToplam)
        Me.GroupAltTL.Controls.Add(Me.LabelControl21)
        Me.GroupAltTL.Controls.Add(Me.txtKdvTutari)
        Me.GroupAltTL.Controls.Add(Me.LabelControl20)
        Me.GroupAltTL.Controls.Add(Me.txtAraToplam)
        Me.GroupAltTL.Controls.Add(Me.LabelControl19)
        Me.GroupAltTL.Controls.Add(Me.txtMalToplami)
        Me.GroupAltTL.Controls.Add(Me.LabelControl13)
        Me.GroupAltTL.Controls.Add(Me.txtIndirimToplami)
        Me.GroupAltTL.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupAltTL.Location = New System.Drawing.Point(287, 0)
        Me.GroupAltTL.Name = "GroupAltTL"
        Me.GroupAltTL.Size = New System.Drawing.Size(289, 135)
    End Sub

End Class
