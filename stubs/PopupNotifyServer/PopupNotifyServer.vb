' Stand-in for PopupNotifyServer.exe, the employee side's program of the suite, which this source does
' not hold. It listens on port 6666 for what the visitor management system sends through
' ClientClass: a visitor message (name!company!mobile!senderIP!employee) and then the visitor's
' photo (JPEG). On the photo it writes it as c:\\1.jpg (under Linux a plain file of that name) in
' its own folder and starts NotifyArgs.exe from there with the message as its argument.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class PopupNotifyServer

    Public Shared Sub Main()
        ' Started by a path with backslashes, Mono takes the folder above as the base directory.
        Dim strFolder As String = Path.GetDirectoryName(GetType(PopupNotifyServer).Assembly.Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim strMessage As String = Nothing
        Dim objListener As New TcpListener(IPAddress.Any, 6666)
        objListener.Start()
        While True
            Dim bytData() As Byte
            Using client As TcpClient = objListener.AcceptTcpClient(), ms As New MemoryStream
                client.GetStream().CopyTo(ms)
                bytData = ms.ToArray()
            End Using
            If bytData.Length > 1 AndAlso bytData(0) = &HFF AndAlso bytData(1) = &HD8 Then
                ' GDI+ writes the name as it is, as NotifyArgs's Image.FromFile reads it.
                Using ms As New MemoryStream(bytData), img As Image = Image.FromStream(ms)
                    img.Save(Path.Combine(strFolder, "c:\\1.jpg"), Imaging.ImageFormat.Jpeg)
                End Using
                If strMessage IsNot Nothing Then
                    Process.Start(New ProcessStartInfo(Path.Combine(strFolder, "NotifyArgs.exe"), """" & strMessage & """") With {.UseShellExecute = False, .WorkingDirectory = strFolder})
                    strMessage = Nothing
                End If
            Else
                strMessage = System.Text.Encoding.UTF8.GetString(bytData)
            End If
        End While
    End Sub
End Class
