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

    ''' <summary>Calls a form's own (private) event handler, as its control's event does.</summary>
    Public Sub Tetikle(form As Object, isleyici As String, Optional e As EventArgs = Nothing)
        Dim metot = form.GetType.GetMethod(isleyici, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        metot.Invoke(form, {form, If(e, EventArgs.Empty)})
    End Sub

End Module
