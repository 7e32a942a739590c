' Stand-in for the maker's library (ObredexForms): ListeFormu, the body the stand-in pickers
' (FrmListDepo, FrmListStk, FrmListCarKart ...) share in place of the maker's list forms. A grid
' over the rows of the picker's query; the search box txtAra keeps the rows whose search text
' contains its text ("*" stands for any text), when the list loads (a caller may fill it before)
' and again as one types. In pick mode (formDialog) a double-click or Enter hands the focused row
' to the picker's Sec, which adds it to its Result, and closes with OK; Escape closes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Namespace ObredexForms

    Public MustInherit Class ListeFormu
        Inherits XtraForm

        ''' <summary>The search box; a caller may fill it before the list opens.</summary>
        Public txtAra As New TextEdit
        Public ReadOnly GridControl1 As New GridControl
        Public ReadOnly GridView1 As New GridView

        ''' <summary>Values of the query's own parameters (@stkkod ...), by name.</summary>
        Protected ReadOnly Parametreler As New Dictionary(Of String, Object)
        Private ReadOnly _formDialog As Boolean
        Private ReadOnly _sorgu, _araAlani, _sira As String
        Private _yuklendi As Boolean

        ''' <param name="sorgu">SELECT ... FROM ... WHERE ...: the rows of the list; the search is added with AND.</param>
        ''' <param name="araAlani">The text expression the search text is looked for in.</param>
        ''' <param name="sira">The ORDER BY list.</param>
        ''' <param name="kolonlar">The columns shown, each "FIELD|Caption" or "FIELD|Caption|number format".</param>
        Protected Sub New(baslik As String, formDialog As Boolean, sorgu As String, araAlani As String, sira As String, ParamArray kolonlar As String())
            _formDialog = formDialog
            _sorgu = sorgu
            _araAlani = araAlani
            _sira = sira
            Text = baslik
            ClientSize = New Size(640, 420)
            StartPosition = FormStartPosition.CenterParent
            Dim ust As New Panel With {.Dock = DockStyle.Top, .Height = 34}
            ust.Controls.Add(New Label With {.Text = "Ara", .Location = New Point(8, 9), .AutoSize = True})
            txtAra.Location = New Point(44, 6)
            txtAra.Width = 300
            ust.Controls.Add(txtAra)
            GridControl1.Dock = DockStyle.Fill
            GridControl1.MainView = GridView1
            GridView1.OptionsBehavior.Editable = False
            GridView1.FocusRectStyle = DrawFocusRectStyle.RowFocus
            For Each k In kolonlar
                Dim parca = k.Split("|"c)
                Dim kolon As New GridColumn With {.FieldName = parca(0), .Name = "col" & parca(0), .Caption = parca(1), .Visible = True}
                If parca.Length > 2 Then kolon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : kolon.DisplayFormat.FormatString = parca(2)
                GridView1.Columns.Add(kolon)
            Next
            Controls.Add(GridControl1)
            Controls.Add(ust)
            AddHandler txtAra.TextChanged, Sub() If _yuklendi Then Liste()
            AddHandler txtAra.KeyDown, AddressOf AraKeyDown
            AddHandler GridControl1.DoubleClick, Sub() Secim()
            AddHandler GridView1.KeyDown, AddressOf GridKeyDown
        End Sub

        ''' <summary>Adds the picked row to the picker's Result.</summary>
        Protected MustOverride Sub Sec(satir As DataRow)

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Liste()
            _yuklendi = True
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            txtAra.Focus()
            txtAra.SelectionStart = txtAra.Text.Length
        End Sub

        ''' <summary>Reads the rows that match the search text.</summary>
        Private Sub Liste()
            Try
                Using baglanti As New SqlConnection(Islemler.ConnectionString)
                    Dim komut As New SqlCommand(_sorgu & " AND " & _araAlani & " LIKE @ara ORDER BY " & _sira, baglanti)
                    komut.Parameters.AddWithValue("@ara", "%" & txtAra.Text.Trim.Replace("*", "%") & "%")
                    For Each p In Parametreler
                        komut.Parameters.AddWithValue(p.Key, p.Value)
                    Next
                    Dim tablo As New DataTable
                    Call New SqlDataAdapter(komut).Fill(tablo)
                    GridControl1.DataSource = tablo
                End Using
            Catch ex As Exception
                Call New Obredex.Editors.Messages().Hata(ex)
            End Try
        End Sub

        ''' <summary>In pick mode, the focused row goes into Result and the form closes with OK.</summary>
        Private Sub Secim()
            Dim satir = GridView1.GetFocusedDataRow
            If Not _formDialog OrElse satir Is Nothing Then Return
            Sec(satir)
            DialogResult = DialogResult.OK
        End Sub

        Private Sub GridKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter Then Return
            e.Handled = True
            Secim()
        End Sub

        ''' <summary>Enter in the search box picks the focused row; Down goes to the list.</summary>
        Private Sub AraKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                e.SuppressKeyPress = True
                Secim()
            ElseIf e.KeyCode = Keys.Down Then
                e.Handled = True
                GridControl1.Focus()
            End If
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData = Keys.Escape Then
                Close()
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>A cell as trimmed text ("" for NULL).</summary>
        Protected Shared Function Metin(satir As DataRow, alan As String) As String
            Return satir(alan).ToString.Trim
        End Function

    End Class

End Namespace
