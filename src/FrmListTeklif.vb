Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Enums
Imports ObredexCrmForms.Modules.Teklif
Imports ObredexCariForms
Imports ObredexComponents
Imports ObredexForms
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon.Obredex
Imports ObredexOrderForms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Yetki
Imports ObredexCommon.Obredex.Editors
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports DevExpress.Data
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmListTeklif
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These three fields are Public, so any code holding a reference to the form can read or
    ''' replace them. A replaced connection or command is what every later read of the field sees,
    ''' including reads by this form's own code.
    ''' </summary>
    Public Baglan As SqlClient.SqlConnection
    Public komut As SqlClient.SqlCommand
    Public Msg As ObredexCommon.Obredex.Editors.Messages

#Region "Declare"
    ''' <summary>
    ''' Reference-type fields in this region start as Nothing and stay that way until something
    ''' assigns them. Code that uses them must run after that assignment.
    ''' </summary>
    Private Modul As Moduller
    Private Dt As DataTable
    ''' <summary>
    ''' IResult is Public and starts as Nothing. Code reading it from outside the form has to allow
    ''' for the case where no list was ever assigned.
    ''' </summary>
    Public IResult As List(Of Result)
    ''' <summary>
    ''' As a Boolean field, FormDialog is False until something sets it.
    ''' </summary>
    Private FormDialog As Boolean
    Private Con As ObredexCommon.Obredex.Convert
    Private Yetki As ObredexCommon.Obredex.Yetki.Controls
#End Region

End Class
