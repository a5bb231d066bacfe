''' <summary>
''' Shows a shot of the screen full screen and returns the color of the pixel the user clicks.
''' Escape closes it without a color.
''' </summary>
Public Class EyeDropper
    Inherits Form

    Private cScreenShot As Bitmap
    Private cSelectedColor As Color = Nothing

    ''' <summary>
    ''' Blocks until a click or Escape. Returns Nothing (the default Color) on Escape.
    ''' </summary>
    Public Function Go() As Color
        Dim oBounds As Rectangle = Screen.PrimaryScreen.Bounds

        cScreenShot = New Bitmap(oBounds.Width, oBounds.Height)
        Using g As Graphics = Graphics.FromImage(cScreenShot)
            g.CopyFromScreen(oBounds.Location, Point.Empty, oBounds.Size)
        End Using

        ' The shot is drawn unscaled from the form's corner, so a click's position is its pixel.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.StartPosition = FormStartPosition.Manual
        Me.Bounds = oBounds
        Me.BackgroundImage = cScreenShot
        Me.BackgroundImageLayout = ImageLayout.None
        Me.Cursor = Cursors.Cross
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.TopMost = True
        ShowDialog()
        cScreenShot.Dispose()

        Return cSelectedColor
    End Function

    Private Sub EyeDropper_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        cSelectedColor = cScreenShot.GetPixel(e.X, e.Y)
        Me.Close()
    End Sub

    Private Sub EyeDropper_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
