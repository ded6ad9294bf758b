Namespace RENRITRO.Notification

    ''' <summary>
    ''' A skinned pop-up that rises at the bottom right of the screen: the background bitmap is its
    ''' skin, with three clickable titles, a content text, the visitor's photo and a close button.
    ''' It appears over timeToShow ms, stays timeToStay ms and hides over timeToHide ms.
    ''' </summary>
    Public Class TaskBarNotifier
        Inherits Form

        Public Event CloseButtonClick As EventHandler
        Public Event TitleClick As EventHandler
        Public Event TitleClick1 As EventHandler
        Public Event TitleClick2 As EventHandler

        Private Enum TaskbarStates
            Hidden
            Appearing
            Visible
            Disappearing
        End Enum

        Private bmpBackground As Bitmap
        Private bmpClose As Bitmap
        Private ptClose As Point
        Private strTitles(2) As String
        Private strContent As String = ""
        Private objState As TaskbarStates = TaskbarStates.Hidden
        Private intShowEvents, intStay, intHideEvents As Integer
        Private ptMouse As New Point(-1, -1)
        Private WithEvents tmrAnimate As New Timer

        Public Property TitleRectangle As Rectangle
        Public Property TitleRectangle1 As Rectangle
        Public Property TitleRectangle2 As Rectangle
        Public Property TextRectangle As Rectangle
        Public Property VisitorPhoto As Image
        Public Property SenderIP As String
        Public Property EmployeeName As String
        Public Property NormalTitleColor As Color = Color.Black
        Public Property HoverTitleColor As Color = Color.Blue
        Public Property NormalContentColor As Color = Color.Black
        Public Property HoverContentColor As Color = Color.Blue
        Public Property CloseButtonClickEnabled As Boolean = True
        Public Property TitleClickEnabled As Boolean
        Public Property TitleClickEnabled1 As Boolean
        Public Property TitleClickEnabled2 As Boolean
        Public Property TextClickEnabled As Boolean
        Public Property DrawTextFocusRect As Boolean
        Public Property KeepVisibleOnMouseOver As Boolean = True
        Public Property ReShowOnMouseOver As Boolean

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
            TopMost = True
            Text = "TaskBarNotifier"
            ResizeRedraw = True
        End Sub

        Public ReadOnly Property ContentText As String
            Get
                Return strContent
            End Get
        End Property

        Public Sub SetBackgroundBitmap(ByVal bmp As Bitmap, ByVal transparencyColor As Color)
            bmpBackground = bmp
            Size = bmp.Size
            TransparencyKey = transparencyColor
        End Sub

        Public Sub SetCloseBitmap(ByVal bmp As Bitmap, ByVal transparencyColor As Color, ByVal position As Point)
            bmpClose = New Bitmap(bmp)
            bmpClose.MakeTransparent(transparencyColor)
            ptClose = position
        End Sub

        ''' <summary>Shows the pop-up with its three titles and content; the times are in ms.</summary>
        Public Overloads Sub Show(ByVal strTitle As String, ByVal strTitle1 As String, ByVal strTitle2 As String, ByVal strContentText As String, ByVal timeToShow As Integer, ByVal timeToStay As Integer, ByVal timeToHide As Integer)
            strTitles = New String() {strTitle, strTitle1, strTitle2}
            strContent = strContentText
            intStay = timeToStay
            tmrAnimate.Interval = 10
            intShowEvents = Math.Max(1, timeToShow \ tmrAnimate.Interval)
            intHideEvents = Math.Max(1, timeToHide \ tmrAnimate.Interval)
            Dim rectArea As Rectangle = Screen.PrimaryScreen.WorkingArea
            SetBounds(rectArea.Right - Width - 1, rectArea.Bottom - 1, Width, 0)
            objState = TaskbarStates.Appearing
            MyBase.Show()
            tmrAnimate.Start()
            Invalidate()
        End Sub

        Private Sub tmrAnimate_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnimate.Tick
            Dim intFull As Integer = bmpBackground.Height
            Dim rectArea As Rectangle = Screen.PrimaryScreen.WorkingArea
            Select Case objState
                Case TaskbarStates.Appearing
                    Dim intHeight As Integer = Math.Min(intFull, Height + Math.Max(1, intFull \ intShowEvents))
                    SetBounds(Left, rectArea.Bottom - 1 - intHeight, Width, intHeight)
                    If intHeight = intFull Then
                        objState = TaskbarStates.Visible
                        tmrAnimate.Interval = Math.Max(1, intStay)
                    End If
                Case TaskbarStates.Visible
                    If KeepVisibleOnMouseOver AndAlso ClientRectangle.Contains(PointToClient(Cursor.Position)) Then Return
                    objState = TaskbarStates.Disappearing
                    tmrAnimate.Interval = 10
                Case TaskbarStates.Disappearing
                    If ReShowOnMouseOver AndAlso ClientRectangle.Contains(PointToClient(Cursor.Position)) Then
                        objState = TaskbarStates.Appearing
                        Return
                    End If
                    Dim intHeight As Integer = Math.Max(0, Height - Math.Max(1, intFull \ intHideEvents))
                    SetBounds(Left, rectArea.Bottom - 1 - intHeight, Width, intHeight)
                    If intHeight = 0 Then
                        tmrAnimate.Stop()
                        objState = TaskbarStates.Hidden
                        Hide()
                    End If
            End Select
        End Sub

        Private ReadOnly Property CloseRectangle As Rectangle
            Get
                If bmpClose Is Nothing Then Return Rectangle.Empty
                Return New Rectangle(ptClose, bmpClose.Size)
            End Get
        End Property

        Private Function TitleArea(ByVal i As Integer) As Rectangle
            Return {TitleRectangle, TitleRectangle1, TitleRectangle2}(i)
        End Function

        Private Function TitleEnabled(ByVal i As Integer) As Boolean
            Return {TitleClickEnabled, TitleClickEnabled1, TitleClickEnabled2}(i)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' The skin stays anchored to the bottom while the window grows or shrinks.
            Dim intTop As Integer = Height - If(bmpBackground Is Nothing, Height, bmpBackground.Height)
            e.Graphics.TranslateTransform(0, intTop)
            If bmpBackground IsNot Nothing Then e.Graphics.DrawImage(bmpBackground, 0, 0, bmpBackground.Width, bmpBackground.Height)
            If bmpClose IsNot Nothing Then e.Graphics.DrawImage(bmpClose, ptClose)
            Dim ptSkin As New Point(ptMouse.X, ptMouse.Y - intTop)
            If VisitorPhoto IsNot Nothing Then
                e.Graphics.DrawImage(VisitorPhoto, New Rectangle(10, TextRectangle.Top, Math.Max(1, TextRectangle.Left - 20), Math.Max(1, TitleRectangle.Top - TextRectangle.Top - 5)))
            End If
            For i As Integer = 0 To 2
                Dim blnHover As Boolean = TitleEnabled(i) AndAlso TitleArea(i).Contains(ptSkin)
                Dim clrTitle As Color = If(Not TitleEnabled(i), Color.Gray, If(blnHover, HoverTitleColor, NormalTitleColor))
                Using fnt As New Font(Font, If(blnHover, FontStyle.Bold Or FontStyle.Underline, FontStyle.Bold))
                    TextRenderer.DrawText(e.Graphics, strTitles(i), fnt, TitleArea(i), clrTitle, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
                End Using
                If blnHover AndAlso DrawTextFocusRect Then ControlPaint.DrawFocusRectangle(e.Graphics, TitleArea(i))
            Next
            Dim blnTextHover As Boolean = TextClickEnabled AndAlso TextRectangle.Contains(ptSkin)
            TextRenderer.DrawText(e.Graphics, strContent, Font, TextRectangle, If(blnTextHover, HoverContentColor, NormalContentColor), TextFormatFlags.Left Or TextFormatFlags.WordBreak)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ptMouse = e.Location
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            ptMouse = New Point(-1, -1)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim pt As New Point(e.X, e.Y - (Height - If(bmpBackground Is Nothing, Height, bmpBackground.Height)))
            If CloseButtonClickEnabled AndAlso CloseRectangle.Contains(pt) Then
                RaiseEvent CloseButtonClick(Me, EventArgs.Empty)
            ElseIf TitleClickEnabled2 AndAlso TitleRectangle2.Contains(pt) Then
                ' Where title areas overlap, the click belongs to the title drawn there last.
                RaiseEvent TitleClick2(Me, EventArgs.Empty)
            ElseIf TitleClickEnabled1 AndAlso TitleRectangle1.Contains(pt) Then
                RaiseEvent TitleClick1(Me, EventArgs.Empty)
            ElseIf TitleClickEnabled AndAlso TitleRectangle.Contains(pt) Then
                RaiseEvent TitleClick(Me, EventArgs.Empty)
            End If
            Invalidate()
        End Sub
    End Class
End Namespace
