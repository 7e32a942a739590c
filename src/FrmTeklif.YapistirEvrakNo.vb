' Pastes clipboard rows of stock code and quantity into the quote grid, checks whether a document
' number is already used in the company's TTEKFIS table, and fills the seller code from a picker
' dialog. Pasting first parses all clipboard lines into a temporary two-column table, and only
' then adds grid rows and writes each value through the focused row.
Imports DevExpress.XtraVerticalGrid
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors

Partial Public Class FrmTeklif
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub btnYapistir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYapistir.ItemClick
        Dim DT As New DataTable

        With DT.Columns
            .Add("KOD", GetType(String))
            .Add("MIKTAR", GetType(Decimal))
        End With

        Try


            ' Removing line feeds leaves CR as the only line separator for CRLF text; runs of
            ' three tabs are also dropped.
            Dim s As String = Clipboard.GetText.Replace(vbLf, "").Replace(vbTab & vbTab & vbTab, "")
            Dim sArr() As String = s.Split(ControlChars.Cr)


            For [iS] As Integer = 0 To sArr.Length - 1
                Dim rStr As String = sArr([iS]).Replace(vbLf, "")


                If rStr = "" Then Continue For

                Dim rStrArr() As String = rStr.Split(ControlChars.Tab)


                ' Lines with more than two tab-separated fields are skipped. A lone code gets
                ' quantity 0.
                Select Case (rStrArr.Length)
                    Case 0

                    Case 1
                                    DT.Rows.Add(rStrArr(0), 0)
                    Case 2
                                    ' The Decimal column converts the quantity text; a non-numeric
                                    ' value throws into the catch before the grid is changed.
                                    DT.Rows.Add(rStrArr(0), rStrArr(1))


                End Select

            Next


            ' With focus on handle 3 and two parsed lines, the values below go to handles 3 and 4.
            Dim SatirNo As Integer = TeklifGridView1.FocusedRowHandle - 1


            For kl As Integer = 0 To DT.Rows.Count - 1

                TeklifGridView1.AddNewRow()
            Next

            For kl As Integer = 0 To DT.Rows.Count - 1
                TeklifGridView1.FocusedRowHandle = SatirNo + 1 + kl
                TeklifGridView1.SetFocusedRowCellValue("TEKHARSTKKOD", DT.Rows(kl).Item(0).ToString.Trim)
                TeklifGridView1.SetFocusedRowCellValue("TEKHARMIKTAR", DT.Rows(kl).Item(1).ToString.Trim)
            Next


        Catch ex As Exception
            DT.Dispose()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns true if any other header row has this number; a nonzero teklifId excludes that
    ''' quote's own row. Parameters are cleared afterwards so the caller's command can be reused.
    ''' </summary>
    Public Function EvrakNoVarMi(komut As SqlCommand, evrakNo As String, Optional teklifId As Integer = 0) As Boolean
        If teklifId = 0 Then
            komut.CommandText = "SELECT COUNT(*) FROM " & SirketName & "..TTEKFIS WHERE TEKFISEVRAKNO=@evrakNo"
        Else
            komut.CommandText = "SELECT COUNT(*) FROM " & SirketName & "..TTEKFIS WHERE TEKFISEVRAKNO=@evrakNo AND TEKFISID<>@teklifId"
            komut.Parameters.Clear()
            komut.Parameters.AddWithValue("@teklifId", teklifId)
        End If
        komut.Parameters.AddWithValue("@evrakNo", evrakNo)
        Dim SonucSayisi As Integer = CInt(komut.ExecuteScalar())

        komut.Parameters.Clear()

        Return SonucSayisi > 0
    End Function

    Private Sub txtSaticiKodu_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSaticiKodu.ButtonClick
        Try
            Dim frm As New ObredexForms.FrmListSatici()
            If frm.ShowDialog = DialogResult.OK Then

                ' Takes the seller code from the first entry of the dialog's result.
                txtSaticiKodu.Text = frm.Result(0).SatKod

            End If

        Catch ex As Exception

            Msg.Hata(ex)

        End Try
    End Sub

End Class
