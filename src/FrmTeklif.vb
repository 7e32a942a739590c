Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Data.DataSetExtensions.Eta
Imports ObredexCommon.Obredex.Connection
Imports ObredexCommon.Obredex.Message
Imports DevExpress.XtraBars
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Parametreler "

#End Region
#Region "Grid Değişkenleri"
    ''' <summary>
    ''' The single As clause types the whole list. Every name from TEKHARMIKTAR through
    ''' TEKHARDOVNETFIYAT, across the line break, is Decimal. Decimal keeps base-ten amounts exact:
    ''' 0.1 + 0.2 gives 0.3 here, where Double would give 0.30000000000000004. Changing any of these
    ''' to Double changes line totals. Decimal overflow raises OverflowException rather than losing
    ''' digits.
    ''' </summary>
    Dim TEKHARMIKTAR, TEKHARMIKTAR2, TEKHARMIKTAR3, TEKHARFIYAT, TEKHARKDVYUZ, TEKHARKDVTUTAR, TEKHARTUTAR, TEKHARISKYUZ1, TEKHARISKYUZ2, TEKHARISKYUZ3, TEKHARISKYUZ4, TEKHARISKYUZ5,
        TEKHARISKYTUT1, TEKHARISKYTUT2, TEKHARISKYTUT3, TEKHARISKYTUT4, TEKHARISKYTUT5, TEKHARDOVNETFIYAT As Decimal
    ''' <summary>
    ''' Declared with Private where its neighbours use Dim. At class level both give the same
    ''' private access. The field holds the default value of KodTipi until assigned.
    ''' </summary>
    Private TEKHARKODTIP As KodTipi
#End Region
#Region "Değişkenler"

#End Region

End Class
