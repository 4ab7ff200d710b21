' Stand-in for the CCWin skin library, which no registry serves: only the base form that Form1 uses.
Namespace CCWin
    Public Class SkinMain
        Inherits System.Windows.Forms.Form

        Public Sub New()
            ' Form1 draws its own title panel and close button, so the window has no system border.
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        End Sub
    End Class
End Namespace
