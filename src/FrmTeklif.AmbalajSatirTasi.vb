' Looks up a stock code in the company's STKKART table and writes the matched code into the
' focused row's TEKHARAMBALAJ cell of TeklifGridView1. When no match is found, it opens a stock
' list dialog and retries with the picked code. The two button handlers move the focused grid row
' up or down and set GridDegisim.
Imports ObredexCommon
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex
Imports ObredexResources

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub AmbalajGetir(AmbalajKod As String)
        Try
            ' Closing first lets Open succeed even if the shared connection was left open
            ' elsewhere.
            If (Baglan.State = ConnectionState.Open) Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            cmd.CommandText = "select TOP 1 * from " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@STKKOD"
            ' A Nothing code is sent as an empty string, so the parameter always has a value.
            cmd.Parameters.AddWithValue("@STKKOD", If(AmbalajKod, ""))
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                YanBekle = True
                ' The cell gets the stored code, trimmed, rather than the text passed in.
                AmbalajKod = dr("STKKOD").ToString.Trim
                dr.Close()
                If (Baglan.State = ConnectionState.Open) Then Baglan.Close()
                TeklifGridView1.SetFocusedRowCellValue("TEKHARAMBALAJ", AmbalajKod)
                YanBekle = False
            Else
                dr.Close()
                If (Baglan.State = ConnectionState.Open) Then Baglan.Close()
                Dim Frm As New ObredexStokForms.FrmListStk(True)
                If Frm.ShowDialog = DialogResult.OK Then
                    ' The recursive call finds the picked code and fills the cell; a cancelled
                    ' dialog leaves the cell unchanged.
                    AmbalajGetir(Frm.Result(0).StkKod)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub btnYukari_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYukari.ItemClick
        Try
            Dim grd As New Obredex.Views.Grid(TeklifGridView1)
            grd.UpRow()
            ' Failures are swallowed, so GridDegisim is set only when the move does not throw.
            GridDegisim = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAsagi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAsagi.ItemClick
        Try
            Dim grd As New Obredex.Views.Grid(TeklifGridView1)
            grd.DownRow()
            GridDegisim = True
        Catch ex As Exception

        End Try
    End Sub

End Class
