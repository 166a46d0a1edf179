Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the forms on one thread with a message loop, as the program does, while a test drives them from its own
''' thread. Application.Exit (the main window's close) ends the loop; the next call starts a new one.
''' </summary>
Public Module Ui
    Private host As Form
    ''' <summary>Exceptions the forms' event handlers threw on the UI thread.</summary>
    Public ReadOnly Errors As New List(Of String)

    ''' <summary>
    ''' The program keeps its files beside the running executable, which under the test host is the host's folder:
    ''' the art goes there once, as the build puts it beside iClientII.exe, and system\ip.txt points the client at this
    ''' machine. (The user32 stand-in is found beside the loaded assemblies: xunit.runner.json turns shadow copies off.)
    ''' </summary>
    Private Sub EnsureStarted()
        If host IsNot Nothing AndAlso Not host.IsDisposed AndAlso host.IsHandleCreated Then Return
        Directory.CreateDirectory(StartupFile("system"))
        File.WriteAllText(StartupFile("system", "ip.txt"), "127.0.0.1")
        Directory.CreateDirectory(StartupFile("image"))
        For Each art In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "image"))
            File.Copy(art, StartupFile("image", Path.GetFileName(art)), True)
        Next
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                AddHandler Application.ThreadException, Sub(o, e) Errors.Add(e.Exception.ToString())
                                Try
                                    host = New Form()
                                    Dim h = host.Handle
                                Catch ex As Exception
                                    ' Seen now and then under Xvfb: the thread ends here and the test fails rather than waits.
                                    Errors.Add(ex.ToString())
                                    Return
                                Finally
                                    ready.Set()
                                End Try
                                Application.Run()
                                host.Dispose()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne(60000)
        Assert.True(host IsNot Nothing AndAlso host.IsHandleCreated, "the UI thread did not start: " & String.Join(" | ", Errors))
    End Sub

    Public Sub Run(ByVal action As Action)
        Read(Function()
                 action()
                 Return True
             End Function)
    End Sub

    ''' <summary>Runs f on the UI thread; fails rather than waits forever when the UI thread is blocked.</summary>
    Public Function Read(Of T)(ByVal f As Func(Of T)) As T
        EnsureStarted()
        If Not host.InvokeRequired Then Return f()
        Dim result = host.BeginInvoke(f)
        Assert.True(result.AsyncWaitHandle.WaitOne(60000), "the UI thread is blocked")
        Return CType(host.EndInvoke(result), T)
    End Function

    ''' <summary>Waits until the condition, read on the UI thread, holds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim deadline = Date.Now.AddSeconds(seconds)
        While Date.Now < deadline
            If Read(condition) Then Return
            Thread.Sleep(500)
        End While
        Assert.True(Read(condition), "condition not met in time; open: " & Read(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & ":" & f.Controls.OfType(Of TextBox).Select(Function(t) t.Text).FirstOrDefault()))) & "; errors: " & String.Join(" | ", Errors))
    End Sub

    Private ReadOnly answered As New HashSet(Of Form)

    ''' <summary>Closes the open message boxes and returns their texts.</summary>
    Public Function CloseMessageBoxes() As List(Of String)
        Return Read(Function()
                        Dim texts As New List(Of String)
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If f.GetType().Name = "MessageBoxForm" AndAlso answered.Add(f) Then
                                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                Dim box = f
                                box.BeginInvoke(New Action(Sub() box.DialogResult = DialogResult.Yes))
                            End If
                        Next
                        Return texts
                    End Function)
    End Function

    ''' <summary>Waits for a message box and closes it, returning its text.</summary>
    Public Function WaitForMessageBox(Optional ByVal seconds As Integer = 30) As String
        Dim deadline = Date.Now.AddSeconds(seconds)
        While Date.Now < deadline
            Dim texts = CloseMessageBoxes()
            If texts.Count > 0 Then Return texts(0)
            Thread.Sleep(100)
        End While
        Assert.Fail("no message box")
        Return Nothing
    End Function

    ''' <summary>Waits for a file or folder dialog, presses its Cancel and waits until it has closed.</summary>
    Public Sub CancelFileDialog()
        Dim isOpen As Func(Of Boolean) = Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "DialogForm")
        WaitFor(isOpen)
        Run(Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form).First(Function(f) f.GetType().Name = "DialogForm")
                dialog.BeginInvoke(New Action(Sub() dialog.DialogResult = DialogResult.Cancel))
            End Sub)
        WaitFor(Function() Not isOpen())
    End Sub

    Public Function StartupFile(ByVal ParamArray parts As String()) As String
        Return Path.Combine({Application.StartupPath}.Concat(parts).ToArray())
    End Function
End Module
