Imports RENRITRO.Win.DataConnection
Imports VisitorManagementSystem

''' <summary>The visitor management system as its user meets it, on data the tests make.</summary>
Public Module Vms

    Public ReadOnly Folder As String = Dir("VisitorManagementSystem")

    ''' <summary>A new database from the shipped schema, connected as the menu connects it.</summary>
    Public Sub FreshDatabase()
        If objCon IsNot Nothing Then objCon.CloseFactoryConnection()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        File.Delete(Path.Combine(Folder, "vms.db"))
        objCon = New DBProvider()
        objCon.EstablishFactoryConnection()
        Call New clsCommonLib().getDatabaseType()
        GetParameters()
    End Sub

    ''' <summary>Runs SQL with values bound to :p0, :p1, ...</summary>
    Public Function Sql(ByVal strSQL As String, ByVal ParamArray values() As Object) As Object
        Dim arr(Math.Max(values.Length, 1) - 1, 1) As Object
        For i As Integer = 0 To values.Length - 1
            arr(i, 0) = "p" & i
            arr(i, 1) = values(i)
        Next
        Return objCon.ExecuteScalar(values.Length > 0, CommandType.Text, strSQL, arr)
    End Function

    Public Sub AddEmployee(ByVal id As String, ByVal name As String, ByVal mobile As String)
        Sql("INSERT INTO EMPLOYEEMST (EMPLOYEEID, EMPLOYEENAME, COMPANYID, DEPARTMENTID, FLOOR, EXTENSION, EMPCELLNO, WORKINGSTATUS) VALUES (:p0, :p1, 'TCS', 'HR', 'First', '201', :p2, 'C')", id, name, mobile)
    End Sub

    ''' <summary>Logs in on the login form as its user does.</summary>
    Public Sub SignIn(ByVal f As Form, Optional ByVal user As String = "admin", Optional ByVal password As String = "admin")
        Find(Of TextBox)(f, "txtUsername").Text = user
        Find(Of TextBox)(f, "txtPassword").Text = password
        Click(f, "btnLogin")
    End Sub

    ''' <summary>Fills the visitor's required fields as a user does.</summary>
    Public Sub FillVisitor(ByVal f As frmRegistration, ByVal name As String, ByVal company As String, ByVal mobile As String, Optional ByVal host As String = "BOB")
        Find(Of TextBox)(f, "txtFirstName").Text = name
        Find(Of TextBox)(f, "txtVisitorCompany").Text = company
        Find(Of TextBox)(f, "txtMobile").Text = mobile
        Find(Of TextBox)(f, "txtEmpName").Text = host
        Find(Of RadioButton)(f, "rdMale").Checked = True
        For Each strCombo As String In {"cmbCompany", "cmbDepartment", "cmbFloor", "cmbPurpose", "cmbCategory"}
            Find(Of ComboBox)(f, strCombo).SelectedIndex = 0
        Next
        If p_blnPhotoIDRequired Then Click(f, "BtnCapture")
    End Sub

    ''' <summary>Clicks Save; message boxes are answered and the pass closed. Returns the boxes' texts.</summary>
    Public Function Save(ByVal f As frmRegistration, Optional ByVal onPass As Action(Of frmVisitorPass5) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Drive(Sub() Click(f, "btnSave"), Sub(g)
                                             If IsMessageBox(g) Then
                                                 texts.Add(BoxText(g))
                                                 g.DialogResult = DialogResult.OK
                                             ElseIf TypeOf g Is frmVisitorPass5 Then
                                                 If onPass IsNot Nothing Then onPass(CType(g, frmVisitorPass5))
                                                 g.Close()
                                             End If
                                         End Sub)
        Return texts
    End Function

    ''' <summary>Registers and saves one visitor through the Visit Details screen.</summary>
    Public Function Register(ByVal name As String, ByVal company As String, ByVal mobile As String) As List(Of String)
        Dim f As New frmRegistration
        f.Show()
        FillVisitor(f, name, company, mobile)
        Register = Save(f)
        f.Close()
    End Function
End Module
