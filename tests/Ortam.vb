Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' What the tests share: the program's session (its start), one UI thread for every form, answers
''' for the message boxes and a way to act inside a modal dialog.
''' </summary>
Public Module Ortam

    Private ReadOnly Isler As New BlockingCollection(Of Action)
    Private _uiThread As Thread
    ''' <summary>Grid layouts of this run, apart from the user's own.</summary>
    Private ReadOnly Duzenler As String = IO.Path.Combine(IO.Path.GetTempPath, "ixbetix-duzen-" & Guid.NewGuid.ToString("N"))

    ''' <summary>Runs a test's body on the UI thread, with the session started and every box answered yes.</summary>
    Public Sub Ui(govde As Action)
        SyncLock Isler
            If _uiThread Is Nothing Then
                _uiThread = New Thread(Sub()
                                           For Each isle In Isler.GetConsumingEnumerable
                                               isle()
                                           Next
                                       End Sub) With {.IsBackground = True}
                _uiThread.SetApartmentState(ApartmentState.STA)
                _uiThread.Start()
            End If
        End SyncLock
        Dim hata As Exception = Nothing
        Using bitti As New ManualResetEventSlim
            Isler.Add(Sub()
                          Try
                              Program.Oturum()
                              ObredexCommon.Islemler.Config(0) = New ObredexCommon.Oturum.ModulLisans
                              ObredexCommon.Islemler.LayoutPath = Duzenler
                              Messages.Cevap = Function(metin) DialogResult.OK
                              Messages.Gecmis.Clear()
                              govde()
                          Catch ex As Exception
                              hata = ex
                          Finally
                              For Each f In Application.OpenForms.Cast(Of Form).ToList
                                  f.Dispose()
                              Next
                              bitti.Set()
                          End Try
                      End Sub)
            bitti.Wait()
        End Using
        If hata IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(hata).Throw()
    End Sub

    ''' <summary>Shows a form and lets it finish loading.</summary>
    Public Function Ac(Of T As Form)(form As T) As T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>When a dialog of type T opens, runs the action on it (e.g. picks a row and closes it).</summary>
    Public Sub Modal(Of T As Form)(islem As Action(Of T))
        Dim bekleyen As EventHandler = Nothing
        bekleyen = Sub(s, e)
                       Dim acik = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                       If acik Is Nothing Then Return
                       RemoveHandler Application.Idle, bekleyen
                       islem(acik)
                   End Sub
        AddHandler Application.Idle, bekleyen
    End Sub

    ''' <summary>Makes a control raise one of its events (its protected On... method), as a click or a key does.</summary>
    Public Sub Olay(kontrol As Object, olayAdi As String, e As EventArgs)
        Dim metot = kontrol.GetType.GetMethod("On" & olayAdi, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType}, Nothing)
        metot.Invoke(kontrol, {e})
    End Sub

    ''' <summary>A code no other test uses.</summary>
    Public Function YeniKod(onEk As String) As String
        Return onEk & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpperInvariant
    End Function

    ''' <summary>Runs SQL on the program's database; the values are @p0, @p1...</summary>
    Public Function Sql(metin As String, ParamArray degerler As Object()) As DataTable
        Using baglanti As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
            baglanti.Open()
            Dim komut As New SqlCommand(metin, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@p" & i, If(degerler(i), DBNull.Value))
            Next
            Dim tablo As New DataTable
            tablo.Load(komut.ExecuteReader)
            Return tablo
        End Using
    End Function

    ''' <summary>When the list of type T opens: runs gorulen on it, searches for ara and picks the first row.</summary>
    Public Sub Sec(Of T As ObredexForms.ListeFormu)(ara As String, Optional gorulen As Action(Of T) = Nothing)
        Modal(Of T)(Sub(f)
                        gorulen?.Invoke(f)
                        f.txtAra.Text = ara
                        Olay(f.txtAra, "KeyDown", New KeyEventArgs(Keys.Enter))
                    End Sub)
    End Sub

    ''' <summary>Presses a button of the in-place editor of column alan in the focused row.</summary>
    Public Sub HucreDugmesi(view As DevExpress.XtraGrid.Views.Grid.GridView, alan As String, Optional dugme As Integer = 0)
        view.FocusedColumn = view.Columns.ColumnByFieldName(alan)
        view.ShowEditor()
        Dim editor = CType(view.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
        editor.PerformClick(editor.Properties.Buttons(dugme))
    End Sub

End Module
