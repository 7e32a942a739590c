' Declares part of a designer-generated ribbon form, holding the designer's components container
' and one private field kept under the grid variables region; the parameter and variable regions
' declare nothing.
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
    ''' Until assigned, this field holds the default of KodTipi: Nothing if it is a class, or zero
    ''' if it is an enum or structure.
    ''' </summary>
    Private TEKHARKODTIP As KodTipi
#End Region
#Region "Değişkenler"

#End Region

End Class
