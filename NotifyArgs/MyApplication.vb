' Shows a visitor notification popup built from the first command-line argument and sends the
' user's chosen reply back over the network. The argument's "~" characters become spaces, and it
' is split on "!" into visitor, company, mobile, sender host and employee name. A photo is loaded
' from disk and round-tripped through JPEG bytes before being attached to the notifier, which
' becomes the main form. Each of the three title clicks sends the employee name, the shown content
' and one reply phrase to the sender host on the fixed port through the shared client, with spaces
' encoded back to "~".
Imports System.Data
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Drawing.SystemIcons
Imports System.Runtime.InteropServices
Imports system.threading
Imports Microsoft.Win32
Imports RENRITRO.Notification
Imports System.Net.Sockets
Namespace My
Partial Class MyApplication
    ''' <summary>
    ''' The one client instance used by all three reply handlers.
    ''' </summary>
    Dim Client As New ClientClass
    ''' <summary>
    ''' Every reply is sent to this port on the host taken from arr(3).
    ''' </summary>
    Dim PORT As Integer = 6667
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind the click handlers to this notifier.
    ''' </summary>
    Private WithEvents taskbarNotifier As TaskBarNotifier

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
    Protected Overrides Sub OnCreateMainForm()


        Dim myCallBack As New Image.GetThumbnailImageAbort(AddressOf CallBackMethod)

        Dim myim As Image
        Dim myimByte() As Byte

        taskbarNotifier = New RENRITRO.Notification.TaskBarNotifier


        ' The same color value goes with both the background and close bitmaps.
        taskbarNotifier.SetBackgroundBitmap(My.Resources.test, Color.FromArgb(255, 0, 255))
        taskbarNotifier.SetCloseBitmap(My.Resources.close, Color.FromArgb(255, 0, 255), New System.Drawing.Point(280, 40))
        taskbarNotifier.TitleRectangle = New Rectangle(10, 160, 125, 20)
        taskbarNotifier.TitleRectangle1 = New Rectangle(135, 160, 125, 20)
        taskbarNotifier.TitleRectangle2 = New Rectangle(225, 160, 125, 20)
        taskbarNotifier.TextRectangle = New Rectangle(110, 65, 250, 55)
        Dim str As String = ""
        Dim newstr As String
        Dim arr() As String
        taskbarNotifier.VisitorPhoto = Nothing
        ' The photo comes from a fixed path and is turned into JPEG bytes, so the file's image can
        ' be disposed before the notifier gets its own copy at the .VisitorPhoto assignment.
        myim = Image.FromFile("c:\\1.jpg")
        myimByte = imageToByteArray(myim)
        myim.Dispose()
        If Environment.GetCommandLineArgs().Length > 0 Then
            str = Environment.GetCommandLineArgs().GetValue(1).ToString
            ' Spaces arrive encoded as "~", the same encoding the reply handlers apply before
            ' sending.
            str = str.Replace("~", " ")
        End If

        ' Five "!"-separated fields are read by index; for example "Ann~Lee!Acme!555!h1!Bob" gives
        ' arr(0)="Ann Lee", arr(1)="Acme", arr(2)="555", arr(3)="h1", arr(4)="Bob".
        arr = str.Split("!"c)

        newstr = "Visitor : " & arr(0) & vbCrLf & "Comp :  " & arr(1) & vbCrLf & "Mobile : " & arr(2)

        With taskbarNotifier
            .SenderIP = arr(3)
            .EmployeeName = arr(4)
            .VisitorPhoto = byteArrayToImage(myimByte)
            .NormalTitleColor = Color.LightYellow
            .HoverTitleColor = Color.Black
            .NormalContentColor = Color.Yellow

            .HoverContentColor = Color.White
            .CloseButtonClickEnabled = True
            .TitleClickEnabled = True
            .TitleClickEnabled1 = True
            .TitleClickEnabled2 = True
            .TextClickEnabled = False
            .DrawTextFocusRect = True
            .KeepVisibleOnMouseOver = True
            .ReShowOnMouseOver = True

            .Show("Send Immediately", "Send Later", "Dont Send", newstr, 500, 30000000, 500)
        End With
        MainForm = taskbarNotifier
    End Sub

    'convert Byte array into image
    Public Function byteArrayToImage(ByVal byteArrayIn() As Byte) As System.Drawing.Image
        ' The stream is never closed, because an image read with Image.FromStream needs its stream
        ' for as long as the image is used.
        Dim ms As New MemoryStream
        ms.Write(byteArrayIn, 0, byteArrayIn.Length)
        ' The image is read from the stream's start, not from where the write left it.
        ms.Position = 0
        Dim returnImage As System.Drawing.Image
        Try
            returnImage = System.Drawing.Image.FromStream(ms)
        Catch argException As ArgumentException
            ' Bytes that are not a readable image give Nothing, not an exception.
            returnImage = Nothing
        End Try
        Return returnImage
    End Function

    'convert image into Byte array
    Public Function imageToByteArray(ByVal imageIn As System.Drawing.Image) As Byte()
        Dim ms As New MemoryStream
        ' Always saved as JPEG, whatever format the source image had.
        imageIn.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        Return ms.ToArray()
    End Function

    ' Reads base64 string and converts it to image.
    Public Function Base64ToImage(ByVal base64String As String) As System.Drawing.Image

        Dim objImgs As System.Drawing.Image
        Dim bytes() As Byte

        ' Invalid base64 throws here, since this method has no Catch, unlike byteArrayToImage.
        bytes = Convert.FromBase64String(base64String)

        Dim stm As New MemoryStream(bytes, 0, bytes.Length)

        stm.Write(bytes, 0, bytes.Length)
        stm.Position = 0

        ' The True argument asks for the image's embedded color management data to be applied.
        objImgs = Bitmap.FromStream(stm, True)

        Return objImgs

    End Function

    ' Converts an image to a base64 string.
    Public Function ImageToBase64(ByVal image As System.Drawing.Image, ByVal format As System.Drawing.Imaging.ImageFormat) As String
        Dim base64String As String
        Dim imageBytes() As Byte
        Dim ms As New MemoryStream
        image.Save(ms, format)
        imageBytes = ms.ToArray()
        base64String = Convert.ToBase64String(imageBytes)
        Return base64String
    End Function

    'callback for GetThumbnailImageAbort
    Public Function CallBackMethod() As Boolean
        ' Returning False tells GetThumbnailImage to keep going.
        Return False
    End Function

    Private Sub Notifier_CloseButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles taskbarNotifier.CloseButtonClick
        Dim n As TaskBarNotifier = CType(sender, TaskBarNotifier)
        ' Only clicks from the notifier held in this class are acted on.
        If n.Equals(taskbarNotifier) Then
            taskbarNotifier.Close()
        End If
    End Sub
    Private Sub Notifier_TitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles taskbarNotifier.TitleClick
        Dim n As TaskBarNotifier = CType(sender, TaskBarNotifier)
        If n.Equals(taskbarNotifier) Then

            Dim data As String

            data = "Employee : " & taskbarNotifier.EmployeeName & vbCrLf & vbCrLf & taskbarNotifier.ContentText & vbCrLf & vbCrLf & "Send Immediately"

            Try
                ' For example, "Send Immediately" becomes "Send~Immediately", so the sent text
                ' carries no spaces.
                data = data.Replace(" ", "~")
                Client.SendMessage(taskbarNotifier.SenderIP, PORT, data)
                ' These steps run only if SendMessage did not throw, so a failed send leaves the
                ' title enabled and the popup open for another try.
                taskbarNotifier.TitleClickEnabled = False
                taskbarNotifier.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Sending Files")
            End Try

        End If

    End Sub
    Private Sub Notifier_TitleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles taskbarNotifier.TitleClick1
        Dim n As TaskBarNotifier = CType(sender, TaskBarNotifier)
        If n.Equals(taskbarNotifier) Then

            Dim data As String

            data = "Employee: " & taskbarNotifier.EmployeeName & vbCrLf & vbCrLf & taskbarNotifier.ContentText & vbCrLf & vbCrLf & "Send After Next Instruction"

            Try
                data = data.Replace(" ", "~")
                Client.SendMessage(taskbarNotifier.SenderIP, PORT, data)
                ' Unlike the other two replies, this one leaves the popup open and disables only
                ' its own title, so another reply can still be chosen.
                taskbarNotifier.TitleClickEnabled1 = False


            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Sending Files")
            End Try

        End If
    End Sub
    Private Sub Notifier_TitleClick2(ByVal sender As Object, ByVal e As System.EventArgs) Handles taskbarNotifier.TitleClick2
        Dim n As TaskBarNotifier = CType(sender, TaskBarNotifier)
        If n.Equals(taskbarNotifier) Then

            Dim data As String

            data = "Employee: " & taskbarNotifier.EmployeeName & vbCrLf & vbCrLf & taskbarNotifier.ContentText & vbCrLf & vbCrLf & "Dont Send"

            Try
                data = data.Replace(" ", "~")
                ' The reply is sent even for "Dont Send", so the sender hears about every choice.
                Client.SendMessage(taskbarNotifier.SenderIP, PORT, data)
                taskbarNotifier.TitleClickEnabled2 = False
                taskbarNotifier.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error Sending Files")
            End Try


        End If
    End Sub

End Class
End Namespace
