' Dials a phone number through TAPI 3 as soon as the form loads, taking the number and a modem
' index from the command line. dialcall starts a fresh TAPI instance, lists its addresses in the
' modem combo box, picks one by index and places a call to the number cleaned by PreparePhone. The
' keypad, clear and area-code buttons edit the number before a redial. Hang-up disconnects, shuts
' TAPI down and ends the process. bInCall is shared by dialing, hang-up and close to tell whether
' a live call needs disconnecting.
Imports System.Configuration

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set True only after Connect returns without error.
    ''' </summary>
    Dim bInCall As Boolean = False
    Dim frmAreaCode As New frmAreaCode

    Dim objTAPI As New TAPI3Lib.TAPI
    Dim objAddrs As TAPI3Lib.ITCollection
    Dim objCall As TAPI3Lib.ITBasicCallControl
    Dim TapiConstants As TAPI3Lib.TapiConstants

    Dim arg As String
    Dim resultset() As String
    Public phonenumber As String
    Public modem As Integer

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " " & Application.ProductVersion
        ' Argument 0 is the executable path, so argument 1 is the number and argument 2 the modem
        ' index. A missing argument throws here. The index string is converted to Integer
        ' implicitly.
        txtNumber.Text = Environment.GetCommandLineArgs.GetValue(1).ToString
        modem = Environment.GetCommandLineArgs.GetValue(2).ToString
        dialcall()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If bInCall = True Then
            objCall.Disconnect(TAPI3Lib.DISCONNECT_CODE.DC_NORMAL)
        End If
    End Sub

    Private Sub cmdNums_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum1.Click, cmdNum2.Click, cmdNum3.Click, cmdNum4.Click, cmdNum5.Click, cmdNum6.Click, cmdNum7.Click, cmdNum8.Click, cmdNum9.Click, cmdNum0.Click, cmdNumSharp.Click, cmdNumDot.Click
        ' Appends the clicked button's caption through a late-bound call on sender.
        txtNumber.Text = txtNumber.Text + sender.text
    End Sub

    Private Sub cmdDial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDial.Click
        dialcall()
    End Sub

    Private Sub cmdHandUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHandUp.Click
        ' Teardown errors are only shown in a message box. End always terminates the application
        ' afterwards.
        Try
            Cursor = Cursors.WaitCursor
            If bInCall = True Then
                objCall.Disconnect(TAPI3Lib.DISCONNECT_CODE.DC_NORMAL)
                cmdHandUp.Enabled = False
                cmdDial.Enabled = True
                bInCall = False
            End If
            Cursor = Cursors.Default
            objCall.Disconnect(TAPI3Lib.DISCONNECT_CODE.DC_NORMAL)
            objTAPI.Shutdown()
            objTAPI = Nothing
            objCall = Nothing
            objAddrs = Nothing
            TapiConstants = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        End
    End Sub

    Private Sub txtNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumber.TextChanged
        ' The Dial button is usable only while the number is non-empty.
        If txtNumber.Text.Length > 0 Then
            cmdDial.Enabled = True
        Else
            cmdDial.Enabled = False
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtNumber.Text = ""
    End Sub

    Private Sub cmdAreaCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAreaCode.Click
        frmAreaCode.ShowDialog(Me)
    End Sub

    Private Sub Load_Modems()
        Dim I As Integer
        Dim objAddr As TAPI3Lib.ITAddress
        Dim objMedia As TAPI3Lib.ITMediaSupport

        ' TAPI collections are 1-based, so combo index I-1 corresponds to address I. dialcall
        ' relies on this when it adds 1.
        For I = 1 To objAddrs.Count
            'Set ITAddress object
            objAddr = objAddrs.Item(I)
            'Store ITMediaSupport of object address
            objMedia = objAddr
            cboModems.Items.Add(objAddr.AddressName)
        Next
    End Sub

    ''' <summary>
    ''' Keeps digits, commas, plus signs and spaces, turns "-" and "/" into spaces, and drops
    ''' everything else. For example, "+1 (555)-123/4" becomes "+1 555 123 4".
    ''' </summary>
    Private Function FixPhone(ByVal sNum As String) As String
        Dim I As Integer, sTemp As String

        sTemp = ""

        For I = 0 To sNum.Length - 1
            If IsNumeric(sNum.Chars(I)) Or sNum.Chars(I) = ","c Or sNum.Chars(I) = "+"c Or sNum.Chars(I) = " "c Then
                sTemp = sTemp & sNum.Chars(I)
            ElseIf sNum.Chars(I) = "-"c Or sNum.Chars(I) = "/"c Then
                sTemp = sTemp & " "
            End If
        Next

        FixPhone = sTemp

    End Function


    Public Sub dialcall()
        Try
            Dim objAddr As TAPI3Lib.ITAddress

            ' Hang up shuts down the instance that was initialized.
            objTAPI = New TAPI3Lib.TAPI
            objTAPI.Initialize()
            objAddrs = objTAPI.Addresses

            ' Items are appended without clearing, so a redial adds duplicates. The first copies
            ' still sit at the same indexes.
            Load_Modems()
            ' An out-of-range index throws, which the catch reports as a modem settings problem.
            cboModems.SelectedIndex = modem

            Cursor = Cursors.WaitCursor

            objAddr = objAddrs.Item(cboModems.SelectedIndex + 1)
            objCall = objAddr.CreateCall(PreparePhone(txtNumber.Text), 1, 8)

            objCall.Connect(0)


            cmdHandUp.Enabled = True
            cmdDial.Enabled = False
            bInCall = True
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Please check modem settings")
        End Try
    End Sub

#Region "Shared Functions"

    ''' <summary>
    ''' Removes the configured country and area codes from the front of the number. With CountryCode
    ''' "1" and AreaCode "555", "+1 555 123 4567" becomes "555 123 4567" and then "123 4567". A
    ''' different country code, such as "+44 20 ...", is returned whole. An empty cleaned number
    ''' throws on Chars(0).
    ''' </summary>
    Public Function PreparePhone(ByVal sNum As String) As String
        Dim sLocalCode As String, X As Integer, sReturnNumber As String
        Dim iPos As Integer = 0
        Dim sAreaCode As String
        Dim iFoundCountry As Boolean, iFoundAreaCode As Integer
        Dim i As Integer

        i = 1
        iPos = 0
        iFoundCountry = True
        sNum = Trim(FixPhone(sNum))
        sReturnNumber = sNum

        If sNum.Chars(0) = "+"c Then
            If sNum.IndexOf(" ") <> -1 Then
                If sNum.Substring(1, sNum.IndexOf(" ") - 1) = ConfigurationSettings.AppSettings("CountryCode").ToString Then
                    iPos = sNum.IndexOf(" ") + 1
                    iFoundCountry = True
                Else
                    iFoundCountry = False
                End If
            End If
            sReturnNumber = sNum.Substring(iPos)
        End If

        If iFoundCountry = True Then
            sNum = sNum.Substring(iPos)
            iPos = 0
            If sNum.IndexOf(" ") <> -1 Then
                If sNum.Substring(0, sNum.IndexOf(" ")) = ConfigurationSettings.AppSettings("AreaCode").ToString Then
                    ' The cut starts at the space rather than after it. The final Trim removes
                    ' that leading space.
                    iPos = sNum.IndexOf(" ")
                End If
                sReturnNumber = sNum.Substring(iPos)
            End If
        End If

        PreparePhone = Trim(sReturnNumber)

    End Function

#End Region


End Class
