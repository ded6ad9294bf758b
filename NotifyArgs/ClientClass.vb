Imports System.IO
Imports System.Net.Sockets

Namespace RENRITRO.Notification

    ''' <summary>
    ''' Sends a notification's text or photo over TCP: each send is one connection that carries the
    ''' payload and then closes. Text goes as UTF-8, the photo as JPEG bytes.
    ''' </summary>
    Public Class ClientClass

        Public Property pctImage As Image

        Public Sub SendMessage(ByVal strIP As String, ByVal intPort As Integer, ByVal strData As String)
            Send(strIP, intPort, System.Text.Encoding.UTF8.GetBytes(strData))
        End Sub

        Public Sub SendFile(ByVal strIP As String, ByVal intPort As Integer)
            Using ms As New MemoryStream
                pctImage.Save(ms, Imaging.ImageFormat.Jpeg)
                Send(strIP, intPort, ms.ToArray())
            End Using
        End Sub

        Private Sub Send(ByVal strIP As String, ByVal intPort As Integer, ByVal bytData() As Byte)
            Using client As New TcpClient()
                client.Connect(strIP, intPort)
                client.GetStream().Write(bytData, 0, bytData.Length)
            End Using
        End Sub
    End Class
End Namespace
