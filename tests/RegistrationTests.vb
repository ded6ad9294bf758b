Imports VisitorManagementSystem

''' <summary>The Visit Details screen's jobs, as the menu opens it.</summary>
Public Class RegistrationTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance writes its own camera picture, a solid red 60 by 80 PNG, and CAMERA_PICTURE
    ''' points the program at it. Saved photos are later checked for that red.
    ''' </summary>
    Private ReadOnly strPicture As String = Path.Combine(Path.GetTempPath(), "camera-" & Guid.NewGuid().ToString("N") & ".png")

    Public Sub New()
        FreshDatabase()
        ' Both globals are shared program state. Switching notification and pass printing off
        ' keeps Save from opening pop-ups or passes unless a test turns them back on.
        p_DisplayNotification = "N"
        p_blnPrintPass = False
        ' BOB SMITH, code E1 with mobile 98765, is the host the employee search, dial and
        ' appointment tests rely on.
        AddEmployee("E1", "BOB SMITH", "98765")
        Using bmp As New Bitmap(60, 80)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(strPicture, Imaging.ImageFormat.Png)
        End Using
        Environment.SetEnvironmentVariable("CAMERA_PICTURE", strPicture)
    End Sub

    ''' <summary>
    ''' Showing the form runs its Load work, such as filling combos and starting the camera, before
    ''' the test touches any control.
    ''' </summary>
    Private Function Opened() As frmRegistration
        Dim f As New frmRegistration
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' The screen searches on key-up, so setting Text alone lists nothing; the raised KeyUp starts
    ''' the search.
    ''' </summary>
    Private Sub Search(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        Raise(box, "OnKeyUp", New KeyEventArgs(Keys.E))
    End Sub

    ''' <summary>
    ''' A DataGridView cannot make a hidden cell current, and the leading columns may be hidden, so
    ''' the first visible cell of row 0 is chosen. The raised click then picks the row as a user
    ''' would.
    ''' </summary>
    Private Sub Pick(ByVal f As Form, ByVal grid As String)
        Dim dgv As DataGridView = Find(Of DataGridView)(f, grid)
        dgv.CurrentCell = dgv.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Raise(dgv, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Paints the grid as the screen does; tells whether the cell shows dark text.</summary>
    Private Function TextShown(ByVal dgv As DataGridView, ByVal row As Integer, ByVal column As String) As Boolean
        Using bmp As New Bitmap(dgv.Width, dgv.Height)
            dgv.DrawToBitmap(bmp, New Rectangle(Point.Empty, dgv.Size))
            ' Passing True clips the rectangle to the part on screen. Shrinking it by 3 pixels on
            ' each side leaves out borders and grid lines, so only text can count as dark.
            Dim rect As Rectangle = dgv.GetCellDisplayRectangle(dgv.Columns(column).Index, row, True)
            rect.Inflate(-3, -3)
            Return (From x In Enumerable.Range(rect.Left, rect.Width) From y In Enumerable.Range(rect.Top, rect.Height) Where bmp.GetPixel(x, y).GetBrightness() < 0.3).Any()
        End Using
    End Function

    <Fact>
    Public Sub VisitDetailsAndPeriodBaseOpenRegistration()
        ' Drive performs the menu click and passes each form that opens to the handler, which
        ' signs in the login form. The first registration screen is the daily one: Period Base
        ' opens a second, contract-employee screen showing the date picker, and Cancel closes the
        ' first.
        Register("ANN LEE", "ACME", "555")
        Register("CY DEE", "GLOBEX", "556")
        Dim menu As New MenuForm
        Dim kinds As New List(Of Boolean)
        Drive(Sub() MenuItem(menu, "VisitDetailsToolStripMenuItem").PerformClick(),
              Sub(g)
                  If TypeOf g Is frmRegistration Then
                      Dim r As frmRegistration = CType(g, frmRegistration)
                      kinds.Add(r.ForContractEmp)
                      If r.ForContractEmp Then
                          Assert.True(Find(Of DateTimePicker)(r, "DtpFrom").Visible)
                          r.Close()
                      Else
                          Click(r, "btnPeriodBase")
                          Click(r, "btnCancel")
                      End If
                  ElseIf TypeOf g Is LoginForm Then
                      SignIn(g)
                  End If
              End Sub)
        Assert.Equal({False, True}, kinds)
    End Sub

    <Fact>
    Public Sub SavedVisitorIsFoundAgainWithPhoto()
        Dim f As frmRegistration = Opened()
        ' Opening the screen lists the camera device and starts the live picture; WaitFor gives
        ' the first frame 5 seconds.
        Assert.Equal({"Stand-in Camera"}, Find(Of ListBox)(f, "lstDevices").Items.Cast(Of String))
        Assert.True(WaitFor(Function() Find(Of PictureBox)(f, "PicStream").Image IsNot Nothing, 5))
        FillVisitor(f, "ANN LEE", "ACME", "555")
        Find(Of TextBox)(f, "txtEmailId").Text = "ann@acme.com"
        ' An empty Save result means no message came up. A successful save clears the entry fields
        ' and the captured photo.
        Assert.Empty(Save(f))
        Assert.Equal("", Find(Of TextBox)(f, "txtFirstName").Text)
        Assert.Null(Find(Of PictureBox)(f, "picCapture").Image)
        ' ANNA ROSS goes in as a daily visitor with no photo, so the search "ann" lists two rows:
        ' the saved visitor and this one.
        Sql("INSERT INTO VISITOR (NAME, COMPANYNAME, DAILY_PERIODBASED) VALUES (:p0, :p1, :p2)", "ANNA ROSS", "GLOBEX", "D")
        Search(Find(Of TextBox)(f, "txtFirstName"), "ann")
        Dim dgv As DataGridView = Find(Of DataGridView)(f, "DGVisitor")
        Assert.Equal(2, dgv.RowCount)
        ' The visitor without a photo is listed, readable, beside the one with a photo.
        Assert.True(TextShown(dgv, 1, "Name"))
        ' Row 0 is the saved ANN LEE, whose company, email, gender and photo come back. Pixel (50,
        ' 75) lies inside the red camera picture, and a visitor who is not blacklisted leaves the
        ' back colour at the normal light blue.
        Pick(f, "DGVisitor")
        Assert.Equal("ANN LEE", Find(Of TextBox)(f, "txtFirstName").Text)
        Assert.Equal("ACME", Find(Of TextBox)(f, "txtVisitorCompany").Text)
        Assert.Equal("ann@acme.com", Find(Of TextBox)(f, "txtEmailId").Text)
        Assert.True(Find(Of RadioButton)(f, "rdMale").Checked)
        Dim photo As Bitmap = CType(Find(Of PictureBox)(f, "picCapture").Image, Bitmap)
        Assert.True(photo.GetPixel(50, 75).R > 200 AndAlso photo.GetPixel(50, 75).G < 60)
        Assert.Equal(Color.FromArgb(231, 243, 252), f.BackColor)
    End Sub

    <Fact>
    Public Sub KnownVisitorIsReplacedAndBlacklistedOneTintsForm()
        Dim f As frmRegistration = Opened()
        FillVisitor(f, "ANN LEE", "ACME", "555")
        Save(f)
        ' The visitor is blacklisted only in the table. The pink tint and the label appear only
        ' when the row is picked from the search.
        Dim id As Object = Sql("SELECT VISITORID FROM VISITOR")
        Sql("UPDATE VISITOR SET BLACKLISTED = :p0", "Y")
        Search(Find(Of TextBox)(f, "txtFirstName"), "LEE")
        Pick(f, "DGVisitor")
        Assert.Equal(Color.LightPink, f.BackColor)
        Assert.Equal("BLACKLISTED VISITOR", Find(Of Label)(f, "lblBlacklist").Text)
        ' Saving a visitor picked from the search with a new mobile updates the same VISITORID
        ' row, so the table still holds one visitor.
        Find(Of TextBox)(f, "txtMobile").Text = "777"
        FillVisitor(f, "ANN LEE", "ACME", "777")
        Assert.Empty(Save(f))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM VISITOR"))
        Assert.Equal("777", Sql("SELECT VISITORMOBILENUMBER FROM VISITOR WHERE VISITORID = :p0", id))
    End Sub

    <Fact>
    Public Sub EmployeeSearchFillsHost()
        Dim f As frmRegistration = Opened()
        ' Part of the surname, "smi", is enough to show the employee grid. Picking the row fills
        ' the host's name, code and mobile, and sets company and floor to BOB's TCS and First.
        Search(Find(Of TextBox)(f, "txtEmpName"), "smi")
        Assert.True(Find(Of DataGridView)(f, "DGEmp").Visible)
        Assert.True(TextShown(Find(Of DataGridView)(f, "DGEmp"), 0, "Name"))
        Pick(f, "DGEmp")
        Assert.Equal("BOB SMITH", Find(Of TextBox)(f, "txtEmpName").Text)
        Assert.Equal("E1", Find(Of TextBox)(f, "txtEmpCode").Text)
        Assert.Equal("98765", Find(Of Label)(f, "lblCellNo").Text)
        Assert.Equal("TCS", Find(Of ComboBox)(f, "cmbCompany").Text)
        Assert.Equal("First", Find(Of ComboBox)(f, "cmbFloor").Text)
    End Sub

    <Fact>
    Public Sub CtrlAFindsTodaysAppointmentWhichTheSaveMarks()
        ' CY DEE has appointments at L001 today and tomorrow. After Ctrl+A the name search looks
        ' in appointments and lists only today's, whose VISITORID is still "N" before any save.
        Sql("INSERT INTO DEPTMST (DEPARTMENTID, DEPTNAME) VALUES (:p0, :p1)", "HR", "Human Resources")
        Sql("INSERT INTO EMPLOYEEAPPOINTMENT (EMPLOYEEID, COMPANYID, COMPANYNAME, VISITORNAME, VISITORMOBILENUMBER, EMAIL, LOCATIONID, APPDATE) VALUES ('E1', 'TCS', :p0, :p1, '556', '', 'L001', :p2)", "GLOBEX", "CY DEE", Today.ToString("yyyy-MM-dd"))
        Sql("INSERT INTO EMPLOYEEAPPOINTMENT (EMPLOYEEID, COMPANYID, COMPANYNAME, VISITORNAME, LOCATIONID, APPDATE) VALUES ('E1', 'TCS', :p0, :p1, 'L001', :p2)", "GLOBEX", "CY DEE", Today.AddDays(1).ToString("yyyy-MM-dd"))
        Dim f As frmRegistration = Opened()
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A))
        Search(Find(Of TextBox)(f, "txtFirstName"), "CY D")
        Dim dgapp As DataGridView = Find(Of DataGridView)(f, "DGAPP")
        Assert.True(dgapp.Visible)
        Assert.Equal(1, dgapp.RowCount)
        Assert.Equal("N", dgapp.Rows(0).Cells("VISITORID").Value)
        Pick(f, "DGAPP")
        Assert.Equal("CY DEE", Find(Of TextBox)(f, "txtFirstName").Text)
        Assert.Equal("GLOBEX", Find(Of TextBox)(f, "txtVisitorCompany").Text)
        Assert.Equal("E1", Find(Of TextBox)(f, "txtEmpCode").Text)
        FillVisitor(f, "CY DEE", "GLOBEX", "556", "BOB SMITH")
        Assert.Empty(Save(f))
        ' After the save, today's appointment holds the new visitor's id, compared as text.
        Assert.Equal(Sql("SELECT VISITORID FROM VISITOR").ToString(), Sql("SELECT VISITORID FROM EMPLOYEEAPPOINTMENT WHERE APPDATE = :p0", Today.ToString("yyyy-MM-dd")))
    End Sub

    <Fact>
    Public Sub SaveNamesEachMissingComboAndFieldInTurn()
        Dim f As frmRegistration = Opened()
        Dim expected() As String = {"Please Select Company", "Please Select Department", "Please Select Floor", "Please Select Purpose"}
        ' Each Save returns the messages it raised, and one item means checking stopped at the
        ' first gap. Each round then gives one more combo its first item, so the messages come in
        ' a fixed order: company, department, floor, purpose, then the text fields.
        For Each pair In expected.Zip({"cmbCompany", "cmbDepartment", "cmbFloor", "cmbPurpose"}, Function(m, c) Tuple.Create(m, c))
            Assert.Equal({pair.Item1}, Save(f))
            Find(Of ComboBox)(f, pair.Item2).SelectedIndex = 0
        Next
        Assert.Equal({"Please Enter Name"}, Save(f))
        Find(Of TextBox)(f, "txtFirstName").Text = "ANN"
        Assert.Equal({"Please Enter Employee Name"}, Save(f))
        Find(Of TextBox)(f, "txtEmpName").Text = "BOB"
        Assert.Equal({"Please Enter Visitor's Company Name"}, Save(f))
        Find(Of TextBox)(f, "txtVisitorCompany").Text = "ACME"
        Find(Of TextBox)(f, "txtEmailId").Text = "ann@"
        Assert.Equal({"Please Enter Valid Email Id"}, Save(f))
        ' An email is checked only when one is entered, so clearing it lets the check move on to
        ' gender.
        Find(Of TextBox)(f, "txtEmailId").Text = ""
        Find(Of RadioButton)(f, "rdMale").Checked = False
        Find(Of RadioButton)(f, "rdFemale").Checked = False
        Assert.Equal({"Please Select Gender"}, Save(f))
        Find(Of RadioButton)(f, "rdFemale").Checked = True
        ' No photo has been captured here, so the last check fails and VISITOR stays empty.
        Assert.Equal({"Please capture image"}, Save(f))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM VISITOR"))
    End Sub

    <Fact>
    Public Sub OtherPurposeAsksForSpecificationAndSavesIt()
        Dim f As frmRegistration = Opened()
        Dim purpose As ComboBox = Find(Of ComboBox)(f, "cmbPurpose")
        FillVisitor(f, "ANN LEE", "ACME", "555")
        ' Purpose index 2 shows the specification box and label. Their text is saved to
        ' OTHERPURPOSEOFVISIT, and index 0 hides them again.
        purpose.SelectedIndex = 2
        Assert.True(Find(Of TextBox)(f, "txtSpecifyPurpose").Visible)
        Assert.True(Find(Of Label)(f, "lblSpecification").Visible)
        Find(Of TextBox)(f, "txtSpecifyPurpose").Text = "Audit"
        Assert.Empty(Save(f))
        Assert.Equal("Audit", Sql("SELECT OTHERPURPOSEOFVISIT FROM VISITOR"))
        purpose.SelectedIndex = 0
        Assert.False(Find(Of TextBox)(f, "txtSpecifyPurpose").Visible)
    End Sub

    <Fact>
    Public Sub PassShowsVisitorAndPrintsPdf()
        p_blnPrintPass = True
        ' New passes are counted as files in the user's PDF folder. The count taken first lets
        ' files left by earlier runs be ignored.
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As Integer = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        ' An 89 by 42 JPEG is put where the pass looks for its logo, and it is deleted after the
        ' save so other tests run without it.
        Dim strLogo As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Folder, "CompanyLogo")).FullName, "RENRITRO.jpg")
        Using bmp As New Bitmap(89, 42)
            bmp.Save(strLogo, Imaging.ImageFormat.Jpeg)
        End Using
        Dim f As frmRegistration = Opened()
        FillVisitor(f, "ANN LEE", "ACME", "555")
        Dim shown As String = Nothing
        Dim logo As Image = Nothing
        ' Save calls this with the pass form: its labels and logo are read and Print is pressed.
        ' The serial number is 1 because this is the first visitor in a fresh database.
        Assert.Empty(Save(f, Sub(pass)
                                 shown = Find(Of Label)(pass, "lblVisitorNameV").Text & "/" & Find(Of Label)(pass, "lblCompanyNameV").Text & "/" & Find(Of Label)(pass, "lblSrNO").Text
                                 logo = Find(Of PictureBox)(pass, "picLogo").Image
                                 Click(pass, "btnPrint")
                             End Sub))
        File.Delete(strLogo)
        Assert.Equal("ANN LEE/ACME/1", shown)
        ' The chosen company's logo, from CompanyLogo.
        Assert.NotNull(logo)
        ' The PDF appears some time after the click, so the wait allows 30 seconds.
        Assert.True(WaitFor(Function() Directory.Exists(pdfs) AndAlso Directory.GetFiles(pdfs, "*.pdf").Length > before, 30))
    End Sub

    <Fact>
    Public Sub MaterialRowsAreCheckedHandedBackAndReloaded()
        Dim f As frmRegistration = Opened()
        Dim texts As New List(Of String)
        Dim reloaded As New List(Of String)
        ' onForm sees every form that opens. f.MaterialDetails still being Nothing marks the first
        ' opening, before any rows were handed back; later openings are reloads.
        Dim onForm As Action(Of Form) = Sub(g)
                                            Dim dgv As DataGridView = g.Controls.Find("dgv", True).Cast(Of DataGridView).FirstOrDefault()
                                            If IsMessageBox(g) Then
                                                texts.Add(BoxText(g))
                                                g.DialogResult = DialogResult.OK
                                            ElseIf TypeOf g Is frmMaterialDetails AndAlso f.MaterialDetails Is Nothing Then
                                                ' Each row is purchase order, delivery note,
                                                ' material, unit (left empty) and quantity. Row 0
                                                ' gets no material, so a save can report it.
                                                dgv.Rows.Add("PO1", "DC1", "", Nothing, "2")
                                                dgv.Rows.Add("PO2", "DC2", "Bag", Nothing, "3")
                                                For Each pair In {"Kg", "Box"}.Select(Function(unit, i) Tuple.Create(unit, i))
                                                    ' The unit is picked from the UOM cell's own list, as the user does.
                                                    dgv.CurrentCell = dgv.Rows(pair.Item2).Cells("UOM")
                                                    dgv.BeginEdit(True)
                                                    Dim cbo As ComboBox = CType(dgv.EditingControl, ComboBox)
                                                    cbo.SelectedIndex = cbo.FindStringExact(pair.Item1)
                                                Next
                                                ' Opening a chosen unit again keeps it.
                                                dgv.CurrentCell = dgv.Rows(0).Cells("UOM")
                                                dgv.BeginEdit(True)
                                                ' Leaving Quantity while it holds "two" is refused
                                                ' with "Quantity must be Decimal", and the cell
                                                ' stays in edit. The next text, "2", therefore lands
                                                ' in Quantity, and EndEdit commits it.
                                                dgv.CurrentCell = dgv.Rows(0).Cells("Quantity")
                                                dgv.BeginEdit(True)
                                                dgv.EditingControl.Text = "two"
                                                dgv.CurrentCell = dgv.Rows(0).Cells("PurchaseOrder")
                                                dgv.EditingControl.Text = "2"
                                                dgv.EndEdit()
                                                ' The first save stops on row 0's blank material.
                                                ' Setting it to Laptop lets the second save close
                                                ' the dialog and hand the rows back.
                                                Click(g, "btnSave")
                                                dgv.Rows(0).Cells("Material").Value = "Laptop"
                                                Click(g, "btnSave")
                                            ElseIf TypeOf g Is frmMaterialDetails Then
                                                reloaded.AddRange(From r As DataGridViewRow In dgv.Rows Where Not r.IsNewRow Select CStr(r.Cells("Material").FormattedValue & "/" & r.Cells("UOM").FormattedValue))
                                                g.Close()
                                            End If
                                        End Sub
        Drive(Sub() Click(f, "btnMaterialdet"), onForm)
        Assert.Equal({"Quantity must be Decimal", "Material Can not be blank"}, texts)
        Assert.True(f.IsMaterialExist)
        ' Each handed-back row starts with a serial number, and in these rows the last two fields
        ' both hold the quantity.
        Assert.Equal({"1", "PO1", "DC1", "Laptop", "2", "2"}, f.MaterialDetails.Rows(0).ItemArray.Select(Function(v) v.ToString()))
        Assert.Equal({"2", "PO2", "DC2", "Bag", "3", "3"}, f.MaterialDetails.Rows(1).ItemArray.Select(Function(v) v.ToString()))
        ' Opening the dialog again with saved rows must reload each material with the unit picked
        ' from the UOM list.
        Drive(Sub() Click(f, "btnMaterialdet"), onForm)
        Assert.Equal({"Laptop/Kg", "Bag/Box"}, reloaded)
    End Sub

    <Fact>
    Public Sub DialStartsDialerOnHostMobile()
        Dim strLog As String = Path.Combine(Path.GetTempPath(), "vms-dial-" & Guid.NewGuid().ToString("N") & ".log")
        Environment.SetEnvironmentVariable("TAPI3LIB_LOG", strLog)
        ' p_IsTapiAllowed "Y" shows the Dial button. The dialer started from this process gets
        ' TAPI3LIB_LOG from its environment, so its log shows the host's mobile 98765 being
        ' dialled.
        p_IsTapiAllowed = "Y"
        Dim f As frmRegistration = Opened()
        Assert.True(Find(Of Button)(f, "cmdDial").Visible)
        Search(Find(Of TextBox)(f, "txtEmpName"), "BOB")
        Pick(f, "DGEmp")
        Click(f, "cmdDial")
        Assert.True(WaitFor(Function() ReadAll(strLog).Contains("|98765|connect")))
    End Sub

    <Fact>
    Public Sub SaveNotifiesEmployeeWhoseAnswerReachesReception()
        Dim strLog As String = Path.Combine(Path.GetTempPath(), "vms-recept-" & Guid.NewGuid().ToString("N") & ".log")
        ' The receptionist and the notify server are started from the program's Notification
        ' folders and given 1.5 seconds to come up before the save.
        Dim strEmployee As String = Path.Combine(Folder, "Notification", "Employee")
        Start(Path.Combine(Folder, "Notification", "Receptionist", "PopupRecept.exe"), "", Folder, "POPUPRECEPT_LOG", strLog)
        Start(Path.Combine(strEmployee, "PopupNotifyServer.exe"), "", Folder)
        Threading.Thread.Sleep(1500)
        ' With notification on, saving a visitor with a host brings up the pop-up. Its Send
        ' Immediately answer at (40, 170) reaches the receptionist log with employee, visitor,
        ' company and mobile.
        p_DisplayNotification = "Y"
        Dim f As frmRegistration = Opened()
        FillVisitor(f, "ANN LEE", "ACME", "555", "BOB SMITH")
        Assert.Empty(Save(f))
        Assert.True(WaitFor(Function() WindowExists("TaskBarNotifier")), "pop-up")
        Assert.Contains(Path.Combine(strEmployee, "c:\\1.jpg"), Directory.GetFiles(strEmployee))
        Threading.Thread.Sleep(1000)
        ClickWindow("TaskBarNotifier", 40, 170)
        Assert.True(WaitFor(Function() ReadAll(strLog).Contains("Send Immediately")))
        Assert.StartsWith("Employee : BOB SMITH" & vbCrLf & vbCrLf & "Visitor : ANN LEE" & vbCrLf & "Comp :  ACME" & vbCrLf & "Mobile : 555", ReadAll(strLog))
    End Sub

    <Fact>
    Public Sub CancelClosesRegistration()
        Dim f As frmRegistration = Opened()
        Click(f, "btnCancel")
        ' Cancel disposes the screen, not merely hides it.
        Assert.True(f.IsDisposed)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        ' Clearing CAMERA_PICTURE keeps later tests in the process from seeing this instance's
        ' picture. The named helper programs any test started are then killed.
        Environment.SetEnvironmentVariable("CAMERA_PICTURE", Nothing)
        For Each p As Process In {"PopupRecept", "PopupNotifyServer", "NotifyArgs", "Dialer.NET"}.SelectMany(AddressOf Running)
            p.Kill()
        Next
    End Sub
End Class
