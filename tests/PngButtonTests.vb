''' <summary>
''' Checks that PngButton shows the hover image on entering, the pressed image on a press, and the
''' CBtnzhengchang image again on leaving, through a subclass that raises those mouse events
''' directly.
''' </summary>
Public Class PngButtonTests
    ''' <summary>Raises the mouse events that a real pointer would.</summary>
    Private Class PointedButton
        Inherits Update.PngButton

        Public Sub MoveIn()
            OnMouseEnter(EventArgs.Empty)
        End Sub

        Public Sub Press()
            ' A left-button press of one click at (1, 1) with no wheel movement.
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        End Sub

        Public Sub MoveOut()
            OnMouseLeave(EventArgs.Empty)
        End Sub
    End Class

    <Fact>
    Public Sub ShowsHoverPressedAndNormalImages()
        Using button As New PointedButton, normal As New Bitmap(1, 1), hover As New Bitmap(1, 1), pressed As New Bitmap(1, 1)
            button.CBtnzhengchang = normal
            button.HoverImage = hover
            button.PressedImage = pressed
            button.MoveIn()
            Assert.Same(hover, button.BackgroundImage)
            button.Press()
            Assert.Same(pressed, button.BackgroundImage)
            button.MoveOut()
            Assert.Same(normal, button.BackgroundImage)
        End Using
    End Sub
End Class
