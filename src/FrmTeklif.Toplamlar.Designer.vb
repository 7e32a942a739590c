Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTeklif))
        Me.GroupAltTL.TabIndex = 10
        Me.GroupAltTL.Text = "Toplamlar"
        '
        'LabelControl22
        '
        Me.LabelControl22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl22.Location = New System.Drawing.Point(27, 113)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl22.TabIndex = 1
        Me.LabelControl22.Text = "Genel Toplam"
        '
        'txtGenelToplam
        '
        Me.txtGenelToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGenelToplam.Location = New System.Drawing.Point(120, 110)
        Me.txtGenelToplam.Name = "txtGenelToplam"
        Me.txtGenelToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtGenelToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtGenelToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtGenelToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtGenelToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtGenelToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtGenelToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtGenelToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtGenelToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtGenelToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtGenelToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtGenelToplam.Properties.NullText = "0,00"
        Me.txtGenelToplam.Properties.ReadOnly = True
        Me.txtGenelToplam.Size = New System.Drawing.Size(164, 24)
        Me.txtGenelToplam.TabIndex = 5
        '
        'LabelControl21
        '
        Me.LabelControl21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl21.Location = New System.Drawing.Point(27, 88)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl21.TabIndex = 1
        Me.LabelControl21.Text = "Kdv Tutarı"
        '
        'txtKdvTutari
        '
        Me.txtKdvTutari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKdvTutari.Location = New System.Drawing.Point(120, 84)
        Me.txtKdvTutari.Name = "txtKdvTutari"
        Me.txtKdvTutari.Properties.Appearance.Options.UseTextOptions = True
        Me.txtKdvTutari.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtKdvTutari.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtKdvTutari.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtKdvTutari.Properties.DisplayFormat.FormatString = "n2"
        Me.txtKdvTutari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKdvTutari.Properties.EditFormat.FormatString = "n2"
        Me.txtKdvTutari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKdvTutari.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtKdvTutari.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtKdvTutari.Properties.MaskSettings.Set("mask", "n2")
        Me.txtKdvTutari.Properties.NullText = "0,00"
        Me.txtKdvTutari.Properties.ReadOnly = True
        Me.txtKdvTutari.Size = New System.Drawing.Size(164, 24)
        Me.txtKdvTutari.TabIndex = 4
        '
        'LabelControl20
        '
        Me.LabelControl20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl20.Location = New System.Drawing.Point(27, 62)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl20.TabIndex = 1
        Me.LabelControl20.Text = "Ara Toplam"
        '
        'txtAraToplam
        '
        Me.txtAraToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAraToplam.Location = New System.Drawing.Point(120, 58)
        Me.txtAraToplam.Name = "txtAraToplam"
        Me.txtAraToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAraToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAraToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtAraToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtAraToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtAraToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtAraToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtAraToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtAraToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtAraToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAraToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtAraToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAraToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtAraToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAraToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtAraToplam.Properties.NullText = "0,00"
        Me.txtAraToplam.Properties.ReadOnly = True
        Me.txtAraToplam.Size = New System.Drawing.Size(164, 24)
        Me.txtAraToplam.TabIndex = 3
        '
        'LabelControl19
        '
        Me.LabelControl19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl19.Location = New System.Drawing.Point(27, 36)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl19.TabIndex = 1
        Me.LabelControl19.Text = "İndirim Toplamı"
        '
        'txtMalToplami
        '
        Me.txtMalToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMalToplami.Location = New System.Drawing.Point(120, 6)
        Me.txtMalToplami.MenuManager = Me.RibbonControl1
        Me.txtMalToplami.Name = "txtMalToplami"
        Me.txtMalToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtMalToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtMalToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtMalToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtMalToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtMalToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtMalToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtMalToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtMalToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtMalToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMalToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtMalToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMalToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtMalToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtMalToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtMalToplami.Properties.NullText = "0,00"
        Me.txtMalToplami.Properties.ReadOnly = True
        Me.txtMalToplami.Size = New System.Drawing.Size(164, 24)
        Me.txtMalToplami.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl13.Location = New System.Drawing.Point(27, 10)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl13.TabIndex = 1
        Me.LabelControl13.Text = "Stok / Hizmet Top."
        '
        'txtIndirimToplami
        '
        Me.txtIndirimToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIndirimToplami.Location = New System.Drawing.Point(120, 32)
        Me.txtIndirimToplami.Name = "txtIndirimToplami"
        Me.txtIndirimToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtIndirimToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtIndirimToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtIndirimToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtIndirimToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtIndirimToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtIndirimToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtIndirimToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtIndirimToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtIndirimToplami.Properties.NullText = "0,00"
        Me.txtIndirimToplami.Properties.ReadOnly = True
        Me.txtIndirimToplami.Size = New System.Drawing.Size(164, 24)
        Me.txtIndirimToplami.TabIndex = 2
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Detay Bilgi"
        Me.BarSubItem1.Id = 9
        Me.BarSubItem1.ImageOptions.Image = CType(resources.GetObject("BarSubItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMusteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnStk, True)})
        Me.BarSubItem1.Name = "BarSubItem1"
        Me.BarSubItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FrmTeklif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1670, 778)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmTeklif.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.Image = My.Resources.teklifonayred24
        Me.Name = "FrmTeklif"
        Me.Ribbon = Me.RibbonControl1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teklif Fişi"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabFisBilgileri.ResumeLayout(False)
        Me.tabFisBilgileri.PerformLayout()
        CType(Me.GroupKapora, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupKapora.ResumeLayout(False)
        Me.GroupKapora.PerformLayout()
        CType(Me.txtKaporaDovizKodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKaporaTutar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl8.ResumeLayout(False)
        CType(Me.rbgIhracKayitli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtteslimatsekli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtevrakno2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl25.ResumeLayout(False)
        Me.GroupControl25.PerformLayout()
        CType(Me.txtOzkod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzkod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzkod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.picZiyaret.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioiletisim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGecerlilikSure.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGecerlilikSure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVadeTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVadeTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txttarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txttarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMusteriTip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaticiKodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVerdaire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCarKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtodemesekli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtevrakno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVerHesNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtcarunvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtcaryetkili.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txttermintarihi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txttermintarihi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTalepNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIletisimBilgileri.ResumeLayout(False)
        CType(Me.grpFatAdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFatAdr.ResumeLayout(False)
        Me.grpFatAdr.PerformLayout()
        CType(Me.txtAdresNoFat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatAdrIl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatAdr1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatPostaKodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatAdr2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatAdrUlke.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatAdr3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFatAdrIlce.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSevkAdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSevkAdr.ResumeLayout(False)
        Me.grpSevkAdr.PerformLayout()
        CType(Me.txtPostaKodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdres3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdres2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNakliye.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtadres.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSevkCarKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUlke.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIlce.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtadresyetkili.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSevkCarUnvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.txtTel3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEposta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTasiyiciBilgileri.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.txtAracPlaka.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtSurucuSoyadı.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSurucuTcNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSurucuAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSurucuKodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtTeslimEden.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVergiKimlikNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTasiyiciUnvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTasiyiciKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVergiKimlikTipi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDuzenleme.ResumeLayout(False)
        Me.tabDuzenleme.PerformLayout()
        CType(Me.txtOnayAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKontrolAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHazAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHazTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHazTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKontrolTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKontrolTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOnayTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOnayTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOnayKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKontrolKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHazKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDovizBilgileri.ResumeLayout(False)
        Me.tabDovizBilgileri.PerformLayout()
        CType(Me.txtDovTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovTur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovKur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetayBilgi.ResumeLayout(False)
        Me.tabOdemePlan.ResumeLayout(False)
        Me.tabToplamlar.ResumeLayout(False)
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl10.ResumeLayout(False)
        Me.GroupControl10.PerformLayout()
        CType(Me.txtIskontoTutar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIskontoYuzde.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl9.ResumeLayout(False)
        Me.GroupControl9.PerformLayout()
        CType(Me.txtKalamIndirimiDahilToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBaglantiBilgileri.ResumeLayout(False)
        Me.tabBaglantiBilgileri.PerformLayout()
        CType(Me.txtIsyeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeviyeNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkYazdirildiMi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtsipfisrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCarFiyList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCarOtoCikFiyNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKaynak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkiptal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtgcflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TeklifGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secstkkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridtxtStkCins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secBrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secFiyatTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDovKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcEditN5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcEditN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secBarkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secOzdesKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secBenzerKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secAlisFiyatTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecDovTur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secDepo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secAmbalaj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secPartiNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secOzkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secOzellikler, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.secDovKod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboUrunOzellik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl3.ResumeLayout(False)
        Me.tabUrun.ResumeLayout(False)
        Me.tabNot.ResumeLayout(False)
        CType(Me.txtNot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GroupAltDoviz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupAltDoviz.ResumeLayout(False)
        Me.GroupAltDoviz.PerformLayout()
        CType(Me.txtDovMalToplami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovIndirimToplami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovAraToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovGenelToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDovKdvTutari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupAltTL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupAltTL.ResumeLayout(False)
        Me.GroupAltTL.PerformLayout()
        CType(Me.txtGenelToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKdvTutari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAraToplam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMalToplami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndirimToplami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
