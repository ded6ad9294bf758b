Namespace CustomControl.OrientAbleTextControls

    Public Enum Direction
        Normal
    End Enum

    Public Enum Orientation
        VertFacingLeft
    End Enum

    ''' <summary>A label that draws its text turned by RotationAngle degrees about its centre.</summary>
    Public Class OrientedTextLabel
        Inherits Label

        ''' <summary>
        ''' Degrees, turned clockwise on screen as Graphics.RotateTransform turns; for example, 90
        ''' makes the text read from top to bottom.
        ''' </summary>
        Public Property RotationAngle As Double
        Public Property TextDirection As Direction
        Public Property TextOrientation As Orientation

        ''' <summary>
        ''' The base OnPaint is not called, so Label's own drawing is skipped. Moving the origin to
        ''' the centre before rotating turns the text about the label's middle, and ResetTransform
        ''' undoes both.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using brText As New SolidBrush(ForeColor), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                e.Graphics.TranslateTransform(Width / 2.0F, Height / 2.0F)
                e.Graphics.RotateTransform(CSng(RotationAngle))
                e.Graphics.DrawString(Text, Font, brText, 0, 0, sf)
                e.Graphics.ResetTransform()
            End Using
        End Sub
    End Class
End Namespace
