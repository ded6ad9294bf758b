Imports RENRITRO.Common
Imports System.Drawing.Printing

Public Class frmVisitorPass5

    Dim objCommon As New clsCommonLib
    ''' <summary>
    ''' Snapshot of the pass panel; printPass fills it and pd_PrintPage draws it, so it is the only
    ''' thing passed from the capture step to the print handler.
    ''' </summary>
    Dim img As Bitmap

    ''' <summary>
    ''' A new document is created for each print in printPass, and WithEvents lets pd_PrintPage
    ''' handle its PrintPage event.
    ''' </summary>
    Private WithEvents pd As PrintDocument

    ''' <summary>
    ''' Backing fields for the pass properties; the caller sets them before showing the form, and
    ''' the Load handler copies them into the labels.
    ''' </summary>
    Private _strSrNo As String
    Private _strVisitorName As String
    Private _strCompName As String
    Private _strCardNumber As String
    Private _strPersonToVisit As String
    Private _strDepartment As String
    Private _strLaptop As String
    Private _strVisitorBelonging As String
    Private _strInTime As String
    Private _strVisitorType As String
    Private _VisitorPhoto As Image
    Private _strNoOfVisitors As String
    Private _strCompId As String

    ''' <summary>
    ''' Win32 block transfer that CapturePanel uses to copy pixels from the panel's device context
    ''' into a bitmap.
    ''' </summary>
    Private Declare Unicode Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean


    Property SrNo() As String
        Get
            Return Me._strSrNo
        End Get
        Set(ByVal value As String)
            Me._strSrNo = value
        End Set
    End Property

    Property VisitorName() As String
        Get
            Return Me._strVisitorName
        End Get
        Set(ByVal value As String)
            Me._strVisitorName = value
        End Set
    End Property
    Property CompName() As String
        Get
            Return Me._strCompName
        End Get
        Set(ByVal value As String)
            Me._strCompName = value
        End Set
    End Property
    Property CardNumber() As String
        Get
            Return Me._strCardNumber
        End Get
        Set(ByVal value As String)
            Me._strCardNumber = value
        End Set
    End Property
    Property PersonToVisit() As String
        Get
            Return Me._strPersonToVisit
        End Get
        Set(ByVal value As String)
            Me._strPersonToVisit = value
        End Set
    End Property
    Property Department() As String
        Get
            Return Me._strDepartment
        End Get
        Set(ByVal value As String)
            Me._strDepartment = value
        End Set
    End Property

    Property Laptop() As String
        Get
            Return Me._strLaptop
        End Get
        Set(ByVal value As String)
            Me._strLaptop = value
        End Set
    End Property

    Property VisitorBelonging() As String
        Get
            Return Me._strVisitorBelonging
        End Get
        Set(ByVal value As String)
            Me._strVisitorBelonging = value
        End Set
    End Property


    Property InTime() As String
        Get
            Return Me._strInTime
        End Get
        Set(ByVal value As String)
            Me._strInTime = value
        End Set
    End Property


    Property VisitorType() As String
        Get
            Return Me._strVisitorType
        End Get
        Set(ByVal value As String)
            Me._strVisitorType = value
        End Set
    End Property


    Property VisitorPhoto() As Image
        Get
            Return Me._VisitorPhoto
        End Get
        Set(ByVal value As Image)
            Me._VisitorPhoto = value
        End Set
    End Property

    Property NoOfVisitors() As String
        Get
            Return Me._strNoOfVisitors
        End Get
        Set(ByVal value As String)
            Me._strNoOfVisitors = value
        End Set
    End Property
    ''' <summary>
    ''' Names the logo file: Load looks for CompId plus .jpg in the CompanyLogo folder under the
    ''' startup path.
    ''' </summary>
    Property CompId() As String
        Get
            Return Me._strCompId
        End Get
        Set(ByVal value As String)
            Me._strCompId = value
        End Set
    End Property


    ''' <summary>
    ''' Printing also closes the form, because printPass ends with Close.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        Me.printPass()

    End Sub

    ''' <summary>
    ''' Builds a bitmap the size of the panel's client area and copies the panel's current screen
    ''' pixels into it, so the result is exactly what is displayed, including the labels and
    ''' pictures on the panel.
    ''' </summary>
    Public Function CapturePanel() As Bitmap
        Dim g1, g2 As Graphics
        Dim bmSnapshot As Object
        Dim hdc1, hdc2 As IntPtr

        ' Graphics for the panel's window; its device context is the source of the copy.
        g1 = Me.pnlVisitorPass.CreateGraphics

        ' Passing g1 gives the bitmap the same resolution as the screen surface it copies from.
        bmSnapshot = New Bitmap(Me.pnlVisitorPass.ClientRectangle.Width, Me.pnlVisitorPass.ClientRectangle.Height, g1)
        g2 = Graphics.FromImage(bmSnapshot)

        ' Both device contexts are held while BitBlt runs and are released before their Graphics
        ' objects are disposed, which is the order of the lines below.
        hdc1 = g1.GetHdc
        hdc2 = g2.GetHdc

        ' The raster code is SRCCOPY, a plain copy of source pixels to the destination, starting
        ' at 0,0 in both.
        BitBlt(hdc2, 0, 0, Me.pnlVisitorPass.ClientRectangle.Width, Me.pnlVisitorPass.ClientRectangle.Height, hdc1, 0, 0, &HCC0020)

        g1.ReleaseHdc(hdc1)
        g2.ReleaseHdc(hdc2)
        g1.Dispose()
        g2.Dispose()

        Return bmSnapshot
    End Function

    ''' <summary>
    ''' Draws the captured image once at the top-left of the margin bounds; with the zero margins
    ''' set in printPass, that is the corner of the page. Setting HasMorePages to False keeps the
    ''' job to one page.
    ''' </summary>
    Public Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage

        Dim lf As Integer = e.MarginBounds.X
        Dim tp As Integer = e.MarginBounds.Y

        e.Graphics.DrawImage(img, lf, tp)
        e.HasMorePages = False

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Every string property has to be assigned before the form loads, because each one is tested
    ''' with Equals called on the field itself. Empty values show as a dash, except the serial
    ''' number, which shows blank.
    ''' </summary>
    Private Sub frmVisitorPass_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' For example, a CompId of 12 gives StartupPath\CompanyLogo\12.jpg; if no such file
        ' exists, the logo box keeps whatever image it already has.
        Dim strLogoImg As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "CompanyLogo", Me._strCompId + ".jpg")

        If (IO.File.Exists(strLogoImg)) Then
            picLogo.Image = Image.FromFile(strLogoImg)
        End If

        If Me._strSrNo.Equals(String.Empty) Then
            Me.lblSrNO.Text = ""
        Else
            Me.lblSrNO.Text = Me._strSrNo
        End If

        If Me._strVisitorName.Equals(String.Empty) Then
            Me.lblVisitorNameV.Text = "-"
        Else
            Me.lblVisitorNameV.Text = Me._strVisitorName
        End If

        If Me._strCompName.Equals(String.Empty) Then
            Me.lblCompanyNameV.Text = "-"
        Else
            Me.lblCompanyNameV.Text = Me._strCompName

        End If

        If Me._strCardNumber.Equals(String.Empty) Then
            Me.lblCardNumberV.Text = "-"
        Else
            Me.lblCardNumberV.Text = Me._strCardNumber
        End If

        If Me._strPersonToVisit.Equals(String.Empty) Then
            Me.lblEmployeeNameV.Text = "-"
        Else
            Me.lblEmployeeNameV.Text = Me._strPersonToVisit
        End If

        If Me._strDepartment.Equals(String.Empty) Then
            Me.lblDeptV.Text = "-"
        Else
            Me.lblDeptV.Text = Me._strDepartment
        End If

        If Me._strLaptop.Equals(String.Empty) Then
            Me.lblLaptopV.Text = "-"
        Else
            Me.lblLaptopV.Text = Me._strLaptop
        End If


        If Me._strVisitorBelonging.Equals(String.Empty) Then
            Me.lblBelongingV.Text = "-"
        Else
            Me.lblBelongingV.Text = Me._strVisitorBelonging
        End If

        If Me._strInTime.Equals(String.Empty) Then
            Me.lblInTimeV.Text = "-"
        Else
            Me.lblInTimeV.Text = Me._strInTime
        End If

        If Me._strVisitorType.Equals(String.Empty) Then
            Me.lblVisitorTypeV.Text = "-"
        Else
            Me.lblVisitorTypeV.Text = Me._strVisitorType
        End If

        If Me._strNoOfVisitors.Equals(String.Empty) Then
            Me.lblNoOfVisitorsV.Text = "-"
        Else
            Me.lblNoOfVisitorsV.Text = Me._strNoOfVisitors
        End If

        ' The photo is shown as given; a Nothing photo leaves the picture box empty.
        Me.pctPhoto.Image = Me._VisitorPhoto

        ' Appends p_LocationName to the text the label already holds, so the label's existing text
        ' acts as the prefix.
        Me.lblPassValidFor.Text = Me.lblPassValidFor.Text + p_LocationName

    End Sub

    ''' <summary>
    ''' Capture has to come first, since the panel is read from the screen and the form is closed at
    ''' the end; img must also be set before Print, because the PrintPage handler reads it.
    ''' </summary>
    Private Sub printPass()

        img = Me.CapturePanel

        pd = New PrintDocument

        ' Margins are in hundredths of an inch. Zeroing Top and Left moves MarginBounds.X and Y
        ' from the default 100 to 0, so the image prints at the corner rather than one inch in.
        pd.DefaultPageSettings.Margins.Top = 0
        pd.DefaultPageSettings.Margins.Left = 0

        ' Print raises PrintPage, which draws img, and this happens before Close runs.
        pd.Print()

        Me.Close()
    End Sub

End Class
