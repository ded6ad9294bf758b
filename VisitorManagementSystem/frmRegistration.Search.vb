' Loads visitor and employee data for the registration form. A name search fills the DGVisitor
' grid with photo thumbnails, an employee search fills DGEmp, today's appointments fill DGAPP, and
' a chosen visitor's latest visit is copied into the form's text boxes, combos and photo box. Each
' query is built as text for Oracle or MySQL according to modCommon.g_DbType, and user values pass
' through SqlText before being quoted. The methods share strSQL, objDS and the ds field, so each
' call overwrites the previous query and result. Photos come from the PHOTO blob when
' p_PhotoFileSystem is "N", and otherwise from a file under the startup folder's
' Documents\<visitor id> directory.
Imports KATCL = RENRITRO.ControlLibrary.Windows
Imports RENRITRO.ControlLibrary.Windows.ColCombo
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.DBNull
Imports RENRITRO.Win.DataConnection




Partial Public Class frmRegistration
    Inherits BaseForm


    '' Variables Used

    Dim ds As DataSet

    ''' <summary>
    ''' Abort callback passed to GetThumbnailImage when the last-visit photo comes from the blob.
    ''' The file branch and the search methods build their own delegate to CallBackMethod instead.
    ''' </summary>
    Dim imgCallBack As Image.GetThumbnailImageAbort


