Imports System.IO
Imports RENRITRO.Win.DataConnection

Partial Public Class frmRegistration
    Inherits BaseForm

    Private WithEvents tmrPreview As New Timer With {.Interval = 200}

    ''' <summary>Fills the visitor and host from the picked appointment; the save then marks it.</summary>
    Private Sub setAppointmentDetails()
        If DGAPP.CurrentRow Is Nothing Then Exit Sub
        Dim row As DataRowView = CType(DGAPP.CurrentRow.DataBoundItem, DataRowView)
        strAppointmentId = row("APPID").ToString()
        txtFirstName.Text = row("VISITORNAME").ToString()
        txtVisitorCompany.Text = row("VISITORCOMPANY").ToString()
        txtMobile.Text = row("VISITORMOBILENUMBER").ToString()
        txtEmailId.Text = row("VISITOREMAIL").ToString()
        ' 'N' marks a visitor who is not registered yet; the save then inserts a new one.
        strVisitorId = If(row("VISITORID").ToString() = "N", "", row("VISITORID").ToString())
        setEmployeeDetails(row("EMPLOYEEID").ToString())
        cmbCompany.Text = row("EMPCOMPANYID").ToString()
        DGAPP.Visible = False
        blnFromAppointment = True
    End Sub

    ''' <summary>Records the visitor just saved on the appointment the form was filled from.</summary>
    Private Sub UpdateAppointment()
        ' A new visitor's id is the one the database generated for the row just written.
        If IsVisitorExist = False Then strVisitorId = modCommon.objCon.ExecuteScalar(CommandType.Text, "SELECT MAX(VISITORID) FROM VISITOR").ToString()
        Dim arrPara(1, 1) As Object
        arrPara(0, 0) = "pVisitorId"
        arrPara(0, 1) = Convert.ToString(strVisitorId)
        arrPara(1, 0) = "pAppId"
        arrPara(1, 1) = strAppointmentId
        modCommon.objCon.ExecuteScalar(True, CommandType.Text, "UPDATE EMPLOYEEAPPOINTMENT SET VISITORID = :pVisitorId WHERE APPID = :pAppId", arrPara)
    End Sub

    ''' <summary>The image as JPEG bytes.</summary>
    Public Function imageToByteArray(ByVal imageIn As Image) As Byte()
        Using ms As New MemoryStream
            imageIn.Save(ms, Imaging.ImageFormat.Jpeg)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>Callback for GetThumbnailImageAbort: thumbnails are never aborted.</summary>
    Public Function CallBackMethod() As Boolean
        Return False
    End Function

    Private Function GetMyIpAddresses() As Net.IPAddress()
        Return NetInterop.GetAddresses()
    End Function

    Private Sub LoadDeviceList()
        lstDevices.Items.Clear()
        lstDevices.Items.AddRange(Camera.CaptureDevice.GetDevices())
    End Sub

    ''' <summary>Shows the selected device's live picture in PicStream.</summary>
    Private Sub OpenPreviewWindow()
        If iDevice >= 0 Then tmrPreview.Start()
    End Sub

    Private Sub tmrPreview_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPreview.Tick
        Dim imgOld As Image = PicStream.Image
        PicStream.Image = Camera.CaptureDevice.GrabFrame(iDevice)
        If imgOld IsNot Nothing Then imgOld.Dispose()
    End Sub

    ''' <summary>Takes the selected device's current picture as the visitor's photo.</summary>
    Private Sub CaptureImage()
        If iDevice >= 0 Then picCapture.Image = Camera.CaptureDevice.GrabFrame(iDevice)
    End Sub

    Private Sub frmRegistration_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        tmrPreview.Dispose()
    End Sub
End Class
