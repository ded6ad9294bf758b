Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the programs' forms the way a user does, on this test's thread or as a process.</summary>
Public Module Ui

    ''' <summary>Runs action; each form that shows meanwhile, message boxes included, is handed once to onForm.</summary>
    Public Sub Drive(ByVal action As Action, ByVal onForm As Action(Of Form))
        Dim seen As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Handed on outside the tick, as Mono holds the timer while its tick runs.
                                       If f.Visible AndAlso seen.Add(f) Then f.BeginInvoke(Sub()
                                                                                                Try
                                                                                                    onForm(f)
                                                                                                Catch ex As Exception
                                                                                                    ' A failed check closes its form, so that the action returns and the test fails.
                                                                                                    failure = If(failure, ex)
                                                                                                    f.Close()
                                                                                                End Try
                                                                                            End Sub)
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Closes the forms a test left open.</summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    Public Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Public Function BoxText(ByVal f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>Runs action; each message box it shows is answered with reply. Returns the boxes' texts.</summary>
    Public Function Answer(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Drive(action, Sub(f)
                          If IsMessageBox(f) Then
                              texts.Add(BoxText(f))
                              f.DialogResult = reply
                          End If
                      End Sub)
        Return texts
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function MenuItem(ByVal f As Form, ByVal name As String) As ToolStripItem
        Dim items As New Stack(Of ToolStripItem)(Find(Of ToolStrip)(f, "mnuMain").Items.Cast(Of ToolStripItem))
        While items.Count > 0
            Dim item As ToolStripItem = items.Pop()
            If item.Name = name Then Return item
            If TypeOf item Is ToolStripMenuItem Then
                For Each child As ToolStripItem In CType(item, ToolStripMenuItem).DropDownItems
                    items.Push(child)
                Next
            End If
        End While
        Return Nothing
    End Function

    ''' <summary>Raises a control's event the way the user's action does, through its handlers: Raise(ctl, "OnClick", EventArgs.Empty).</summary>
    Public Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(ctl, New Object() {e})
    End Sub

    Public Sub Click(ByVal parent As Control, ByVal name As String)
        Raise(Find(Of Control)(parent, name), "OnClick", EventArgs.Empty)
    End Sub

    Public Function Dir(ByVal ParamArray parts() As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", Path.Combine(parts)))
    End Function

    ''' <summary>Starts a program of the suite under Mono, in folder, with the given environment (no MONO_IOMAP unless given).</summary>
    Public Function Start(ByVal exe As String, ByVal args As String, ByVal folder As String, ByVal ParamArray env() As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & args) With {.UseShellExecute = False, .WorkingDirectory = folder}
        psi.EnvironmentVariables.Remove("MONO_IOMAP")
        For i As Integer = 0 To env.Length - 1 Step 2
            psi.EnvironmentVariables(env(i)) = env(i + 1)
        Next
        Return Process.Start(psi)
    End Function

    ''' <summary>Waits until cond holds, for at most seconds.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            If cond() Then Return True
            Threading.Thread.Sleep(200)
            Application.DoEvents()
        End While
        Return cond()
    End Function

    Private Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strOut As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return strOut.Trim()
    End Function

    ''' <summary>Clicks the visible window named title at x,y (its own coordinates).</summary>
    Public Sub ClickWindow(ByVal title As String, ByVal x As Integer, ByVal y As Integer)
        Xdotool("mousemove --window " & Newest(title) & " " & x & " " & y & " click 1")
    End Sub

    ''' <summary>Types text (xdotool key names between braces, e.g. {Tab}) into the visible window named title.</summary>
    Public Sub TypeWindow(ByVal title As String, ByVal text As String)
        TypeWindow(Newest(title), text)
    End Sub

    Public Sub TypeWindow(ByVal window As Long, ByVal text As String)
        Xdotool("windowfocus --sync " & window)
        For Each part As String In System.Text.RegularExpressions.Regex.Split(text, "(\{\w+\})")
            If part.StartsWith("{") Then
                Xdotool("key " & part.Trim("{"c, "}"c))
            ElseIf part <> "" Then
                Xdotool("type --delay 50 """ & part & """")
            End If
        Next
    End Sub

    ''' <summary>The visible windows named title.</summary>
    Public Function Windows(ByVal title As String) As Long()
        Return Xdotool("search --onlyvisible --name """ & title & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(id) Long.Parse(id)).ToArray()
    End Function

    ''' <summary>The visible window named title of the program that connected last.</summary>
    Public Function Newest(ByVal title As String) As Long
        Return Windows(title).DefaultIfEmpty(0).Max()
    End Function

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As Long
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As Long, ByVal propagate As Boolean, ByVal mask As Long, ByVal ev() As Long) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    ''' <summary>Closes the window as its close box does: sends it the WM_DELETE_WINDOW message that a window manager sends.</summary>
    Public Sub CloseWindow(ByVal window As Long)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' An XClientMessageEvent: type ClientMessage (33), window, message_type, format 32, data.
        Dim ev(23) As Long
        ev(0) = 33
        ev(4) = window
        ev(5) = XInternAtom(display, "WM_PROTOCOLS", False)
        ev(6) = 32
        ev(7) = XInternAtom(display, "WM_DELETE_WINDOW", False)
        XSendEvent(display, window, False, 0, ev)
        XCloseDisplay(display)
    End Sub

    ''' <summary>Where the visible window named title stands on the screen.</summary>
    Public Function WindowBounds(ByVal title As String) As Rectangle
        Dim geometry As Dictionary(Of String, Integer) = Xdotool("getwindowgeometry --shell " & Newest(title)).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split("="c)).ToDictionary(Function(kv) kv(0), Function(kv) Integer.Parse(kv(1)))
        Return New Rectangle(geometry("X"), geometry("Y"), geometry("WIDTH"), geometry("HEIGHT"))
    End Function

    Public Function WindowExists(ByVal title As String) As Boolean
        Return Newest(title) <> 0
    End Function

    ''' <summary>The running programs started from name.exe (Mono names them all mono-sgen).</summary>
    Public Function Running(ByVal name As String) As Process()
        Return Process.GetProcesses().Where(Function(p) ReadAll("/proc/" & p.Id & "/cmdline").Contains(name & ".exe")).ToArray()
    End Function

    Public Function ReadAll(ByVal file As String) As String
        If Not IO.File.Exists(file) Then Return ""
        Using s As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), r As New StreamReader(s)
            Return r.ReadToEnd()
        End Using
    End Function
End Module
