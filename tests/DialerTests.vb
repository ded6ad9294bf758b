Imports Dialer.NET

Public Class DialerTests
    ''' <summary>
    ''' Each xUnit test runs on a new instance, so every test gets its own temp log and never reads
    ''' lines written by another test.
    ''' </summary>
    Private ReadOnly strExe As String = Dir("Dialer.NET", "Dialer.NET.exe")
    Private ReadOnly strLog As String = Path.Combine(Path.GetTempPath(), "dialer-" & Guid.NewGuid().ToString("N") & ".log")

    <Fact>
    Public Sub StartDialsCleanedNumberAndHandUpEndsProgram()
        ' The quoted argument is the number and 0 is the modem index. TAPI3LIB_LOG and
        ' TAPI3LIB_MODEMS go into the child's environment as the log file and the list of modem
        ' names. "+7 12 3456" is expected to reach Modem A as 3456, the same trimming PreparePhone
        ' shows below.
        Using p As Process = Start(strExe, """+7 12 3456"" 0", Path.GetTempPath(), "TAPI3LIB_LOG", strLog, "TAPI3LIB_MODEMS", "Modem A;Modem B")
            Assert.True(WaitFor(Function() ReadAll(strLog).Contains("connect")))
            Assert.Equal("Modem A|3456|connect", ReadAll(strLog).Trim())
            ' The pause lets the window finish showing before the click at (110, 38), which hangs
            ' up. That logs a disconnect and ends the process, and the shutdown line has empty
            ' modem and number fields.
            Threading.Thread.Sleep(1000)
            ClickWindow("Dialer.NET", 110, 38)
            Assert.True(p.WaitForExit(20000))
        End Using
        Assert.Contains("Modem A|3456|disconnect", ReadAll(strLog))
        Assert.Contains("||shutdown", ReadAll(strLog))
    End Sub

    <Fact>
    Public Sub MissingModemShowsSettingsMessage()
        Environment.SetEnvironmentVariable("TAPI3LIB_LOG", strLog)
        ' No modem is behind index 5, so dialcall answers with the settings message that Answer
        ' collects, and nothing is dialled or logged.
        Dim f As New frmMain With {.modem = 5}
        Find(Of TextBox)(f, "txtNumber").Text = "3456"
        Assert.Equal({"Please check modem settings"}, Answer(AddressOf f.dialcall))
        Assert.Equal("", ReadAll(strLog))
    End Sub

    <Fact>
    Public Sub DialButtonDialsTheBoxNumber()
        Environment.SetEnvironmentVariable("TAPI3LIB_LOG", strLog)
        Dim f As New frmMain With {.modem = 0}
        Dim btn As Button = Find(Of Button)(f, "cmdDial")
        ' "12-3456#" is expected to dial as 3456: the dash and '#' go, and 12 is dropped as the
        ' own area code.
        Find(Of TextBox)(f, "txtNumber").Text = "12-3456#"
        Assert.True(btn.Enabled)
        Click(f, "cmdDial")
        Assert.Equal("Stand-in Modem|3456|connect", ReadAll(strLog).Trim())
        ' Dial stays enabled only while the box holds text.
        Find(Of TextBox)(f, "txtNumber").Text = ""
        Assert.False(btn.Enabled)
    End Sub

    <Fact>
    Public Sub PreparePhoneDropsOwnCountryAndAreaCodesOnly()
        Dim f As New frmMain
        ' The expectations assume own country code 7 and area code 12. "+7 12" loses both; "+44"
        ' keeps everything; "+7 13" keeps 13; "(12) 34*56" loses the brackets, the star and 12;
        ' "+73456", with nothing between +7 and the rest, stays whole.
        Assert.Equal("3456", f.PreparePhone("+7 12 3456"))
        Assert.Equal("+44 12 3456", f.PreparePhone("+44 12 3456"))
        Assert.Equal("13 3456", f.PreparePhone("+7 13 3456"))
        Assert.Equal("3456", f.PreparePhone("(12) 34*56"))
        Assert.Equal("+73456", f.PreparePhone("+73456"))
    End Sub

    <Fact>
    Public Sub AreaCodeDialogSavesCodesAndHandsBackTheMainForm()
        ' Random two- and three-digit codes make the registry values differ from earlier runs, so
        ' GetSetting cannot pass on stale settings.
        Dim strCodes() As String = {CStr(New Random().Next(10, 99)), CStr(New Random().Next(100, 999))}
        Using p As Process = Start(strExe, "3456 0", Path.GetTempPath(), "TAPI3LIB_LOG", strLog)
            Assert.True(WaitFor(Function() ReadAll(strLog).Contains("connect")))
            Threading.Thread.Sleep(1000)
            ' The Area Code button lies below the form's visible part: the user reaches it with Tab.
            TypeWindow("Dialer.NET", "{Tab}{space}")
            Assert.True(WaitFor(Function() WindowExists("^Area Code Setting$")))
            ' The two codes go into the dialog's boxes in Tab order, and the last Tab plus space
            ' presses its save button. The dialog closing and the main window still taking the
            ' hang-up click show control came back to the main form.
            TypeWindow("^Area Code Setting$", strCodes(0) & "{Tab}" & strCodes(1) & "{Tab}{space}")
            Assert.True(WaitFor(Function() Not WindowExists("^Area Code Setting$")))
            Assert.Equal(strCodes(0), GetSetting("Dialer.NET", "AreaCodeSetting", "CountryAreaCode"))
            Assert.Equal(strCodes(1), GetSetting("Dialer.NET", "AreaCodeSetting", "AreaCode"))
            ClickWindow("Dialer.NET", 110, 38)
            Assert.True(p.WaitForExit(20000))
        End Using
    End Sub
End Class
