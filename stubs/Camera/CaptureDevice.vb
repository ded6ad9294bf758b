' Stand-in for the photo capture device (a camera), which this machine does not have. It offers one
' device, "Stand-in Camera", whose frames are the picture that the setting CAMERA_PICTURE names
' (default camera.jpg, a blank placeholder, beside this assembly); with no such file there is no
' device.
Imports System.IO

Public Class CaptureDevice

    Private Shared ReadOnly Property PictureFile As String
        Get
            Dim strFile As String = Environment.GetEnvironmentVariable("CAMERA_PICTURE")
            If String.IsNullOrEmpty(strFile) Then strFile = Path.Combine(Path.GetDirectoryName(GetType(CaptureDevice).Assembly.Location), "camera.jpg")
            Return strFile
        End Get
    End Property

    Public Shared Function GetDevices() As String()
        If File.Exists(PictureFile) Then Return New String() {"Stand-in Camera"}
        Return New String() {}
    End Function

    ''' <summary>The device's current frame, a new picture each call.</summary>
    Public Shared Function GrabFrame(ByVal intDevice As Integer) As Bitmap
        If intDevice < 0 OrElse intDevice >= GetDevices().Length Then Throw New ArgumentOutOfRangeException(NameOf(intDevice))
        Using img As Image = Image.FromFile(PictureFile)
            Return New Bitmap(img)
        End Using
    End Function
End Class
