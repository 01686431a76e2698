Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one thread that keeps a message loop, the thread that FrmMain and the
''' program's default form instances live on, as when the program runs.
''' </summary>
Public NotInheritable Class Ui
    Private Shared host As Control
    Private Shared dialogFailure As Exception
    Private Shared ReadOnly started As New Lazy(Of Boolean)(AddressOf Start)

    Private Shared Function Start() As Boolean
        Dim registry As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono", "registry")
        If Directory.Exists(registry) Then Directory.Delete(registry, True)
        Dim ready As New ManualResetEventSlim
        Dim loopThread As New Thread(Sub()
                                         host = New Control()
                                         host.CreateControl()
                                         ready.Set()
                                         Application.Run()
                                     End Sub)
        loopThread.IsBackground = True
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.Start()
        ready.Wait()
        Return True
    End Function

    Public Shared Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        If Not started.Value Then Return
        host.Invoke(Sub()
                        Try
                            body()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure Is Nothing Then failure = dialogFailure
        dialogFailure = Nothing
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>A new main form as the program creates it, shown; the one before is closed.</summary>
    Public Shared Function MainForm() As FrmMain
        Global.DPM_Master.My.MyProject.Forms.FrmMain.Close()
        Global.DPM_Master.My.MyProject.Forms.FrmMain = Nothing
        Dim form As FrmMain = Global.DPM_Master.My.MyProject.Forms.FrmMain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Once a form of type T shows (a dialog or a message box), hands it to handle. Call it
    ''' before the action that opens the form; the texts of message boxes go into Messages.
    ''' </summary>
    Public Shared Sub WhenShown(Of T As Form)(ByVal handle As Action(Of T), Optional ByVal typeName As String = Nothing)
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  Dim shown As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (typeName Is Nothing OrElse f.GetType().Name = typeName))
                                  If shown Is Nothing Then Exit Sub
                                  poll.Dispose()
                                  Try
                                      handle(shown)
                                  Catch ex As Exception
                                      dialogFailure = ex
                                      shown.Close()
                                  End Try
                              End Sub
        poll.Start()
    End Sub

    Public Shared ReadOnly Messages As New List(Of String)

    ''' <summary>Closes the next message box that shows, and keeps its text.</summary>
    Public Shared Sub AnswerMessageBox()
        WhenShown(Of Form)(Sub(box)
                               Messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                               box.Close()
                           End Sub, "MessageBoxForm")
    End Sub

    ''' <summary>Clicks an item of the main form's explorer bar.</summary>
    Public Shared Sub ClickItem(ByVal form As FrmMain, ByVal text As String)
        FindControl(Of Button)(FindControl(Of Janus.Windows.ExplorerBar.ExplorerBar)(form).Single()).Single(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>A click on a control that has no PerformClick, such as a label.</summary>
    Public Shared Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Lets the message loop run until condition holds, for 15 seconds at most.</summary>
    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), <Runtime.CompilerServices.CallerLineNumber> Optional ByVal line As Integer = 0)
        Dim limit = DateTime.Now.AddSeconds(15)
        While Not condition()
            Assert.True(DateTime.Now < limit, "timed out waiting at line " & line)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Public Shared Sub PressEnter(ByVal target As Control)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Public Shared Function FindControl(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.OfType(Of T)().Concat(parent.Controls.Cast(Of Control)().SelectMany(Function(c) FindControl(Of T)(c)))
    End Function
End Class
