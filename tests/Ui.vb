Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the programs' forms the way a user does, on this test's thread or as a process.</summary>
Public Module Ui

    ''' <summary>Runs action; each message box it shows is answered with reply. Returns the boxes' texts.</summary>
    Public Function Answer(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                           texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.DialogResult = reply
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Raises a control's Click the way a mouse click does, through its handlers.</summary>
    Public Sub Click(ByVal parent As Control, ByVal name As String)
        Dim ctl As Control = Find(Of Control)(parent, name)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    Public Function Dir(ByVal ParamArray parts() As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", Path.Combine(parts)))
    End Function

    ''' <summary>Starts a program of the suite under Mono, in folder, with the given environment.</summary>
    Public Function Start(ByVal exe As String, ByVal args As String, ByVal folder As String, ByVal ParamArray env() As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & args) With {.UseShellExecute = False, .WorkingDirectory = folder}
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

    ''' <summary>Clicks the window named title at x,y (client coordinates) with xdotool.</summary>
    Public Sub ClickWindow(ByVal title As String, ByVal x As Integer, ByVal y As Integer)
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", "search --name """ & title & """ mousemove --window %1 " & x & " " & y & " click 1") With {.UseShellExecute = False})
        p.WaitForExit()
    End Sub

    Public Function WindowExists(ByVal title As String) As Boolean
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strOut As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return strOut.Trim() <> ""
    End Function

    Public Function ReadAll(ByVal file As String) As String
        If Not IO.File.Exists(file) Then Return ""
        Using s As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), r As New StreamReader(s)
            Return r.ReadToEnd()
        End Using
    End Function
End Module
