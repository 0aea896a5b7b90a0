''' <summary>
''' Drives the program as a user would. ShowDialog, MsgBox and InputBox block, so the steps that
''' answer them run from a timer, one step each time the window it waits for is on top.
''' </summary>
Module Ui
    Private ReadOnly program As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Private steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private failure As Exception
    Public Messages As New List(Of String)

    ''' <summary>A copy of the program's folder (settings, languages, data, images) to work on.</summary>
    Function CopyProgram() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "allSoccer_" & Guid.NewGuid().ToString("N"))
        For Each f As String In Directory.GetFiles(program, "*", SearchOption.AllDirectories)
            Dim rel As String = f.Substring(program.Length + 1)
            If rel.Contains("/") OrElse rel = "settings.ini" Then
                Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(dir, rel)))
                File.Copy(f, Path.Combine(dir, rel))
            End If
        Next
        Return dir
    End Function

    ''' <summary>The main window as Main builds it, working on a fresh copy of the program's data.</summary>
    Function Main() As Form1
        Return Sync(Function()
                        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
                        Dim f As New Form1
                        f.Show()
                        f.path_main = CopyProgram()
                        Return f
                    End Function)
    End Function

    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Threading.Thread

    ''' <summary>
    ''' Runs f on the one thread that owns every window of the tests: Mono's X11 driver crashes
    ''' when windows are made and used from the several threads xunit runs tests on.
    ''' </summary>
    Function Sync(Of T)(ByVal f As Func(Of T)) As T
        If Threading.Thread.CurrentThread Is uiThread Then Return f()
        If uiThread Is Nothing Then
            uiThread = New Threading.Thread(Sub()
                                                For Each a As Action In work.GetConsumingEnumerable()
                                                    a()
                                                Next
                                            End Sub) With {.IsBackground = True}
            uiThread.Start()
        End If
        Dim result As T, err As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             result = f()
                         Catch ex As Exception
                             err = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
        Return result
    End Function

    Sub Sync(ByVal a As Action)
        Sync(Function()
                 a()
                 Return True
             End Function)
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a PictureBox.</summary>
    Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Whether a menu offers an item when it opens, after its Popup handler has run.</summary>
    Function Offered(ByVal menu As Menu, ByVal item As MenuItem) As Boolean
        menu.GetType().GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu, {EventArgs.Empty})
        Return item.Enabled
    End Function

    ''' <summary>The first control of type T inside c.</summary>
    Function Find(Of T As Control)(ByVal c As Control) As T
        For Each x As Control In c.Controls
            If TypeOf x Is T Then Return CType(x, T)
            Dim inner As T = Find(Of T)(x)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>The texts of a list row, joined by spaces.</summary>
    Function Row(ByVal lv As ListView, ByVal i As Integer) As String
        Return String.Join(" ", lv.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))
    End Function

    ''' <summary>Acts on the next window of type T that is on top.</summary>
    Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                      Function(f As Form) TypeOf f Is T, Sub(f As Form) act(CType(f, T))))
    End Sub

    ''' <summary>Answers the next message box (its text is kept in Messages) or input box.</summary>
    Sub Reply(ByVal result As DialogResult, Optional ByVal input As String = Nothing)
        steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f As Form) f.GetType().Name = "MessageBoxForm" OrElse f.GetType() Is GetType(Form),
            Sub(f As Form)
                If f.GetType() Is GetType(Form) Then
                    f.Controls.OfType(Of TextBox)().First().Text = input
                Else
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                End If
                f.DialogResult = result
            End Sub))
    End Sub

    ''' <summary>Runs an action that opens windows, answering them with the queued steps.</summary>
    Sub Run(ByVal action As Action)
        Sync(Sub() RunHere(action))
    End Sub

    Private Sub RunHere(ByVal action As Action)
        failure = Nothing
        Messages.Clear()
        started = Now
        Dim crash As Threading.ThreadExceptionEventHandler = Sub(o, e) failure = If(failure, e.Exception)
        AddHandler Application.ThreadException, crash
        Try
            Answering(action)
        Finally
            RemoveHandler Application.ThreadException, crash
        End Try
        Dim left As Integer = steps.Count
        steps.Clear()
        If failure IsNot Nothing Then Throw New Exception("a step failed", failure)
        Assert.Equal(0, left)
    End Sub

    Private started As Date

    ''' <summary>
    ''' A timer does not tick again while its own Tick runs (Mono), so each step gets a timer of
    ''' its own for the windows it opens.
    ''' </summary>
    Private Sub Answering(ByVal action As Action)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If top Is Nothing Then Return
                                   If failure Is Nothing AndAlso steps.Count > 0 AndAlso (Now - started).TotalSeconds < 60 Then
                                       If Not steps.Peek().Key(top) Then Return
                                       Dim s As Action(Of Form) = steps.Dequeue().Value
                                       Try
                                           Answering(Sub() s(top))
                                       Catch ex As Exception
                                           failure = If(failure, ex)
                                       End Try
                                   Else
                                       If failure Is Nothing Then failure = New Exception("no step for " & top.GetType().Name & " " & top.Text)
                                       top.DialogResult = DialogResult.Cancel
                                   End If
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub
End Module

''' <summary>Each test starts from the main window on a fresh copy of the program's data.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable
    Protected main As Form1 = Ui.Main()

    Overridable Sub Dispose() Implements IDisposable.Dispose
        Ui.Sync(AddressOf main.Dispose)
    End Sub
End Class