#Region "get and set photo to controls"


    ''' <summary>
    ''' Copies the most recent visit of strVisitorId into the form. The row is picked by matching
    ''' visitdate to that visitor's maximum visitdate, so if two rows share that date, the first row
    ''' returned is used. Any exception is shown in a message box rather than raised, which can
    ''' leave the controls partly filled.
    ''' </summary>
    Sub setLastVisitDetails()
        Dim dsVisit As New DataSet

        Try
            ' Reset the background first, because a blacklisted visitor turns it pink below and
            ' loading a visitor who is not blacklisted must undo that.
            Me.BackColor = Color.FromArgb(231, 243, 252)

            ' Escaped once and used in both the outer query and the sub-select.
            Dim strVisitorIdText As String = SqlText(Convert.ToString(strVisitorId))

            ' Oracle reads a single visitor source. MySQL joins visitdetails to visitormst and
            ' visitorbiometric, and aliases BLDGFLOOR as FLOOR so the code below can read FLOOR
            ' for either database.
            Select Case modCommon.g_DbType
                Case DBTypeEnum.Oracle 'oracle
                    strSQL = "select * from   visitor where visitorid = '" & strVisitorIdText & "' and visitdate = (select  max(visitdate) from visitor where visitorid = '" & strVisitorIdText & "')"
                Case DBTypeEnum.MySQL 'mysql
                    ' The left join to visitorbiometric keeps a visit that has no biometric row,
                    ' with PHOTO and PHOTOPATH coming back null.
                    strSQL = "SELECT VD.COMPANYID, VD.LOCATIONID, VD.VISITDATE, VD.SRNO, VD. " + _
                                "VISITORID, VD.VISITORBELONGINGS, VD.IFLAPTOPSRNO, " + _
                                "VD.CARDNO, VD .WHOMTOSEEEMPID, VD.WHOMTOSEEEMPNAME, " + _
                                "VD.DEPARTMENTID, VD. BLDGFLOOR as FLOOR, VD.PURPOSEOFVISIT, " + _
                                "VD.OTHERPURPOSEOFVISIT, VD.REMARK1, VD.REMARK2, VD.INTIME, " + _
                                "VD.OUTTIME, VD.WHOMTOSEETIMEOUT, VD. TRACKTIMEOUT, VD.CREATEDBY, " + _
                                "VD.IPADDRESS, VD.VISITCLOSED, VD. NOOFVISITORS, " + _
                                "VB.PHOTO,VB.PHOTOPATH, VM.NAME, VM.GENDER, " + _
                                "VM.COMPANYNAME, DATEOFBIRTH, " + _
                                "VALIDFROM,VALIDTILLTODATE, VM.COMPANYADDRESS, " + _
                                "VM.VISITORCONTACTNUMBER, VM. VISITORMOBILENUMBER, " + _
                                "VM.EMAIL, VM.CATEGORY, VM.DAILY_PERIODBASED, " + _
                                "VM.DELETED, VM.LASTVISITDATE, VM.VALIDFROM, " + _
                                "VM.VALIDTILLTODATE, VM.BLACKLISTED, " + _
                                "VM.KEEPPOSTEDTO1, VM.KEEPPOSTEDTO2, VM. KEEPPOSTEDTO3 " + _
                                "FROM    visitdetails VD left JOIN visitormst VM " + _
                                "ON VD.VISITORID = VM.VISITORID " + _
                                "left Join visitorbiometric VB ON VD.VISITORID = VB.VISITORID " + _
                                "WHERE  VM.visitorid = '" + strVisitorIdText + "' " + _
                                " and VD.visitdate = (select  max(visitdetails.visitdate) " + _
                                " from visitdetails where visitdetails.visitorid = '" + strVisitorIdText + "' )"

            End Select

            ' The table is named "VisitDetails", so Tables(0) and Tables("VisitDetails") below
            ' refer to the same result.
            dsVisit = objCon.DataAdapter(CommandType.Text, strSQL, "VisitDetails")

            ' With no matching visit, every control keeps the value it had before the call.
            If dsVisit.Tables(0).Rows.Count > 0 Then

                '' To Be Displayed From VisistorMST
                txtFirstName.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("NAME").ToString()
                txtVisitorCompany.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("COMPANYNAME").ToString()
                txtAddress.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("COMPANYADDRESS").ToString()
                txtMobile.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("VISITORMOBILENUMBER").ToString()
                txtLandLineNo.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("VISITORCONTACTNUMBER").ToString()
                txtEmailId.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("EMAIL").ToString()
                txtLaptop.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("IFLAPTOPSRNO").ToString()
                txtBelongings.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("VISITORBELONGINGS").ToString()
                ' Trimmed so that trailing spaces stored in the column do not stop the text from
                ' matching a list entry.
                cmbCategory.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("CATEGORY").ToString().Trim()
                cmbPurpose.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("PURPOSEOFVISIT").ToString().Trim()


                ' Only the exact value "Y" after trimming marks a blacklist. Any other value,
                ' including null, clears the label.
                If dsVisit.Tables("VisitDetails").Rows(0).Item("BLACKLISTED").ToString().Trim() = "Y" Then
                    lblBlacklist.Text = p_strBlacklistText
                    Me.BackColor = Color.LightPink
                Else
                    lblBlacklist.Text = ""
                End If

                ' Any value other than "M", including null or empty, selects female.
                If dsVisit.Tables("VisitDetails").Rows(0).Item("GENDER").ToString() = "M" Then
                    rdMale.Checked = True
                Else
                    rdFemale.Checked = True
                End If



                ' "N" means the photo is stored as bytes in the PHOTO column, not as a file on
                ' disk.
                If p_PhotoFileSystem = "N" Then
                    If Not dsVisit.Tables("VisitDetails").Rows(0).Item("PHOTO").Equals(DBNull.Value) Then
                        Dim bytes() As Byte = CType(dsVisit.Tables("VisitDetails").Rows(0).Item("PHOTO"), Byte())
                        Dim memStream As MemoryStream

                        ' A zero-length blob gives no stream, and the empty branch below then
                        ' leaves picCapture's current image in place.
                        If bytes.Length <> 0 Then
                            memStream = New MemoryStream(bytes)
                        Else
                            memStream = Nothing
                        End If

                        If memStream Is Nothing Then
                        Else
                            Dim bmpImage As Image
                            bmpImage = Image.FromStream(memStream)
                            ' This thumbnail is 100 by 150, while the file branch and the search
                            ' grid use 100 by 100. GetThumbnailImage scales to exactly the size
                            ' asked for.
                            picCapture.Image = bmpImage.GetThumbnailImage(100, 150, imgCallBack, IntPtr.Zero)
                        End If
                    Else
                        Dim bmpImage As Image
                        bmpImage = Nothing
                        picCapture.Image = Nothing
                    End If
                Else
                    ' PHOTOPATH holds only a file name. For visitor id V12 and PHOTOPATH p.jpg,
                    ' the path becomes <startup folder>\Documents\V12\p.jpg.
                    If Not dsVisit.Tables("VisitDetails").Rows(0).Item("PHOTOPATH").Equals(DBNull.Value) Then
                        Dim PhotoFilePath As String = String.Empty
                        Dim bmpImage As Image
                        Dim imgFromFile As Image
                        Dim thumbCallBack As Image.GetThumbnailImageAbort

                        Dim im As Image
                        Dim PhotoFileName As String

                        PhotoFileName = CType(dsVisit.Tables("VisitDetails").Rows(0).Item("PHOTOPATH"), String)
                        PhotoFilePath = Application.StartupPath + "\Documents\" & strVisitorId & "\" & PhotoFileName
                        ' Image.FromFile keeps the file locked until the image is disposed.
                        imgFromFile = Image.FromFile(PhotoFilePath)
                        thumbCallBack = New Image.GetThumbnailImageAbort(AddressOf CallBackMethod)
                        im = imgFromFile.GetThumbnailImage(100, 100, thumbCallBack, IntPtr.Zero)
                        ' Disposing the source releases the file lock. picCapture keeps the
                        ' separate thumbnail bitmap.
                        imgFromFile.Dispose()

                        picCapture.Image = im
                    Else
                        picCapture.Image = Nothing
                    End If
                End If

                ' Remarks and the host employee come from the visit row. The combos below are set
                ' by the text of their id columns.
                txtRemark1.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("REMARK1").ToString()
                txtRemark2.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("REMARK2").ToString()
                txtEmpName.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("WHOMTOSEEEMPNAME").ToString()
                txtEmpCode.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("WHOMTOSEEEMPID").ToString()
                cmbCompany.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("COMPANYID").ToString().Trim()
                cmbDepartment.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("DEPARTMENTID").ToString().Trim()
                cmbFloor.Text = dsVisit.Tables("VisitDetails").Rows(0).Item("FLOOR").ToString().Trim()

                '---Added For The Contractor Employee
                If ForContractEmp Then
                    ' In VB, a string compared with Nothing is equal when it is empty. A null
                    ' DATEOFBIRTH gives "" from ToString, so it falls to the 1/1/1980 default
                    ' instead of failing in CDate.
                    If dsVisit.Tables("VisitDetails").Rows(0).Item("DATEOFBIRTH").ToString() <> Nothing Then
                        dtpDateOfBirth.Value = CDate(dsVisit.Tables("VisitDetails").Rows(0).Item("DATEOFBIRTH"))
                    Else
                        dtpDateOfBirth.Value = CDate("1/1/1980")
                    End If

                    If dsVisit.Tables("VisitDetails").Rows(0).Item("VALIDFROM").ToString() <> Nothing Then
                        DtpFrom.Value = CDate(dsVisit.Tables("VisitDetails").Rows(0).Item("VALIDFROM"))
                    Else
                        ' Missing validity dates default to the date reported by
                        ' objCommon.GetDatabaseDate.
                        DtpFrom.Value = CDate(objCommon.GetDatabaseDate())
                    End If

                    If dsVisit.Tables("VisitDetails").Rows(0).Item("VALIDTILLTODATE").ToString() <> Nothing Then
                        DtpTo.Value = CDate(dsVisit.Tables("VisitDetails").Rows(0).Item("VALIDTILLTODATE"))
                    Else
                        DtpTo.Value = CDate(objCommon.GetDatabaseDate())
                    End If
                End If
                '----------------------------------------------------------

                If Not dsVisit.Tables("VisitDetails").Rows(0).Item("WHOMTOSEEEMPID").Equals(DBNull.Value) Then
                    ' The host's floor, extension and cell number are looked up only when the
                    ' visit names a host employee. MySQL reads VWEMPLOYEEMST and aliases BLDGFLOOR
                    ' as FLOOR to match the Oracle column name.
                    Select Case modCommon.g_DbType
                        Case DBTypeEnum.Oracle 'oracle
                            strSQL = "select ALLOWSECTOADDAPPOINMENTS, " & _
                                        "CANADDAPPOINMENTS, COMPANYID, DEPARTMENTID," & _
                                        "EMPCELLNO, EMPEMAIL, EMPLOYEEID, EMPLOYEENAME, " & _
                                        "EXTENSION, FLOOR, LOCATIONID, " & _
                                        "SELFEMAILNOTIFICATION, SELFSMSNOTIFICATION, " & _
                                        "SENDEMAILBEFOREDAYS, SENDSMSBEFOREMINUTES, WORKINGSTATUS " & _
                                        " from employeemst where EMPLOYEEID = '" & SqlText(dsVisit.Tables("VisitDetails").Rows(0).Item("WHOMTOSEEEMPID").ToString()) & "' "
                        Case DBTypeEnum.MySQL
                            strSQL = "select ALLOWSECTOADDAPPOINMENTS, " & _
                                        "CANADDAPPOINMENTS, COMPANYID, DEPARTMENTID," & _
                                        "EMPCELLNO, EMPEMAIL, EMPLOYEEID, EMPLOYEENAME, " & _
                                        "EXTENSION, BLDGFLOOR as FLOOR, LOCATIONID, " & _
                                        "SELFEMAILNOTIFICATION, SELFSMSNOTIFICATION, " & _
                                        "SENDEMAILBEFOREDAYS, SENDSMSBEFOREMINUTES, WORKINGSTATUS " & _
                                        " from VWEMPLOYEEMST where EMPLOYEEID = '" & SqlText(dsVisit.Tables("VisitDetails").Rows(0).Item("WHOMTOSEEEMPID").ToString()) & "' "

                    End Select

                    ' The result replaces whatever the shared objDS held before.
                    objDS = objCon.DataAdapter(CommandType.Text, strSQL, "Employee")
                    If objDS.Tables(0).Rows.Count > 0 Then
                        ' If the employee is not found, these labels keep their earlier text.
                        lblSecNo.Text = objDS.Tables("Employee").Rows(0).Item("FLOOR").ToString()
                        lblEmpNo.Text = objDS.Tables("Employee").Rows(0).Item("EXTENSION").ToString()
                        lblCellNo.Text = objDS.Tables("Employee").Rows(0).Item("EMPCELLNO").ToString()
                    End If
                End If

            End If

        Catch ex As Exception
            ' The message is prefixed with the method name. The exception is not raised further.
            MsgBox("Function : setLastVisitDetails " & ex.Message.ToString())
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Searches visitors whose name contains strName, builds a grid table with a thumbnail per
    ''' visitor, and binds it to DGVisitor. Only the NAME column is upper-cased in the query, and
    ''' strName is used as given.
    ''' </summary>
    Private Sub FillVisitorDetails(ByVal strName As String)
        Try
            Dim thumbCallBack As New Image.GetThumbnailImageAbort(AddressOf CallBackMethod)

            Dim PhotoFileName As String
            Dim PhotoFilePath As String = String.Empty

            strName = SqlText(strName)

            Dim strNoOfVisitors As String = ""
            ' The row cap comes from p_FetchNoOfVisitors, with "20" when it is empty. It is pasted
            ' into the SQL as text, for example as rownum <=20 on Oracle or limit 20 on MySQL. The
            ' Oracle daily-visitor query has no cap.
            strNoOfVisitors = modCommon.p_FetchNoOfVisitors
            If strNoOfVisitors = "" Then
                strNoOfVisitors = "20"
            End If
            Select Case modCommon.g_DbType
                Case DBTypeEnum.Oracle
                    ' ForContractEmp selects period-based visitors (DAILY_PERIODBASED 'P').
                    ' Otherwise daily visitors ('D') are searched.
                    If ForContractEmp Then
                        strSQL = "SELECT /* +  INDEX (VISITORMST VISMST_NAME) INDEX (VISITORBIOMETRIC visid))  */  " & _
                                 "VM.VISITORID,NAME,COMPANYNAME,VISITORMOBILENUMBER,PHOTO,PHOTOPATH " & _
                                 "FROM VISITORMST VM left join VISITORBIOMETRIC VB on VM.VISITORID=VB.VISITORID " & _
                                 "WHERE UPPER(NAME) LIKE '%" & strName & "%' AND trim(DAILY_PERIODBASED) = 'P'" & _
                                 "AND VM.DELETED = 'N' and rownum <=" & strNoOfVisitors
                    Else
                        strSQL = "SELECT VISITORID,NAME,COMPANYNAME,VISITORMOBILENUMBER,PHOTO," & _
                                 "PHOTOPATH FROM VISITOR " & _
                                 " WHERE  (((UCASE(NAME)) like '%" & strName & "%')) AND DAILY_PERIODBASED = 'D'"

                    End If
                Case DBTypeEnum.MySQL 'MY SQL
                    ' On MySQL, IIf picks 'P' or 'D' inside one query. Deleted visitors are
                    ' excluded.
                    strSQL = "SELECT VM.VISITORID,NAME,COMPANYNAME,VISITORMOBILENUMBER,PHOTO,PHOTOPATH " & _
                             " FROM VISITORMST VM left join VISITORBIOMETRIC VB on VM.VISITORID=VB.VISITORID " & _
                             " " & _
                             " WHERE  UPPER(NAME) LIKE '%" & strName & "%' " & _
                             " AND DAILY_PERIODBASED = '" + IIf(ForContractEmp, "P", "D") + "' AND VM.DELETED = 'N' limit " + strNoOfVisitors
            End Select

            ' This image is used only for its runtime type, which becomes the Photo column's type
            ' so the grid renders that column as an image.
            Dim imgbtnbg As Image = My.Resources.btnbg
            ' No table name is given, so the result is read through Tables(0).
            objDS = objCon.DataAdapter(CommandType.Text, strSQL)

            Dim dt As New DataTable

            ' Column order matters. Columns(0) (Id) is hidden later, and widths are set on columns
            ' 1 to 3 by position.
            dt.Columns.Add(New DataColumn("Id", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("Name", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("Company", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("Mobile", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("Photo", imgbtnbg.GetType()))

            Dim introws As Integer = 0

            ' An empty result hides the grid, but the empty table is still bound below so old rows
            ' disappear.
            If objDS.Tables(0).Rows.Count > 0 Then
                DGVisitor.Visible = True
                For Each row As DataRow In objDS.Tables(0).Rows
                    Dim r As DataRow
                    r = dt.NewRow
                    r("Id") = row("VISITORID").ToString

                    r("Name") = row("NAME").ToString
                    r("Company") = row("COMPANYNAME").ToString
                    r("Mobile") = row("VISITORMOBILENUMBER").ToString

                    ' When there is no photo or the blob is empty, the Photo cell stays DBNull and
                    ' the row shows only text.
                    If p_PhotoFileSystem = "N" Then
                        If Not row("PHOTO").Equals(DBNull.Value) Then
                            Dim bytes() As Byte = CType(row("PHOTO"), Byte())

                            Dim memStream As MemoryStream
                            Dim bmpImage As Image

                            If bytes.Length <> 0 Then
                                memStream = New MemoryStream(bytes)
                            Else
                                memStream = Nothing
                            End If

                            If memStream Is Nothing Then
                                bmpImage = Nothing
                            Else
                                bmpImage = Image.FromStream(memStream)
                            End If
                            If bmpImage IsNot Nothing Then
                                r("Photo") = bmpImage.GetThumbnailImage(100, 100, thumbCallBack, IntPtr.Zero)
                            End If
                        End If
                    Else

                        If Not row("PHOTOPATH").Equals(DBNull.Value) Then
                            PhotoFileName = row("PHOTOPATH").ToString()
                            ' The path uses each row's own VISITORID, so every visitor's photo
                            ' comes from that visitor's folder.
                            PhotoFilePath = Application.StartupPath + "\Documents\" + row("VISITORID").ToString() + "\" + PhotoFileName
                            Dim bmpImage As Image
                            bmpImage = Image.FromFile(PhotoFilePath)
                            r("Photo") = bmpImage.GetThumbnailImage(100, 100, thumbCallBack, IntPtr.Zero)
                            ' The full-size image is disposed once its thumbnail is taken, which
                            ' releases the file.
                            bmpImage.Dispose()
                        Else
                            Dim bmpImage As Image
                            bmpImage = Nothing
                        End If

                    End If

                    dt.Rows.Add(r)
                Next
            Else
                DGVisitor.Visible = False
            End If

            ' The ds field gets a fresh DataSet holding a copy of dt. FillEmployeeDetails replaces
            ' the same field, so after an employee search, ds no longer holds visitor rows.
            ds = New DataSet()
            ds.Tables.Add(dt.Copy)

            DGVisitor.DataSource = ds.Tables(0)

            DGVisitor.Columns(1).Width = 170
            DGVisitor.Columns(2).Width = 125
            DGVisitor.Columns(3).Width = 90

            DGVisitor.RowHeadersWidth = 4
            ' AllCellsExceptHeaders sizes each row to its tallest cell, so a row with a thumbnail
            ' grows to fit the image.
            DGVisitor.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)
            ' Rows stay at least as tall as the template, so a visitor without a photo still shows
            ' its text.
            For Each objRow As DataGridViewRow In DGVisitor.Rows
                objRow.Height = Math.Max(objRow.Height, DGVisitor.RowTemplate.Height)
            Next
            ' The Id column stays in the bound table but is hidden from view.
            DGVisitor.Columns(0).Visible = False

        Catch ex As Exception
            MsgBox("Function : FillVisitorDetails" & ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Lists current employees (WORKINGSTATUS 'C') whose name contains strName in DGEmp, and places
    ''' the grid over the form. This method has no Try block, so a failing query raises to the
    ''' caller.
    ''' </summary>
    Private Sub FillEmployeeDetails(ByVal strName As String)

        Dim thumbCallBack As New Image.GetThumbnailImageAbort(AddressOf CallBackMethod)

        strName = SqlText(strName)

        ' The same query text is sent for both database types. Only the name column is
        ' upper-cased.
        strSQL = "SELECT *  FROM EMPLOYEEMST  WHERE  Ucase(EMPLOYEENAME) LIKE '%" & strName & "%'AND WORKINGSTATUS = 'C' "

        Dim imgbtnbg As Image = My.Resources.btnbg
        objDS = objCon.DataAdapter(CommandType.Text, strSQL)

        Dim dt As New DataTable

        ' Emp Code must stay first because Columns(0) is hidden below. Widths are set on columns 1
        ' to 3 by position.
        dt.Columns.Add(New DataColumn("Emp Code", Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Name", Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Company", Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Department", Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Extension", Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Mobile", Type.GetType("System.String")))

        Dim introws As Integer = 0

        If objDS.Tables(0).Rows.Count > 0 Then
            DGEmp.Visible = True
            For Each row As DataRow In objDS.Tables(0).Rows
                Dim r As DataRow
                r = dt.NewRow
                r("Emp Code") = row("EMPLOYEEID").ToString
                r("Name") = row("EMPLOYEENAME").ToString
                r("Company") = row("COMPANYID").ToString
                r("Department") = row("DEPARTMENTID").ToString
                r("Extension") = row("EXTENSION").ToString
                r("Mobile") = row("EMPCELLNO").ToString
                dt.Rows.Add(r)
            Next
        Else
            DGEmp.Visible = False
        End If

        ' This overwrites the shared ds field, replacing any visitor rows left by
        ' FillVisitorDetails.
        ds = New DataSet()
        ds.Tables.Add(dt.Copy)

        DGEmp.DataSource = ds.Tables(0)

        DGEmp.Columns(1).Width = 170
        DGEmp.Columns(2).Width = 125
        DGEmp.Columns(3).Width = 90

        ' Re-parenting to the form and bringing the grid to the front lets it overlay other
        ' controls at the fixed position 230,250.
        DGEmp.Parent = Me
        DGEmp.BringToFront()
        DGEmp.TabIndex = 202


        DGEmp.Top = 250
        DGEmp.Left = 230
        DGEmp.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Writes the edited visitor fields back to visitormst with named :placeholders, then stores
    ''' the photo box image in visitorbiometric. Both statements match on strVisitorId. An UPDATE
    ''' that matches no row changes nothing, so no biometric row is created here.
    ''' </summary>
    Private Sub UpdateVisitor()
        strSQL = " UPDATE visitormst SET " & _
                    "Name = :vname," & _
                    "Gender = :vgender," & _
                    "CompanyName = :vcompanyname," & _
                    "CompanyAddress = :vcompanyaddress ," & _
                    "Email = :vemail," & _
                    "VisitorMobileNumber = :vmobile," & _
                    "VisitorContactNumber = :vcontact," & _
                    "Category = :vcategory where visitorid = :vvisitorid"

        ' VB array bounds are upper bounds, so (8, 1) gives 9 rows of two cells. Column 0 holds
        ' the placeholder name without its colon, and column 1 holds the value.
        Dim arrVisitor(,) As Object = New Object(8, 1) {}
        arrVisitor(0, 0) = "vname"
        ' If() replaces a Nothing field with "", so each parameter gets a string value.
        arrVisitor(0, 1) = If(strFirstName, "")
        arrVisitor(1, 0) = "vgender"
        arrVisitor(1, 1) = If(strGender, "")
        arrVisitor(2, 0) = "vcompanyname"
        arrVisitor(2, 1) = If(strCompanyName, "")
        arrVisitor(3, 0) = "vcompanyaddress"
        arrVisitor(3, 1) = If(strCompanyAddress, "")
        arrVisitor(4, 0) = "vemail"
        arrVisitor(4, 1) = If(strEmailId, "")
        arrVisitor(5, 0) = "vmobile"
        arrVisitor(5, 1) = If(strMobile, "")
        arrVisitor(6, 0) = "vcontact"
        arrVisitor(6, 1) = If(strLandLine, "")
        arrVisitor(7, 0) = "vcategory"
        ' Convert.ToString turns Nothing into "", with the same effect as the If() calls above.
        arrVisitor(7, 1) = Convert.ToString(strVisitorCategory)
        arrVisitor(8, 0) = "vvisitorid"
        arrVisitor(8, 1) = Convert.ToString(strVisitorId)

        objCon.ExecuteScalar(True, CommandType.Text, strSQL, arrVisitor)

        Dim bytes() As Byte = imageToByteArray(picCapture.Image)
        strSQL = "UPDATE visitorbiometric set PHOTO = :photo1 where visitorid = :vvisitorid"
        ' Two parameter rows: the photo bytes and the visitor id.
        Dim arr(,) As Object = New Object(1, 1) {}
        arr(0, 0) = "photo1"
        arr(0, 1) = bytes
        arr(1, 0) = "vvisitorid"
        arr(1, 1) = Convert.ToString(strVisitorId)

        objCon.ExecuteScalar(True, CommandType.Text, strSQL, arr)

    End Sub


#Region "Populate Record in Datagrid"

    Public Sub Populate_Record()

    End Sub

#End Region

#Region "Check ID & Name"
    ''' <summary>
    ''' Clears strVisitorId when the name in txtFirstName no longer equals the stored NAME for that
    ''' id. The comparison is exact, including case and spaces. Rows(0) is read directly, so the id
    ''' is expected to exist in VISITOR.
    ''' </summary>
    Public Sub chkIdNName()

        If strVisitorId <> "" Then
            ' This local objDS hides any outer objDS, so the check leaves the shared result
            ' untouched.
            Dim objDS As DataSet

            strSQL = "Select NAME from VISITOR where visitorid = '" & SqlText(Convert.ToString(strVisitorId)) & "' "

            objDS = modCommon.objCon.DataAdapter(CommandType.Text, strSQL, "visitor")

            If txtFirstName.Text <> objDS.Tables("visitor").Rows(0).Item("NAME").ToString Then
                strVisitorId = ""
            End If

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Finds appointments for today at modCommon.g_LocationId whose visitor name contains
    ''' strVisitorName. When any are found, DGAPP is shown in place of DGVisitor. With no match,
    ''' both grids keep their current state. blnForAppointment is reset to False on every call.
    ''' </summary>
    Private Sub PopulateAppointment(ByVal strVisitorName As String)

        Try
            blnForAppointment = False

            strVisitorName = SqlText(strVisitorName)

            Select Case modCommon.g_DbType
                Case DBTypeEnum.Oracle 'oracle

                    ' NVL on Oracle and IFNULL on MySQL turn a null VISITORID into "N". "Today" is
                    ' the database server's date (TRUNC(SYSDATE) or CURRENT_DATE()).
                    strSQL = "SELECT EMPAPP.APPID,EMPAPP.EMPLOYEEID,EMPAPP.COMPANYID EMPCOMPANYID," & _
                                    "EMPAPP.COMPANYNAME VISITORCOMPANY ,EMPAPP.VISITORNAME, " & _
                                    "EMPAPP.VISITORMOBILENUMBER,EMPAPP.EMAIL VISITOREMAIL,EMP.EMPLOYEENAME, " & _
                                    "EMP.DEPARTMENTID,EMP.FLOOR,NVL(EMPAPP.VISITORID,'N') VISITORID,DEPTMST.DEPTNAME " & _
                                    "FROM DEPTMST,EMPLOYEEAPPOINTMENT  EMPAPP,VWEMPLOYEEMST EMP " & _
                                    "WHERE  EMPAPP.EMPLOYEEID=EMP.EMPLOYEEID AND DEPTMST.DEPARTMENTID =  EMP.DEPARTMENTID AND EMPAPP.LOCATIONID='" & modCommon.g_LocationId & "' " & _
                                    "AND EMPAPP.APPDATE=TRUNC(SYSDATE)  AND UPPER(EMPAPP.VISITORNAME) LIKE '%" & strVisitorName & "%'"

                Case DBTypeEnum.MySQL 'mysql

                    strSQL = "SELECT EMPAPP.APPID,EMPAPP.EMPLOYEEID,EMPAPP.COMPANYID EMPCOMPANYID," & _
                                    "EMPAPP.COMPANYNAME VISITORCOMPANY ,EMPAPP.VISITORNAME, " & _
                                    "EMPAPP.VISITORMOBILENUMBER,EMPAPP.EMAIL VISITOREMAIL,EMP.EMPLOYEENAME, " & _
                                    "EMP.DEPARTMENTID,EMP.BLDGFLOOR FLOOR,IFNULL(EMPAPP.VISITORID,'N') VISITORID,DEPTMST.DEPTNAME " & _
                                    "FROM DEPTMST,EMPLOYEEAPPOINTMENT  EMPAPP,VWEMPLOYEEMST EMP " & _
                                    "WHERE  EMPAPP.EMPLOYEEID=EMP.EMPLOYEEID AND DEPTMST.DEPARTMENTID =  EMP.DEPARTMENTID AND EMPAPP.LOCATIONID='" & modCommon.g_LocationId & "' " & _
                                    "AND EMPAPP.APPDATE=CURRENT_DATE()   AND UPPER(EMPAPP.VISITORNAME) LIKE '%" & strVisitorName & "%'"

            End Select

            objDS = modCommon.objCon.DataAdapter(CommandType.Text, strSQL, "VISITORAPP")
            If objDS.Tables("VISITORAPP").Rows.Count > 0 Then
                ' Columns are defined by hand, not generated from the data.
                DGAPP.AutoGenerateColumns = False
                DGAPP.Visible = True
                DGVisitor.Visible = False

                ' Columns are added only on the first call that finds rows. Later searches reuse
                ' them, which relies on the query returning the same column names. Every column
                ' name needs an entry in htblEmpApp, because a missing entry fails at ToString and
                ' is reported by the Catch.
                If DGAPP.ColumnCount = 0 Then
                    For Each col As DataColumn In objDS.Tables("VISITORAPP").Columns
                        modCommon.AddDataGridColumn(col.ColumnName, htblEmpApp(col.ColumnName).ToString(), DGAPP)
                    Next
                End If


                ' DGAPP is bound directly to the table held in objDS, not to a copy.
                DGAPP.DataSource = objDS.Tables("VISITORAPP")


            End If

        Catch ex As Exception
            MsgBox("Function : PopulateAppointment " & ex.Message.ToString())
        End Try


    End Sub

    ' Makes a value safe to place inside a quoted SQL literal
    Private Function SqlText(ByVal strValue As String) As String
        ' MySQL treats a backslash in a string literal as an escape character, so it is doubled
        ' first. For example, a\b becomes a\\b. Oracle leaves backslashes unchanged.
        If modCommon.g_DbType = DBTypeEnum.MySQL Then
            strValue = Replace(strValue, "\", "\\")
        End If
        ' Single quotes are doubled on both databases. For example, O'Brien becomes O''Brien,
        ' which reads back as O'Brien inside the surrounding quotes.
        Return Replace(strValue, "'", "''")
    End Function


End Class
