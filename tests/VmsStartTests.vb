Imports VisitorManagementSystem

''' <summary>Start, login and the menu.</summary>
Public Class VmsStartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a newly created database;
    ''' notifications and pass printing are switched off for all of them.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
        p_DisplayNotification = "N"
        p_blnPrintPass = False
    End Sub

    ''' <summary>
    ''' Every message box the login raises is answered OK, and its text is returned, so an empty
    ''' list means the login went through without complaint.
    ''' </summary>
    Private Function TryLogin(ByVal f As LoginForm, ByVal user As String, ByVal password As String) As List(Of String)
        Return Answer(Sub() SignIn(f, user, password))
    End Function

    ''' <summary>Starts the program as its user does; hands back its login window once that shows.</summary>
    Private Function StartToLogin(ByRef login As Long) As Process
        ' Windows already showing this exact title, perhaps from another instance, are noted so
        ' that only the new program's window is taken as its login.
        Dim before() As Long = Windows("^Visitor Management System$")
        ' MONO_IOMAP is set here because Start otherwise removes it from the child's environment.
        StartToLogin = Start(Path.Combine(Folder, "VisitorManagementSystem.exe"), "", Folder, "MONO_IOMAP", "all")
        ' Fails the test if no new login window shows within WaitFor's default of 20 seconds.
        Assert.True(WaitFor(Function() Windows("^Visitor Management System$").Except(before).Any()))
        login = Windows("^Visitor Management System$").Except(before).First()
        Threading.Thread.Sleep(1000)
    End Function

    <Fact>
    Public Sub StartShowsLoginAndCancelEnds()
        Dim login As Long
        Using p As Process = StartToLogin(login)
            ' Escape on the login form must end the whole program.
            TypeWindow(login, "{Escape}")
            Assert.True(p.WaitForExit(15000))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingLoginEndsWithoutMenu()
        Dim login As Long
        Using p As Process = StartToLogin(login)
            ' Sends the close box's WM_DELETE_WINDOW message rather than a key.
            CloseWindow(login)
            ' The menu, had it opened, would keep the program running.
            Assert.True(p.WaitForExit(15000))
        End Using
    End Sub

    <Fact>
    Public Sub LoginChecksTrialThenPairThenStartsNotification()
        Dim f As New LoginForm
        f.Show()
        ' On an empty database, the right user and password still meet the trial message.
        Assert.Equal({"VMS Demo Version Trial Period Expired"}, TryLogin(f, "admin", "admin"))
        ' Once two visitors exist, the trial check passes and the password is checked.
        Assert.Empty(Register("ANN LEE", "ACME", "555"))
        Assert.Empty(Register("CY DEE", "GLOBEX", "556"))
        Assert.Equal({"The username and password pair is incorrect"}, TryLogin(f, "admin", "secret"))
        Assert.False(Login)
        ' A password differing only in case is refused, while the next step shows that the user
        ' name's case does not matter.
        Assert.Equal({"The username and password pair is incorrect"}, TryLogin(f, "admin", "ADMIN"))
        ' Cleared first so that the assertion below shows the login itself set it.
        p_strFormName = ""
        Assert.Empty(TryLogin(f, "Admin", "admin"))
        Assert.True(Login)
        Assert.Equal("Visitor Management System", p_strFormName)
        Assert.True(p_blnPhotoIDRequired)
        ' Exactly one of each notification process must run, which needs the processes that
        ' Dispose kills between tests.
        Assert.True(WaitFor(Function() Running("PopupRecept").Length = 1 AndAlso Running("PopupNotifyServer").Length = 1))
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub TrialEndsPastFiftyVisitorsAndForLoneVisitor()
        Dim f As New LoginForm
        f.Show()
        ' A single visitor, even with an email, still ends the trial; so do 51 visitors.
        Sql("INSERT INTO VISITOR (NAME, EMAIL) VALUES (:p0, :p1)", "ANN", "ann@example.com")
        Assert.Equal({"VMS Demo Version Trial Period Expired"}, TryLogin(f, "admin", "admin"))
        For i As Integer = 1 To 50
            Sql("INSERT INTO VISITOR (NAME) VALUES (:p0)", "V" & i)
        Next
        Assert.Equal({"VMS Demo Version Trial Period Expired"}, TryLogin(f, "admin", "admin"))
    End Sub

    <Fact>
    Public Sub MenuDemoItemsShowTheirPictureAndLogOutCloses()
        Register("ANN LEE", "ACME", "555")
        Register("CY DEE", "GLOBEX", "556")
        Dim menu As New MenuForm
        Dim items() As String = ("Master User Location Department Purpose Category Card LocationCompany DepartmentAllocation Services ServiceProvider LocationService " &
            "TypeOfService Group GroupUser UserFunction GroupFunction UserAccess GroupAccess Employe Secretory EmployeeUpload VisitorMaster VisitClose " &
            "VisitIntermediateCLose PeriodBasedVisitor ChangePassword Outward").Split(" "c)
        Dim shown As New List(Of String)
        Dim texts As New List(Of String)
        ' Each menu item may show a login form, which is signed in as admin, a picture form, whose
        ' existing image is recorded before the form is closed, and the demo message box.
        Dim onForm As Action(Of Form) = Sub(g)
                                            If TypeOf g Is LoginForm Then
                                                SignIn(g)
                                            ElseIf TypeOf g Is frmImage Then
                                                Dim pic As PictureBox = Find(Of PictureBox)(g, "PictureBox1")
                                                If File.Exists(pic.ImageLocation) Then shown.Add(pic.ImageLocation)
                                                Click(g, "PictureBox1")
                                                g.Close()
                                            ElseIf IsMessageBox(g) Then
                                                texts.Add(BoxText(g))
                                                g.DialogResult = DialogResult.OK
                                            End If
                                        End Sub
        For Each strItem As String In items
            Drive(Sub() MenuItem(menu, strItem & "ToolStripMenuItem").PerformClick(), onForm)
        Next
        ' Every item must show an image file that exists and differs from every other item's.
        Assert.Equal(items.Length, shown.Distinct().Count())
        Assert.Contains(Folder & "\images\visitclose.jpg", shown)
        ' Exactly one demo box per item, and no other box.
        Assert.Equal(Enumerable.Repeat("This is Demo version.", items.Length), texts)
        Assert.True(menu.Visible)
        MenuItem(menu, "LogOutToolStripMenuItem").PerformClick()
        Assert.True(menu.IsDisposed)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        ' Processes the programs started are killed so that later tests' counts of running
        ' processes start from none.
        For Each p As Process In Running("PopupRecept").Concat(Running("PopupNotifyServer")).Concat(Running("VisitorManagementSystem"))
            p.Kill()
        Next
    End Sub
End Class
