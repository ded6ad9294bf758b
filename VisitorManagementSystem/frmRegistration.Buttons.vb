' Saves a visitor from the registration form, and handles the form's other buttons: photo capture,
' appointment lookup, the material details dialog and an external dialer. Saving runs
' validatecombovalues, GetFormValues, ValidateForm and chkIdNName in that order, then writes the
' visitor row from the class-level fields below. GetVisitorParameters reads those same fields to
' bind the SQL parameters. After the write it may update an appointment, send a notification and
' print a pass, and then it clears the fields for the next visitor. strVisitorId and
' IsVisitorExist carry state between saves and are reset at the end of each save, whether it
' succeeds or fails.
Imports System.Data
Imports Microsoft.VisualBasic
Imports RENRITRO.Win.DataConnection
Imports System.Configuration
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports RENRITRO.Notification
Partial Public Class frmRegistration
    Inherits BaseForm

    ''' <summary>
    ''' Scratch SQL text, set again before each statement is run.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Handed as they are to frmMaterialDetails when its button is clicked.
    ''' </summary>
    Private _dtMaterialDetails As DataTable
    Private _blnIsMaterialExist As Boolean

    ''' <summary>
    ''' Must parse with CDate when a pass is printed; if it does not, an exception is thrown into
    ''' the save handler's Catch.
    ''' </summary>
    Dim strDate As String
    Dim strFirstName As String
    Dim strGender As String
    Dim strCompanyName As String
    Dim strCompanyAddress As String
    Dim strEmailId As String
    Dim strMobile As String
    Dim strLandLine As String
    Dim strBelongings As String
    Dim strLaptop As String
    Dim strEmpCode As String
    Dim strEmpName As String
    Dim strPurpose As String
    Dim strRemark1 As String
    Dim strRemark2 As String

    ''' <summary>
    ''' Save goes on only when blnValidateCombo is true after validatecombovalues and
    ''' blnValidateForm is true after the later checks.
    ''' </summary>
    Dim blnValidateForm As Boolean
    Dim blnValidateCombo As Boolean

    Dim strSrNo As String

    Dim strDepartment As String
    Dim strFloor As String
    Dim strVisitorCategory As Object
    Dim strCompany As String
    ''' <summary>
    ''' An empty value selects the insert path for a new visitor; any other value selects
    ''' delete-and-reinsert. It is reset to "" after each save and on failure.
    ''' </summary>
    Dim strVisitorId As Object
    Dim strCreatedBy As String
    Dim strIP As String

    'For new visitor pass
    Dim strPurposeSpecificatoin As String
    Dim strNoOfVisitors As String

    ''' <summary>
    ''' True selects the delete-and-reinsert branch; the Finally block of btnSave_Click clears it.
    ''' </summary>
    Dim IsVisitorExist As Boolean
    ''' <summary>
    ''' When true, UpdateAppointment runs once the visitor row has been written.
    ''' </summary>
    Dim blnFromAppointment As Boolean

    ''' <summary>
    ''' Its pctImage must be set before SendMessage and SendFile are called.
    ''' </summary>
    Dim Client As New ClientClass

