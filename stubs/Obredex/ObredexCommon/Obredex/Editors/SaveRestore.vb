' Stand-in for the maker's library (ObredexCommon.Obredex.Editors): SaveRestore, which keeps each
' user's grid layouts under the layout folder: one file per user, form and view
' (LayoutPath\KulKod\Form.View.xml) with each column's place, width and visibility.
Imports DevExpress.XtraGrid.Views.Base

Namespace ObredexCommon.Obredex.Editors

    Public Class SaveRestore

        Private ReadOnly _layoutPath As String
        Private ReadOnly _kulKod As String

        Public Sub New(layoutPath As String, kulKod As String)
            _layoutPath = layoutPath
            _kulKod = kulKod
        End Sub

        ''' <summary>
        ''' Restores the layout saved for this view, user and form, and saves it again when the
        ''' view's form closes.
        ''' </summary>
        Public Sub EventObject(view As ColumnView, formName As String)
            Dim dosya = IO.Path.Combine(_layoutPath, _kulKod, formName & "." & If(view.Name <> "", view.Name, "GridView") & ".xml")
            If IO.File.Exists(dosya) Then Yukle(view, dosya)
            Dim grid = view.GridControl
            If grid Is Nothing Then Return
            Dim bagla = Sub()
                            Dim form = grid.FindForm
                            If form IsNot Nothing Then AddHandler form.FormClosed, Sub() Kaydet(view, dosya)
                        End Sub
            If grid.FindForm IsNot Nothing Then
                bagla()
            Else
                Dim olusunca As EventHandler = Nothing
                olusunca = Sub()
                               RemoveHandler grid.HandleCreated, olusunca
                               bagla()
                           End Sub
                AddHandler grid.HandleCreated, olusunca
            End If
        End Sub

        ''' <summary>Each saved column (by name) takes its width and its place; -1 hides it.</summary>
        Private Shared Sub Yukle(view As ColumnView, dosya As String)
            Dim dt As New DataTable
            dt.ReadXml(dosya)
            For Each satir As DataRow In dt.Select("", "SIRA")
                Dim kolon = view.Columns.FirstOrDefault(Function(c) c.Name = satir("AD").ToString)
                If kolon Is Nothing Then Continue For
                kolon.Width = CInt(satir("GENISLIK"))
                kolon.VisibleIndex = CInt(satir("SIRA"))
            Next
        End Sub

        Private Shared Sub Kaydet(view As ColumnView, dosya As String)
            Dim dt As New DataTable("Kolon")
            dt.Columns.Add("AD", GetType(String))
            dt.Columns.Add("SIRA", GetType(Integer))
            dt.Columns.Add("GENISLIK", GetType(Integer))
            For Each kolon In view.Columns.Where(Function(c) c.Name <> "")
                dt.Rows.Add(kolon.Name, If(kolon.Visible, kolon.VisibleIndex, -1), kolon.Width)
            Next
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(dosya))
            dt.WriteXml(dosya, XmlWriteMode.WriteSchema)
        End Sub

    End Class

End Namespace
