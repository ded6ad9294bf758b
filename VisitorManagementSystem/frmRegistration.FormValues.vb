' Holds the data side of the visitor registration form: it fills the card list, reads and escapes
' the form's inputs into shared fields, checks them, clears the form, and issues visit serial
' numbers and visitor IDs from the database. GetFormValues copies control text into class fields
' with single quotes doubled, and ValidateForm and saveimage then read those fields, so
' GetFormValues has to run before either of them. Every query is built as text and branches on
' g_DbType, because the Oracle and MSSQL schemas differ in column names and date functions. The
' card list and employee lookup depend on the company, department and floor combos being filled
' first. ClearFormValues resets both the controls and the appointment and material state.
Partial Public Class frmRegistration
    Inherits BaseForm

#Region "Variables"
    ''' <summary>
    ''' Shared DataSet that setEmployeeDetails fills and disposes; FillCardInventory declares its
    ''' own local of the same name, which hides this one.
    ''' </summary>
    Private objDS As DataSet
    ''' <summary>
    ''' Appointment link for the current registration; ClearFormValues empties it so the next
    ''' visitor starts unlinked.
    ''' </summary>
    Private strAppointmentId As String
#End Region

#Region "Controls"
#End Region

    ''' <summary>
    ''' Binds cmbCardNumber to the CARDNUMBER values still marked issued = 'N' for this location and
    ''' the chosen company, department and floor. Company and department are matched on the col2 of
    ''' their selected items, so both combos need a selected item before this is called. The floor
    ''' column is FLOOR under Oracle and BLDGFLOOR under MSSQL, and the floor text has its quotes
    ''' doubled because it is typed into the SQL literal. When no card matches, the DataSource is
    ''' set to Nothing so that cards from an earlier selection are not left in the list.
    ''' </summary>
    Public Sub FillCardInventory()
        Dim objDS As DataSet
        Try
            Select Case g_DbType
                Case DBTypeEnum.Oracle
                    strSQL = "select CARDNUMBER from CARDMST where issued = 'N' AND LOCATIONID = '" & g_LocationId & "' AND COMPANYID ='" & cmbCompany.SelectedItem.col2.ToString & "' AND DEPARTMENTID = '" & cmbDepartment.SelectedItem.col2.ToString & "' AND FLOOR = '" & Replace(cmbFloor.Text, "'", "''") & "' "
                Case DBTypeEnum.MSSQL
                    strSQL = "select CARDNUMBER from CARDMST where issued = 'N' AND LOCATIONID = '" & g_LocationId & "' AND COMPANYID ='" & cmbCompany.SelectedItem.col2.ToString & "' AND DEPARTMENTID = '" & cmbDepartment.SelectedItem.col2.ToString & "' AND BLDGFLOOR = '" & Replace(cmbFloor.Text, "'", "''") & "' "
            End Select
            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "CARD")
            If objDS.Tables(0).Rows.Count > 0 Then
                With cmbCardNumber
                    .DisplayMember = "CARDNUMBER"
                    .DataSource = objDS.Tables("CARD")
                End With
            Else
                Me.cmbCardNumber.DataSource = Nothing
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If objDS IsNot Nothing Then objDS.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Checks the combos in a fixed order (company, department, floor, card, purpose, category) and
    ''' stops at the first one that is blank. It shows a message, puts the focus on that combo and
    ''' leaves blnValidateCombo False for the caller to read. A card is only required when
    ''' p_blnCardRequired is True. Only the Text of each combo is tested, not whether an item is
    ''' actually selected.
    ''' </summary>
    Private Sub validatecombovalues()
        Dim strMessage As String = ""
        blnValidateCombo = True
        If cmbCompany.Text = "" Then
            objCommon.ShowErrorMessage("Please Select Company")
            blnValidateCombo = False
            cmbCompany.Focus()
            Exit Sub
        ElseIf cmbDepartment.Text = "" Then
            objCommon.ShowErrorMessage("Please Select Department")
            blnValidateCombo = False
            cmbDepartment.Focus()
            Exit Sub
        ElseIf cmbFloor.Text = "" Then
            objCommon.ShowErrorMessage("Please Select Floor")
            blnValidateCombo = False
            cmbFloor.Focus()
            Exit Sub
        ElseIf p_blnCardRequired = True AndAlso cmbCardNumber.Text = "" Then
            objCommon.ShowErrorMessage("Please Select Card")
            blnValidateCombo = False
            cmbCardNumber.Focus()
            Exit Sub
        ElseIf cmbPurpose.Text = "" Then
            objCommon.ShowErrorMessage("Please Select Purpose")
            blnValidateCombo = False
            cmbPurpose.Focus()
            Exit Sub
        ElseIf cmbCategory.Text = "" Then
            objCommon.ShowErrorMessage("Please Select Category")
            blnValidateCombo = False
            cmbCategory.Focus()
            Exit Sub
        End If


    End Sub
    '#Region "Save image File"
    Public Function saveimage() As String

        Dim objfile As New OpenFileDialog()
        Dim decFileLength As Integer = 0
        Dim strFile As String
        Dim strDirectory As String
        Dim strTmpFile As String = ""
        Dim strNewFile As String = ""
        Dim strPicName As String = ""
        Dim strFolderName As String = ""

        ' Photos are stored under a per-visit folder in this root, so a visitor's images are
        ' grouped by strSrNo.
        strDirectory = "C:\\VisitorPhoto\\"
        Try
            ' Create File folder name
            strFolderName = strSrNo

            ' The folder is created on first use so that the Save below always has a directory to
            ' write into.
            If Not System.IO.Directory.Exists(strDirectory & strFolderName) Then
                System.IO.Directory.CreateDirectory(strDirectory & strFolderName)
            End If

            Dim strFilesList As String()
            strFilesList = System.IO.Directory.GetFiles(strDirectory & "\\" & strFolderName)
            decFileLength = strFilesList.Length
            decFileLength += 1

            ' The file is named after strFirstName, so GetFormValues must have run first. A second
            ' save for the same name in the same folder replaces the earlier file.
            strPicName = strFirstName
            strNewFile = strDirectory & strFolderName & "\\" & strPicName & ".jpeg"
            ' Writes the captured picture as JPEG. If picCapture holds no image, this throws, and
            ' the Catch below turns it into an empty return.
            picCapture.Image.Save(strNewFile, System.Drawing.Imaging.ImageFormat.Jpeg)

        Catch ex As Exception
            ' Any failure shows the error and returns "", so the caller has to treat an empty
            ' string as "no photo saved".
            MsgBox("Error" + ex.ToString)
            strNewFile = ""
        End Try
        Return strNewFile
    End Function

    '#End Region

#Region "Get Form Values"

    ''' <summary>
    ''' These fields are filled by GetFormValues and are read after it within this class.
    ''' </summary>
    Dim strPhoto As String
    Dim strCardNo As String
    Dim dtFrom As Date
    Dim dtTo As Date
    Dim dtDob As Date

    ''' <summary>
    ''' Copies every input into the shared class fields, trimming most values and doubling single
    ''' quotes because they are later concatenated into SQL text. Company, department and category
    ''' use SelectedItem.ToString, so each of those combos must have a selected item; otherwise the
    ''' exception goes back to the caller through the rethrow. strDate is taken from the database
    ''' server rather than the local clock.
    ''' </summary>
    Private Sub GetFormValues()
        Try
            strDate = objCommon.GetDatabaseDate()
            strFirstName = txtFirstName.Text.Trim.Replace("'", "''")
            ' The radio buttons are mapped to "M" or "F". If neither is checked the value is "",
            ' which ValidateForm rejects.
            If rdMale.Checked = True Then
                strGender = "M"
            ElseIf rdFemale.Checked = True Then
                strGender = "F"
            Else
                strGender = ""
            End If
            strGender = strGender.Trim.Replace("'", "''")

            strCompanyName = txtVisitorCompany.Text.Trim.Replace("'", "''")
            strCompanyAddress = txtAddress.Text.Trim.Replace("'", "''")
            ' A mobile box that holds only the text "+91" is treated as no number entered and
            ' stored as "".
            If txtMobile.Text.Trim.Replace("'", "''") = "+91" Then
                strMobile = ""
            Else
                strMobile = txtMobile.Text
            End If
            strEmailId = txtEmailId.Text.Trim.Replace("'", "''")
            strMobile = strMobile.Trim.Replace("'", "''")
            strLandLine = txtLandLineNo.Text.Trim.Replace("'", "''")
            strPhoto = ""
            strBelongings = txtBelongings.Text.Trim.Replace("'", "''")
            strLaptop = txtLaptop.Text.Trim.Replace("'", "''")
            ' When the list is bound, the card is taken from the selected item's display text.
            ' When it is empty, whatever was typed into the combo is used instead.
            If cmbCardNumber.Items.Count > 0 Then
                strCardNo = cmbCardNumber.GetItemText(cmbCardNumber.SelectedItem)
            Else
                strCardNo = cmbCardNumber.Text
            End If
            strEmpCode = txtEmpCode.Text.Trim.Replace("'", "''")
            strEmpName = txtEmpName.Text.Trim.Replace("'", "''")
            strPurpose = cmbPurpose.Text
            strRemark1 = txtRemark1.Text.Trim.Replace("'", "''")
            strRemark2 = txtRemark2.Text.Trim().Replace("'", "''")
            strCompany = cmbCompany.SelectedItem.ToString
            strDepartment = cmbDepartment.SelectedItem.ToString
            strFloor = cmbFloor.Text.Trim.Replace("'", "''")
            strVisitorCategory = cmbCategory.SelectedItem.ToString
            strCreatedBy = g_UserId
            strIP = GetMyIpAddresses(0).ToString
            strPurposeSpecificatoin = txtSpecifyPurpose.Text.Trim.Replace("'", "''")
            strNoOfVisitors = txtnoofvisitors.Text.Trim.Replace("'", "''")
            ' The validity dates and date of birth are captured only for contract employees.
            ' Otherwise they keep whatever values they held before.
            If ForContractEmp = True Then
                dtFrom = DtpFrom.Value.ToString
                dtTo = DtpTo.Value.ToString
                dtDob = dtpDateOfBirth.Value.ToString
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Resets the form for the next visitor. Combos get SelectedIndex -1 where there is a fixed
    ''' list, and Text "" for card, purpose and category. The appointment id, the appointment flag
    ''' and the material details are also cleared, so data from the previous registration does not
    ''' carry over into the next save.
    ''' </summary>
    Public Sub ClearFormValues()

        'New color scheme
        Me.BackColor = Color.FromArgb(231, 243, 252)

        lblBlacklist.Text = ""
        txtFirstName.Text = ""
        txtEmpCode.Text = ""
        txtVisitorCompany.Text = ""
        txtAddress.Text = ""
        txtMobile.Text = ""
        txtEmailId.Text = ""
        txtLandLineNo.Text = ""
        txtLaptop.Text = ""
        txtBelongings.Text = ""
        txtRemark1.Text = ""
        txtRemark2.Text = ""
        picCapture.Image = Nothing
        txtSpecifyPurpose.Text = ""
        txtnoofvisitors.Text = ""

        txtEmpCode.Text = ""
        lblEmpNo.Text = ""
        lblCellNo.Text = ""
        lblSecNo.Text = ""
        lblSecretary.Text = ""
        txtEmpName.Text = ""
        txtEmpCode.Text = ""

        cmbCompany.SelectedIndex = -1
        cmbDepartment.SelectedIndex = -1
        cmbFloor.SelectedIndex = -1
        cmbCardNumber.Text = ""
        cmbPurpose.Text = ""
        cmbCategory.Text = ""

        strAppointmentId = String.Empty
        Me.blnFromAppointment = False
        _blnIsMaterialExist = False
        _dtMaterialDetails = Nothing
    End Sub

    ''' <summary>
    ''' Validates the values that GetFormValues stored, not the raw controls, so it has to be called
    ''' after GetFormValues. The checks run in a fixed order and stop at the first failure, which
    ''' focuses the matching control and leaves blnValidateForm False. Email is only checked when
    ''' something was entered, and the photo is only required when p_blnPhotoIDRequired is True.
    ''' </summary>
    Private Sub ValidateForm()
        Dim strMessage As String = ""
        Dim objResult As DialogResult
        blnValidateForm = True

        If objCommon.ValidateField(strFirstName, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Enter Name")
            txtFirstName.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strEmpName, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Enter Employee Name")
            txtEmpName.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strCompany, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Enter Company Name of Employee")
            cmbCompany.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strDepartment, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Enter Department of Employee")
            cmbDepartment.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strFloor, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Enter Floor of Employee")
            cmbFloor.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strPurpose, 50, True) = False Then
            objCommon.ShowErrorMessage("Please purpose of visit")
            cmbPurpose.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strCompanyName, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Enter Visitor's Company Name")
            txtVisitorCompany.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf strEmailId <> "" AndAlso objCommon.IsEmail(strEmailId) = False Then
            objCommon.ShowErrorMessage("Please Enter Valid Email Id")
            txtEmailId.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf strGender = "" Then
            objCommon.ShowErrorMessage("Please Select Gender")
            rdFemale.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf objCommon.ValidateField(strVisitorCategory, 50, True) = False Then
            objCommon.ShowErrorMessage("Please Select visitor's category")
            txtVisitorCompany.Focus()
            blnValidateForm = False
            Exit Sub
        ElseIf p_blnPhotoIDRequired = True AndAlso picCapture.Image Is Nothing Then
            objCommon.ShowErrorMessage("Please capture image")
            BtnCapture.Focus()
            blnValidateForm = False
            Exit Sub
        End If

        ' For contract employees, the validity period is checked against the database date. This
        ' check runs only in the Oracle case.
        If Me.ForContractEmp = True Then

            Dim FromDate As Date
            Dim CurrentDate As Date

            ' Both dates go through ToShortDateString so that the time of day is dropped. A From
            ' date of today is accepted even if its time is earlier than the current time.
            FromDate = DtpFrom.Value.ToShortDateString

            CurrentDate = CType(objCommon.GetDatabaseDate(), Date).ToShortDateString
            Select Case g_DbType
                Case DBTypeEnum.Oracle
                    If FromDate < CurrentDate Then
                        objCommon.ShowErrorMessage("From Date should be greater than or equal to " & CurrentDate.ToString("dd MMM yyyy"))
                        DtpFrom.Focus()
                        blnValidateForm = False
                        Exit Sub

                    ElseIf DtpFrom.Value > DtpTo.Value Then
                        objCommon.ShowErrorMessage("Valid To Date Should be greater than Valid From date")
                        DtpTo.Focus()
                        blnValidateForm = False
                        Exit Sub
                    End If
                Case DBTypeEnum.MSSQL

            End Select
        End If
    End Sub


    ''' <summary>
    ''' Produces the next ID for a sequence code within the current year. It reads the row for that
    ''' code and year from sequenceidmastersim, adds 1 to SIMCurrentVal, passes the result through
    ''' objCommon.Pad with 8 and "0", and joins SIMPrefix, that value and SIMSuffix. The new value
    ''' is then written back, so each call moves the sequence on by one. For example, a stored value
    ''' of 41 gives 42, and the ID is prefix + padded 42 + suffix. On any exception it returns "-1".
    ''' </summary>
    Public Function GetVisitorID(ByVal sPKCode As String) As String
        Dim objDS As New DataSet
        Dim strMaxValue As String = ""
        Dim decLenMaxValue As Integer = 0
        Dim decLenPrefix As Integer = 0
        Dim strPrefix As String = ""
        Dim strSuffix As String = ""
        Dim strGenID As String = ""
        Dim strSQL As String = ""

        Try
            ' The code is escaped once here and reused in every statement below.
            sPKCode = Replace(sPKCode, "'", "''")
            Select Case g_DbType
                Case DBTypeEnum.Oracle
                    strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" + sPKCode + "' AND SIMYEAR_PK=TO_CHAR(SYSDATE, 'YYYY')"
                Case DBTypeEnum.MSSQL
                    strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" + sPKCode + "' AND SIMYEAR_PK=Year(current_date())"
            End Select

            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
            If objDS.Tables(0).Rows.Count > 0 Then
                Dim intMaxVal As Integer
                intMaxVal = Integer.Parse(objDS.Tables("SeqID").Rows(0)("SIMCurrentVal").ToString) + 1
                strMaxValue = intMaxVal.ToString()
                strMaxValue = objCommon.Pad(8, "0", strMaxValue)
                decLenMaxValue = strMaxValue.Length()
                strPrefix = objDS.Tables("SeqID").Rows(0)("SIMPrefix").ToString()
                decLenPrefix = strPrefix.Length()
                ' Taking Substring(0, Length) returns the whole prefix unchanged.
                strPrefix = strPrefix.Substring(0, decLenPrefix)
                strSuffix = objDS.Tables("SeqID").Rows(0)("SIMSuffix").ToString()
                strGenID = strPrefix + strMaxValue + strSuffix
                Select Case g_DbType
                    Case DBTypeEnum.Oracle
                        strSQL = "Update sequenceidmastersim SET SIMCurrentVal = '" + strMaxValue + "' WHERE OrgCode = '0001' AND SIMCode_PK = '" + sPKCode + "' AND SIMYEAR_PK=TO_CHAR(SYSDATE, 'YYYY')"
                    Case DBTypeEnum.MSSQL
                        strSQL = "Update sequenceidmastersim SET SIMCurrentVal = '" + strMaxValue + "' WHERE OrgCode = '0001' AND SIMCode_PK = '" + sPKCode + "' AND SIMYEAR_PK=Year(current_date())"
                End Select

                objCon.ExecuteNonQuery(CommandType.Text, strSQL)
            Else
                ' When no row exists for this code and year, one is created with current value "0"
                ' and the year as prefix, and then read back. The first ID issued in a year
                ' therefore uses value 1.
                strMaxValue = "0"
                Select Case g_DbType
                    Case DBTypeEnum.Oracle
                        strSQL = "Insert Into sequenceidmastersim (OrgCode,SIMCode_PK,SIMLongDesc,SIMPREFIX,SIMCurrentVal,SIMYEAR_PK) Values ('0001','" + sPKCode + "','" + sPKCode + "',TO_CHAR(SYSDATE, 'YYYY'),'" + strMaxValue + "',TO_CHAR(SYSDATE, 'YYYY'))"
                    Case DBTypeEnum.MSSQL
                        strSQL = "Insert Into sequenceidmastersim (OrgCode,SIMCode_PK,SIMLongDesc,SIMPREFIX,SIMCurrentVal,SIMYEAR_PK) Values ('0001','" + sPKCode + "','" + sPKCode + "',Year(current_date()),'" + strMaxValue + "',Year(current_date()))"
                End Select

                objCon.ExecuteNonQuery(CommandType.Text, strSQL)

                Select Case g_DbType
                    Case DBTypeEnum.Oracle
                        strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" + sPKCode + "' AND SIMYEAR_PK=TO_CHAR(SYSDATE, 'YYYY')"
                    Case DBTypeEnum.MSSQL
                        strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" + sPKCode + "' AND SIMYEAR_PK=Year(current_date())"
                End Select

                objDS = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
                If objDS.Tables(0).Rows.Count > 0 Then
                    Dim intMaxVal As Integer
                    intMaxVal = Integer.Parse(objDS.Tables("SeqID").Rows(0)("SIMCurrentVal").ToString) + 1
                    strMaxValue = intMaxVal.ToString()
                    strMaxValue = objCommon.Pad(8, "0", strMaxValue)
                    decLenMaxValue = strMaxValue.Length()
                    strPrefix = objDS.Tables("SeqID").Rows(0)("SIMPrefix").ToString()
                    decLenPrefix = strPrefix.Length()
                    strPrefix = strPrefix.Substring(0, decLenPrefix)
                    strSuffix = objDS.Tables("SeqID").Rows(0)("SIMSuffix").ToString()
                    strGenID = strPrefix + strMaxValue + strSuffix
                    Select Case g_DbType
                        Case DBTypeEnum.Oracle
                            strSQL = "Update sequenceidmastersim SET SIMCurrentVal = '" + strMaxValue + "' WHERE OrgCode = '0001' AND SIMCode_PK = '" + sPKCode + "' AND SIMYEAR_PK=TO_CHAR(SYSDATE, 'YYYY')"
                        Case DBTypeEnum.MSSQL
                            strSQL = "Update sequenceidmastersim SET SIMCurrentVal = '" + strMaxValue + "' WHERE OrgCode = '0001' AND SIMCode_PK = '" + sPKCode + "' AND SIMYEAR_PK=Year(current_date())"

                    End Select

                    objCon.ExecuteNonQuery(CommandType.Text, strSQL)
                End If
            End If
            If objDS IsNot Nothing Then
                objDS.Dispose()
            End If

        Catch ex As Exception
            If objDS IsNot Nothing Then
                objDS.Dispose()
            End If
            strGenID = "-1"
        Finally
            If objDS IsNot Nothing Then
                objDS.Dispose()
            End If
        End Try
        Return strGenID
    End Function

    ''' <summary>
    ''' Returns the next serial number for today's visits: MAX(SrNO) among visits dated today plus
    ''' 1, as a string. When there are no visits yet today, MAX gives an empty value and "1" is
    ''' returned. For example, a maximum of 17 returns "18". Any error returns "-1".
    ''' </summary>
    Public Function GetSRNO() As String
        Dim objDS As New DataSet
        Dim strMaxValue As String = ""
        Dim decLenMaxValue As Integer = 0
        Dim decLenPrefix As Integer = 0
        Dim strPrefix As String = ""
        Dim strSuffix As String = ""
        Dim strGenID As String = ""
        Dim strSQL As String = ""


        Try

            Select Case g_DbType
                Case DBTypeEnum.Oracle
                    strSQL = "Select max(SrNO)AS maxSRNO FROM VISITDETAILS WHERE trunc(VISITDATE) = trunc(SYSDATE)"
                Case DBTypeEnum.MSSQL
                    ' In this branch today's rows are matched by formatting VISITDATE and the
                    ' current date as day/month/two-digit-year strings and comparing them.
                    strSQL = "Select MAX(SrNO) AS maxSRNO FROM VISITDETAILS WHERE date_format(VISITDATE,'%d/%m/%y')=date_format(SYSDATE(),'%d/%m/%y')"

            End Select

            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
            If objDS.Tables("SeqID").Rows(0)("maxSRNO").ToString() = "" Then
                strGenID = "1"
            Else
                strGenID = (Integer.Parse(objDS.Tables("SeqID").Rows(0)("maxSRNO").ToString) + 1).ToString()
            End If
            If objDS IsNot Nothing Then
                objDS.Dispose()
            End If
        Catch ex As Exception
            If objDS IsNot Nothing Then
                objDS.Dispose()
            End If
            strGenID = "-1"
        Finally
            If objDS IsNot Nothing Then
                objDS.Dispose()
            End If
        End Try
        Return strGenID
    End Function

#Region "Set Employee Details"
    Public Sub setEmployeeDetails()

    End Sub

#End Region

#Region "Set Employee Details"

    ''' <summary>
    ''' Loads one employee by id and copies the name, code, company, department, floor, extension
    ''' and cell number into the form. Under MSSQL, BLDGFLOOR is aliased as FLOOR, so the reads
    ''' below use one column name for both databases. If no row matches, the fields are left as they
    ''' were, but the grid is still hidden and the focus still moves to the purpose combo.
    ''' </summary>
    Public Sub setEmployeeDetails(ByVal strEmployeeId As String)

        Try
            Select Case g_DbType
                Case DBTypeEnum.Oracle
                    strSQL = "select ALLOWSECTOADDAPPOINMENTS, CANADDAPPOINMENTS, COMPANYID, DEPARTMENTID,EMPCELLNO, EMPEMAIL, EMPLOYEEID, EMPLOYEENAME, EXTENSION, FLOOR, LOCATIONID, SELFEMAILNOTIFICATION, SELFSMSNOTIFICATION, SENDEMAILBEFOREDAYS, SENDSMSBEFOREMINUTES, WORKINGSTATUS  from EMPLOYEEMST where EMPLOYEEID = '" & Replace(strEmployeeId, "'", "''") & "' "
                Case DBTypeEnum.MSSQL
                    strSQL = "select ALLOWSECTOADDAPPOINMENTS, CANADDAPPOINMENTS, COMPANYID, DEPARTMENTID,EMPCELLNO, EMPEMAIL, EMPLOYEEID, EMPLOYEENAME, EXTENSION, BLDGFLOOR as FLOOR, LOCATIONID, SELFEMAILNOTIFICATION, SELFSMSNOTIFICATION, SENDEMAILBEFOREDAYS, SENDSMSBEFOREMINUTES, WORKINGSTATUS  from EMPLOYEEMST where EMPLOYEEID = '" & Replace(strEmployeeId, "'", "''") & "' "

            End Select

            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "Employee")
            If objDS.Tables(0).Rows.Count > 0 Then
                txtEmpName.Text = objDS.Tables("Employee").Rows(0)("EMPLOYEENAME").ToString()
                txtEmpCode.Text = objDS.Tables("Employee").Rows(0)("EMPLOYEEID").ToString()
                cmbCompany.Text = objDS.Tables("Employee").Rows(0)("COMPANYID").ToString()
                cmbDepartment.Text = objDS.Tables("Employee").Rows(0)("DEPARTMENTID").ToString()
                cmbFloor.Text = objDS.Tables("Employee").Rows(0)("FLOOR").ToString()
                lblEmpNo.Text = objDS.Tables("Employee").Rows(0)("EXTENSION").ToString()
                ' The secretary-number label is given the floor text that was just set.
                lblSecNo.Text = cmbFloor.Text
                lblCellNo.Text = objDS.Tables("Employee").Rows(0)("EMPCELLNO").ToString()
            End If

            'Destination focus.
            DGEmp.Visible = False
            cmbPurpose.Focus()
        Catch ex As Exception
            Throw ex
        Finally
            If objDS IsNot Nothing Then objDS.Dispose()
        End Try
    End Sub

#End Region


End Class
