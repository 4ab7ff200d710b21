' Swaps the control's background image among three stored images as the mouse enters, presses,
' releases and leaves. The image, text, color and alpha setters each store the value and then call
' Refresh to repaint.
Namespace Update
Public Class PngButton
    ''' <summary>
    ''' CBtnzhengchang = 正常，HoverImage = 进入，PressedImage = 按下
    ''' </summary>
    Private _CBtnzhengchang, _HoverImage, _PressedImage As Image

    ''' <summary>
    ''' Setting an image does not change BackgroundImage. A newly set image appears only at the next
    ''' matching mouse event, so a new normal image shows only after the pointer leaves.
    ''' </summary>
    Public Property CBtnzhengchang() As Image
        Get
            Return _CBtnzhengchang
        End Get
        Set(ByVal value As Image)
            _CBtnzhengchang = value
            Refresh()
        End Set
    End Property
    Public Property HoverImage() As Image
        Get
            Return _HoverImage
        End Get
        Set(ByVal value As Image)
            _HoverImage = value
            Refresh()
        End Set
    End Property
    Public Property PressedImage() As Image
        Get
            Return _PressedImage
        End Get
        Set(ByVal value As Image)
            _PressedImage = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' CBtnButtonText = 文本，
    ''' </summary>
    Private _CBtnButtonText As String = ""
    Private _CBtnTextColor As Color = System.Drawing.Color.White
    ''' <summary>
    ''' The setter stores any integer without checking its range, so values outside 0–255 are kept
    ''' as given.
    ''' </summary>
    Private _CBtnTextAlpha As Integer = 255
    Public Property CBtnButtonText() As String
        Get
            Return _CBtnButtonText
        End Get
        Set(ByVal value As String)
            _CBtnButtonText = value
            Refresh()
        End Set
    End Property
    Public Property CBtnTextColor() As Color
        Get
            Return _CBtnTextColor
        End Get
        Set(ByVal value As Color)
            _CBtnTextColor = value
            Refresh()
        End Set
    End Property
    Public Property CBtnTextAlpha() As Integer
        Get
            Return _CBtnTextAlpha
        End Get
        Set(ByVal value As Integer)
            _CBtnTextAlpha = value
            Refresh()
        End Set
    End Property

    Private Sub PngButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Pressing shows the pressed image. If PressedImage is Nothing, the background is cleared.
        BackgroundImage = PressedImage
    End Sub

    Private Sub PngButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        BackgroundImage = HoverImage
    End Sub
    Private Sub PngButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        BackgroundImage = CBtnzhengchang
    End Sub

    Private Sub PngButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Releasing switches to the hover image rather than the normal one. The normal image
        ' returns only on MouseLeave.
        BackgroundImage = HoverImage
    End Sub


End Class
End Namespace
