' Stand-in for the maker's library (ObredexComponents): userOdemePlan, the payment plan of a
' document (TODEMEPLAN rows: payment method, currency, due date, amount, note) in a grid.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Namespace ObredexComponents

    Public Class userOdemePlan
        Inherits DevExpress.XtraEditors.XtraUserControl

        Private Shared ReadOnly Alanlar As String() = {"ODETIP", "ODEDOVKOD", "ODEVADETAR", "ODETUTAR", "ODEACIKLAMA"}

        ''' <summary>The plan's rows: ODETIP, ODEDOVKOD, ODEVADETAR, ODETUTAR, ODEACIKLAMA.</summary>
        Public ReadOnly GridViewOdemePlan As New GridView
        Private ReadOnly _grid As New GridControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            GridViewOdemePlan.Columns.AddRange({
                New GridColumn With {.FieldName = "ODETIP", .Caption = "Ödeme Şekli", .Visible = True},
                New GridColumn With {.FieldName = "ODEDOVKOD", .Caption = "Döviz Kodu", .Visible = True},
                New GridColumn With {.FieldName = "ODEVADETAR", .Caption = "Vade Tarihi", .Visible = True},
                New GridColumn With {.FieldName = "ODETUTAR", .Caption = "Tutar", .Visible = True},
                New GridColumn With {.FieldName = "ODEACIKLAMA", .Caption = "Açıklama", .Visible = True}})
            GridViewOdemePlan.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
            GridViewOdemePlan.OptionsView.ShowGroupPanel = False
            _grid.MainView = GridViewOdemePlan
            Controls.Add(_grid)
        End Sub

        ''' <summary>Loads the plan of record refNo of the module (TODEMEPLAN); refNo 0 = a new, empty plan. An unset due date (1900) shows empty.</summary>
        Public Sub Doldur(kaynak As Moduller, refNo As Integer)
            Dim plan = Vt.Tablo(Islemler.Command, "SELECT ODETIP, ODEDOVKOD, ODEVADETAR, ODETUTAR, ODEACIKLAMA FROM " & Islemler.SirketName & "..TODEMEPLAN WHERE ODEMODUL=@p0 AND ODEKAYNAKREFNO=@p1 AND @p1<>0 ORDER BY ODEREFNO", CInt(kaynak), refNo)
            plan.Columns("ODEVADETAR").AllowDBNull = True
            For Each satir As DataRow In plan.Rows
                If CDate(satir("ODEVADETAR")).Year = 1900 Then satir("ODEVADETAR") = DBNull.Value
            Next
            _grid.DataSource = plan
        End Sub

        ''' <summary>Replaces the stored plan of record refNo with the grid's rows (blank rows left out), on the caller's command (inside its transaction).</summary>
        Public Sub Kaydet(refNo As Integer, kaynak As Moduller, command As SqlCommand)
            GridViewOdemePlan.CloseEditor()
            Dim tablo = Islemler.SirketName & "..TODEMEPLAN"
            Vt.Calistir(command, "DELETE FROM " & tablo & " WHERE ODEMODUL=@p0 AND ODEKAYNAKREFNO=@p1", CInt(kaynak), refNo)
            For i = 0 To GridViewOdemePlan.RowCount - 1
                Dim d = Alanlar.Select(Function(a) GridViewOdemePlan.GetRowCellValue(i, a)).ToArray
                If d.All(Function(x) x Is Nothing OrElse IsDBNull(x) OrElse x.ToString.Trim = "" OrElse (IsNumeric(x) AndAlso CDec(x) = 0)) Then Continue For
                Vt.Calistir(command, "INSERT INTO " & tablo & " (ODEKAYNAKREFNO, ODEMODUL, ODETIP, ODEDOVKOD, ODEVADETAR, ODETUTAR, ODEACIKLAMA) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                            refNo, CInt(kaynak), Metin(d(0)), Metin(d(1)), If(IsDBNull(d(2)) OrElse d(2) Is Nothing, New Date(1900, 1, 1), d(2)), If(IsDBNull(d(3)) OrElse d(3) Is Nothing, 0D, d(3)), Metin(d(4)))
            Next
        End Sub

        Private Shared Function Metin(deger As Object) As String
            Return If(deger Is Nothing OrElse IsDBNull(deger), "", deger.ToString.Trim)
        End Function

    End Class

End Namespace