#Region "Save_Button_Click"
    ''' <summary>
    ''' The steps run in a fixed order: validate the combos, read the form, validate the form, check
    ''' the id and name, write the row, then the optional appointment update, notification and pass.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            validatecombovalues()

            If blnValidateCombo = False Then
                Exit Sub
            End If

            GetFormValues()

            ValidateForm()

            chkIdNName()

            If blnValidateForm = True Then

                ' With an empty id a new one is fetched, but the new-visitor inserts below do not
                ' list a VISITORID column.
                If strVisitorId = "" Then  'Insert
                    strVisitorId = GetVisitorID("VisitorID")
                Else
                    IsVisitorExist = True
                End If
                ' Kept only for the printed pass.
                strSrNo = GetSRNO()

                strSQL = ""
                If IsVisitorExist = False Then
                    ' When a photo is required, the captured image is converted to bytes and bound
                    ' as :photo1, the last parameter row.
                    If p_blnPhotoIDRequired = True Then

                        Dim b() As Byte
                        b = imageToByteArray(picCapture.Image)


                        ' visitdate and intime both take the database's NOW, and CardNo is written
                        ' as a fixed literal, not taken from cmbCardNumber.
                        strSQL = " INSERT INTO visitor(LocationId,Name,Gender,CompanyName,CompanyAddress,Email,VisitorMobileNumber,VisitorContactNumber,Category,CompanyID,visitdate, " & _
                        "VisitorBelongings,IfLaptopSrNo,CardNo,WhomToSeeEmpId,WhomToSeeEmpName, PurposeOfVisit,Remark1,Remark2,DepartmentId,Floor,CreatedBy,IpAddress,intime,OTHERPURPOSEOFVISIT,NOOFVISITORS,PHOTO)" & _
                        " VALUES (:pLocationId," & _
                        " :pName,:pGender,:pCompanyName,:pCompanyAddress," & _
                        " :pEmail,:pMobile,:pLandLine,:pCategory,:pCompanyID," & _
                        " NOW,:pBelongings," & _
                        ":pLaptop,'007',:pEmpCode,:pEmpName," & _
                        ":pPurpose,:pRemark1,:pRemark2,:pDepartmentId,:pFloor,:pCreatedBy,:pIpAddress,NOW,:pOtherPurpose,:pNoOfVisitors,:photo1)"

                        Dim arrPara(,) As Object
                        arrPara = GetVisitorParameters(False, True, b)
                        objCon.ExecuteScalar(True, CommandType.Text, strSQL, arrPara)

                    Else

                        strSQL = " INSERT INTO visitor(LocationId,Name,Gender,CompanyName,CompanyAddress,Email,VisitorMobileNumber,VisitorContactNumber,Category,CompanyID,visitdate, " & _
                                 "VisitorBelongings,IfLaptopSrNo,CardNo,WhomToSeeEmpId,WhomToSeeEmpName, PurposeOfVisit,Remark1,Remark2,DepartmentId,Floor,CreatedBy,IpAddress,intime,OTHERPURPOSEOFVISIT,NOOFVISITORS)" & _
                                 " VALUES (:pLocationId," & _
                                 " :pName,:pGender,:pCompanyName,:pCompanyAddress," & _
                                 " :pEmail,:pMobile,:pLandLine,:pCategory,:pCompanyID," & _
                                 " NOW,:pBelongings," & _
                                 ":pLaptop,'007',:pEmpCode,:pEmpName," & _
                                 ":pPurpose,:pRemark1,:pRemark2,:pDepartmentId,:pFloor,:pCreatedBy,:pIpAddress,NOW,:pOtherPurpose,:pNoOfVisitors)"
                        objCon.ExecuteScalar(True, CommandType.Text, strSQL, GetVisitorParameters(False, False, Nothing))
                    End If
                Else
                    If p_blnPhotoIDRequired = True Then

                        ' An existing visitor is not updated in place: the row is deleted and
                        ' inserted again under the same VISITORID, with pVisitorId as the first
                        ' parameter.
                        strSQL = " DELETE FROM visitor WHERE VISITORID = :pVisitorId "
                        Dim arrDelPara(0, 1) As Object
                        arrDelPara(0, 0) = "pVisitorId"
                        arrDelPara(0, 1) = strVisitorId
                        objCon.ExecuteScalar(True, CommandType.Text, strSQL, arrDelPara)
                        Dim b() As Byte
                        b = imageToByteArray(picCapture.Image)

                        strSQL = " INSERT INTO visitor(VISITORID,LocationId,Name,Gender,CompanyName,CompanyAddress,Email,VisitorMobileNumber,VisitorContactNumber,Category,CompanyID,visitdate, " & _
                                 "VisitorBelongings,IfLaptopSrNo,CardNo,WhomToSeeEmpId,WhomToSeeEmpName, PurposeOfVisit,Remark1,Remark2,DepartmentId,Floor,CreatedBy,IpAddress,intime,OTHERPURPOSEOFVISIT,NOOFVISITORS,PHOTO)" & _
                                 " VALUES (:pVisitorId,:pLocationId," & _
                                 " :pName,:pGender,:pCompanyName,:pCompanyAddress," & _
                                 " :pEmail,:pMobile,:pLandLine,:pCategory,:pCompanyID," & _
                                 " NOW,:pBelongings," & _
                                 ":pLaptop,'007',:pEmpCode,:pEmpName," & _
                                 ":pPurpose,:pRemark1,:pRemark2,:pDepartmentId,:pFloor,:pCreatedBy,:pIpAddress,NOW,:pOtherPurpose,:pNoOfVisitors,:photo1)"

                        Dim arrPara(,) As Object
                        arrPara = GetVisitorParameters(True, True, b)
                        objCon.ExecuteScalar(True, CommandType.Text, strSQL, arrPara)

                    Else
                        strSQL = " DELETE FROM visitor WHERE VISITORID = :pVisitorId "
                        Dim arrDelPara(0, 1) As Object
                        arrDelPara(0, 0) = "pVisitorId"
                        arrDelPara(0, 1) = strVisitorId
                        objCon.ExecuteScalar(True, CommandType.Text, strSQL, arrDelPara)

                        strSQL = " INSERT INTO visitor(VISITORID,LocationId,Name,Gender,CompanyName,CompanyAddress,Email,VisitorMobileNumber,VisitorContactNumber,Category,CompanyID,visitdate, " & _
                                 "VisitorBelongings,IfLaptopSrNo,CardNo,WhomToSeeEmpId,WhomToSeeEmpName, PurposeOfVisit,Remark1,Remark2,DepartmentId,Floor,CreatedBy,IpAddress,intime,OTHERPURPOSEOFVISIT,NOOFVISITORS)" & _
                                 " VALUES (:pVisitorId,:pLocationId," & _
                                 " :pName,:pGender,:pCompanyName,:pCompanyAddress," & _
                                 " :pEmail,:pMobile,:pLandLine,:pCategory,:pCompanyID," & _
                                 " NOW,:pBelongings," & _
                                 ":pLaptop,'007',:pEmpCode,:pEmpName," & _
                                 ":pPurpose,:pRemark1,:pRemark2,:pDepartmentId,:pFloor,:pCreatedBy,:pIpAddress,NOW,:pOtherPurpose,:pNoOfVisitors)"

                        objCon.ExecuteScalar(True, CommandType.Text, strSQL, GetVisitorParameters(True, False, Nothing))
                    End If

                End If
                If blnFromAppointment = True Then UpdateAppointment()

                ' The notification goes to the local IP on fixed port 6666.
                If p_DisplayNotification = "Y" Then

                    Dim strTarget As String
                    Dim sntPort As Integer
                    Dim strMsg As String

                    strTarget = NetInterop.GetLocalIP
                    sntPort = 6666

                    ' Empty fields become "-" so that none of the "!"-separated parts is blank;
                    ' strEmpName is left as it is. For example, name "Ann", empty company and
                    ' mobile "98" give "Ann!-!98!IP!EmpName".
                    If strFirstName = "" Then
                        strFirstName = "-"
                    End If

                    If strCompanyName = "" Then
                        strCompanyName = "-"
                    End If

                    If strMobile = "" Then
                        strMobile = "-"
                    End If

                    strMsg = strFirstName & "!" & strCompanyName & "!" & strMobile & "!" & strTarget & "!" & strEmpName

                    ' If there is no local IP, the notification is skipped and the save still
                    ' completes.
                    If strTarget <> "" Then 'added to avoid error if target address is not avaiable 
                        Try
                            ' Every space becomes "~", so "Ann Lee" is sent as "Ann~Lee".
                            strMsg = strMsg.Replace(" ", "~")

                            ' Without a captured photo, noimage.jpg in the startup folder is sent
                            ' instead. If that file is missing, FromFile throws and the Catch
                            ' below shows the error without undoing the save.
                            If picCapture.Image IsNot Nothing Then
                                Client.pctImage = picCapture.Image
                            Else

                                Dim imgFilePath As String
                                Dim myImage As Image
                                imgFilePath = Application.StartupPath & "\noimage.jpg"
                                myImage = Image.FromFile(imgFilePath)
                                Client.pctImage = myImage

                            End If

                            ' The text message is sent first, then the image, both to the same
                            ' target and port.
                            Client.SendMessage(strTarget, sntPort, strMsg)
                            Client.SendFile(strTarget, sntPort)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Error Sending Files")
                        End Try
                    End If

                End If

                If p_blnPrintPass = True Then

                    ' Refers to the form's default instance; after Dispose, the next reference to
                    ' frmVisitorPass5 creates a fresh instance.
                    Dim frm As frmVisitorPass5 = frmVisitorPass5

                    frm.SrNo = strSrNo
                    frm.VisitorName = strFirstName
                    frm.CompName = strCompanyName

                    frm.CardNumber = Me.cmbCardNumber.Text
                    frm.PersonToVisit = strEmpName
                    frm.Department = Me.cmbDepartment.Text

                    frm.Laptop = strLaptop
                    frm.VisitorBelonging = strBelongings
                    ' Formats the date as day, abbreviated month, four-digit year and 12-hour time
                    ' with AM/PM.
                    frm.InTime = CDate(strDate).ToString("dd MMM yyyy hh:mm tt")

                    frm.VisitorType = Me.cmbCategory.Text
                    frm.VisitorPhoto = Me.picCapture.Image

                    frm.NoOfVisitors = strNoOfVisitors
                    frm.CompId = cmbCompany.Text

                    frm.ShowDialog()
                    frm.Dispose()

                End If

                ' Clears the shared fields and the visitor id, and puts the cursor back in the
                ' name box for the next entry.
                ClearFormValues()
                strVisitorId = ""
                txtFirstName.Focus()
            End If
        Catch ex As Exception
            ' Any failure clears the id, asks objCon to roll back, and rethrows so the caller
            ' still sees the error.
            strVisitorId = ""
            objCon.TransactionHandler(DBProvider.TransactionType.RollbackTransaction)
            Throw ex
        Finally
            IsVisitorExist = False
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Builds an N×2 array of parameter names (column 0) and values (column 1). pVisitorId is first
    ''' when requested, then 23 fixed parameters, then photo1 last when requested. With both flags
    ''' set, N = 1 + 23 + 1 = 25 rows, indices 0 to 24.
    ''' </summary>
    Private Function GetVisitorParameters(ByVal blnWithVisitorId As Boolean, ByVal blnWithPhoto As Boolean, ByVal bytPhoto() As Byte) As Object(,)
        Dim lstNames As New List(Of String)
        Dim lstValues As New List(Of Object)

        If blnWithVisitorId = True Then
            lstNames.Add("pVisitorId")
            lstValues.Add(strVisitorId)
        End If

        ' These names and the values on the next line are paired by position, so both lists must
        ' keep the same order and length.
        lstNames.AddRange(New String() {"pLocationId", "pName", "pGender", "pCompanyName", "pCompanyAddress", "pEmail", "pMobile", "pLandLine", "pCategory", "pCompanyID", _
                                        "pBelongings", "pLaptop", "pEmpCode", "pEmpName", "pPurpose", "pRemark1", "pRemark2", "pDepartmentId", "pFloor", "pCreatedBy", "pIpAddress", "pOtherPurpose", "pNoOfVisitors"})
        lstValues.AddRange(New Object() {strLocationCode, strFirstName, strGender, strCompanyName, strCompanyAddress, strEmailId, strMobile, strLandLine, strVisitorCategory, strCompany, _
                                         strBelongings, strLaptop, strEmpCode, strEmpName, strPurpose, strRemark1, strRemark2, strDepartment, strFloor, strCreatedBy, strIP, strPurposeSpecificatoin, strNoOfVisitors})

        Dim intCount As Integer = lstNames.Count
        If blnWithPhoto = True Then intCount += 1

        ' The array is sized before the photo is added, so the extra last row is left free for
        ' photo1.
        Dim arrPara(intCount - 1, 1) As Object
        For intIndex As Integer = 0 To lstNames.Count - 1
            arrPara(intIndex, 0) = lstNames(intIndex)
            ' Nothing values are bound as "". The photo bytes bypass this check and are stored as
            ' passed.
            If lstValues(intIndex) Is Nothing Then
                arrPara(intIndex, 1) = ""
            Else
                arrPara(intIndex, 1) = lstValues(intIndex)
            End If
        Next

        If blnWithPhoto = True Then
            arrPara(intCount - 1, 0) = "photo1"
            arrPara(intCount - 1, 1) = bytPhoto
        End If

        Return arrPara
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Clicking the button and clicking the picture both start the same capture.
    ''' </summary>
    Private Sub BtnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCapture.Click
        CaptureImage()
    End Sub

    Private Sub picCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCapture.Click
        CaptureImage()
    End Sub

#Region "Close_Click"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region

    Private Sub btnVisitClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisitClose.Click

    End Sub

    Private Sub btnChkApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkApp.Click

        ' A lookup needs at least three characters and is run with the upper-cased name; a shorter
        ' name just hides the results grid.
        If txtFirstName.Text.Length > 2 Then
            PopulateAppointment(txtFirstName.Text.ToUpper)
        Else
            DGVisitor.Visible = False
        End If

    End Sub

    Private Sub btnMaterialdet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterialdet.Click
        ' A new dialog is created on every click and disposed once it closes.
        Dim frmMaterialDetails As New frmMaterialDetails

        frmMaterialDetails.IsMaterialExist = _blnIsMaterialExist
        frmMaterialDetails.MaterialDetails = _dtMaterialDetails

        frmMaterialDetails.ShowDialog()
        frmMaterialDetails.Dispose()
        frmMaterialDetails = Nothing
    End Sub

    Private Sub cmdDial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDial.Click

        Dim Dialpro() As Process
        ' Taken before the Try block, so an exception here is not caught by this handler.
        Dialpro = Process.GetProcessesByName("Dialer.NET")


        Try
            Dim pro() As Process

            Dim strModem As String

            ' If the Modem setting is missing, no dialer is started and the error is shown.
            strModem = ConfigurationSettings.AppSettings("Modem").ToString

            Dim strCellNo As String


            ' An empty number label stops here, before any dialer process is killed or started.
            If lblCellNo.Text = "" Then
                MsgBox("Mobile number is not valid")
                Exit Sub
            End If


            strCellNo = lblCellNo.Text

            If Dialpro.Length > 0 Then

                ' If the dialer is already running, the user chooses: Yes kills every running
                ' instance before a new one starts, and No leaves them all running and starts
                ' nothing.
                Dim msg As Integer = MsgBox("Application Already Running Do u want to proceed", MsgBoxStyle.YesNo)
                If msg = MsgBoxResult.Yes Then
                    pro = Process.GetProcessesByName("Dialer.NET")

                    Dim p As Process
                    For Each p In pro
                        p.Kill()
                    Next


                    ' The executable is run from the Tapi folder under the startup path, with the
                    ' number and the modem setting as one space-separated argument string.
                    Process.Start(IO.Path.Combine(Application.StartupPath, "Tapi", "Dialer.NET.exe"), strCellNo & " " & strModem)

                Else
                    Exit Sub

                End If
            Else
                Process.Start(IO.Path.Combine(Application.StartupPath, "Tapi", "Dialer.NET.exe"), strCellNo & " " & strModem)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
