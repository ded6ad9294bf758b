''' <summary>NotifyArgs as PopupNotifyServer starts it, answering to the PopupRecept stand-in.</summary>
Public Class NotifyArgsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder, which is the working directory of both processes and holds
    ''' the receptionist log.
    ''' </summary>
    Private ReadOnly strFolder As String = Path.Combine(Path.GetTempPath(), "notify-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly strLog As String = Path.Combine(strFolder, "recept.log")
    Private objRecept As Process
    Private objNotify As Process

    Public Sub New()
        Directory.CreateDirectory(strFolder)
        ' A solid red 40 by 60 JPEG is the visitor photo. The on-screen test looks for its
        ' strongly red pixels.
        Using bmp As New Bitmap(40, 60), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Red)
            bmp.Save(Path.Combine(strFolder, "c:\\1.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    Private Sub StartRecept()
        ' POPUPRECEPT_LOG sends the receptionist's answers to strLog. The 1.5 second pause gives
        ' the program time to come up before the notifier answers it.
        objRecept = Start(Dir("VisitorManagementSystem", "Notification", "Receptionist", "PopupRecept.exe"), "", strFolder, "POPUPRECEPT_LOG", strLog)
        Threading.Thread.Sleep(1500)
    End Sub

    Private Sub StartNotify()
        ' The one argument holds visitor, company, mobile, an address and employee, split by '!',
        ' with '~' inside the name. The answers show them as "ANN LEE", "ACME", "555" and "BOB".
        objNotify = Start(Dir("VisitorManagementSystem", "Notification", "Employee", "NotifyArgs.exe"), """ANN~LEE!ACME!555!127.0.0.1!BOB""", strFolder)
        Assert.True(WaitFor(Function() WindowExists("TaskBarNotifier")))
        Threading.Thread.Sleep(1000)
    End Sub

    Private Function Answers() As String()
        ' Each answer ends with a "----" line, so splitting on it gives one entry per answer.
        ' RemoveEmptyEntries drops the empty piece after the last one.
        Return ReadAll(strLog).Split({"----" & vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub SendImmediatelyAnswersReceptionAndEnds()
        StartRecept()
        StartNotify()
        ' The three answer buttons sit at y = 170. By the logged answers, x = 40 is Send
        ' Immediately, 170 is Send After Next Instruction and 232 is Dont Send.
        ClickWindow("TaskBarNotifier", 40, 170)
        Assert.True(objNotify.WaitForExit(10000))
        Assert.True(WaitFor(Function() Answers().Length = 1))
        ' The expected text also fixes the layout: a blank line after the employee and after the
        ' mobile, two spaces after "Comp :", and the answer last.
        Assert.Equal("Employee : BOB" & vbCrLf & vbCrLf & "Visitor : ANN LEE" & vbCrLf & "Comp :  ACME" & vbCrLf & "Mobile : 555" & vbCrLf & vbCrLf & "Send Immediately" & vbCrLf, Answers()(0))
    End Sub

    <Fact>
    Public Sub SendLaterStaysOpenOnce()
        StartRecept()
        StartNotify()
        ClickWindow("TaskBarNotifier", 170, 170)
        Assert.True(WaitFor(Function() Answers().Length = 1))
        Assert.EndsWith("Send After Next Instruction" & vbCrLf, Answers()(0))
        ' A second Send Later click must neither end the notifier nor log another answer, so that
        ' choice works once.
        ClickWindow("TaskBarNotifier", 170, 170)
        Threading.Thread.Sleep(1500)
        Assert.False(objNotify.HasExited)
        Assert.Single(Answers())
    End Sub

    <Fact>
    Public Sub DontSendAtItsFirstLettersEnds()
        StartRecept()
        StartNotify()
        ClickWindow("TaskBarNotifier", 232, 170)
        Assert.True(objNotify.WaitForExit(10000))
        Assert.True(WaitFor(Function() Answers().Length = 1))
        Assert.EndsWith("Dont Send" & vbCrLf, Answers()(0))
    End Sub

    <Fact>
    Public Sub FailedSendShowsErrorAndStaysOpen()
        ' No receptionist runs in this test, so sending fails; the notifier shows the error window
        ' and keeps running.
        StartNotify()
        ClickWindow("TaskBarNotifier", 40, 170)
        Assert.True(WaitFor(Function() WindowExists("Error Sending Files")))
        Assert.False(objNotify.HasExited)
    End Sub

    <Fact>
    Public Sub ShowsVisitorOnScreenAndCloseButtonEnds()
        StartNotify()
        Dim rect As Rectangle = WindowBounds("TaskBarNotifier")
        Using bmp As New Bitmap(rect.Width, rect.Height), g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(rect.Location, Point.Empty, rect.Size)
            ' The window is copied from the screen, so it has to be visible and not covered.
            ' Colours are matched exactly against every pixel.
            Dim pixels As List(Of Color) = (From x In Enumerable.Range(0, rect.Width) From y In Enumerable.Range(0, rect.Height) Select bmp.GetPixel(x, y)).ToList()
            ' The photo, the content text, the titles and the close button.
            Assert.Contains(pixels, Function(c) c.R > 200 AndAlso c.G < 50 AndAlso c.B < 50)
            For Each clr As Color In {Color.Yellow, Color.LightYellow, Color.FromArgb(192, 192, 192)}
                Assert.Contains(pixels, Function(c) c.ToArgb() = clr.ToArgb())
            Next
        End Using
        ' (285, 45) is the close button near the window's top right, and clicking it must end the
        ' process.
        ClickWindow("TaskBarNotifier", 285, 45)
        Assert.True(objNotify.WaitForExit(10000))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only processes a test started and that still run are killed, so a failed assertion
        ' leaves no windows for the next test. Tests that never start the receptionist leave it
        ' Nothing, and it is skipped.
        For Each p As Process In {objNotify, objRecept}
            If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
        Next
    End Sub
End Class
