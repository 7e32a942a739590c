Imports ObredexComponents

Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secAmbalaj As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colTEKHARPARTINO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secPartiNo As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rbgIhracKayitli As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents GroupControl8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl76 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl71 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabDetayBilgi As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UserDetayTan1 As userDetayTan
    Friend WithEvents COLTEKHAROZKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secOzkod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents LabelControl77 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTalepNo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents colTEKHARSTKOZELLIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents comboUrunOzellik As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents secOzellikler As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridtxtStkCins As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarHizmetYonetimi As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnYeniHizmetKart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBarHizmetBilgi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GroupKapora As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl79 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl81 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl80 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKaporaTutar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKaporaDovizKodu As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents tabOdemePlan As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UserOdemePlan1 As userOdemePlan
    Friend WithEvents txtIsyeri As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl82 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl83 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSeviyeNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraUserControl11 As XtraUserControl1
    Friend WithEvents btnOdemePlanHesapla As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFinans As DevExpress.XtraBars.BarHeaderItem
End Class
