' Stand-in for PopupRecept.exe, the receptionist's program of the suite, which this source does not
' hold. It receives the employees' answers that NotifyArgs sends through ClientClass to port 6667,
' shows each in its window and appends it to the file POPUPRECEPT_LOG names (default
' popuprecept.log in the temp folder), followed by a line "----".
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class PopupRecept
    Inherits Form

    Private txtAnswers As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Private objListener As New TcpListener(IPAddress.Any, 6667)

    <STAThread>
    Public Shared Sub Main()
        Application.Run(New PopupRecept)
    End Sub

    Public Sub New()
        Text = "PopupRecept"
        Size = New Size(420, 300)
        Controls.Add(txtAnswers)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        objListener.Start()
        Dim thrListen As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
        thrListen.Start()
    End Sub

    Private Sub Listen()
        Dim strLog As String = Environment.GetEnvironmentVariable("POPUPRECEPT_LOG")
        If String.IsNullOrEmpty(strLog) Then strLog = Path.Combine(Path.GetTempPath(), "popuprecept.log")
        While True
            Using client As TcpClient = objListener.AcceptTcpClient(), ms As New MemoryStream
                client.GetStream().CopyTo(ms)
                ' Spaces travel as "~".
                Dim strAnswer As String = System.Text.Encoding.UTF8.GetString(ms.ToArray()).Replace("~", " ")
                File.AppendAllText(strLog, strAnswer & vbCrLf & "----" & vbCrLf)
                BeginInvoke(Sub() txtAnswers.AppendText(strAnswer & vbCrLf & "----" & vbCrLf))
            End Using
        End While
    End Sub
End Class
