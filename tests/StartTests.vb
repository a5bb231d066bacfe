''' <summary>
''' The program starts, and its About dialog and Eye Dropper work from their buttons.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_FreshDataFileGetsDefaultPaletteOfSwatchColors()
        Using oMain As frmMain = StartMain()
            Assert.True(oMain.Visible)
            Assert.Equal("Default", oMain.cmbPalettes.Text)
            ' Starting without a data file creates one holding the Default palette, checked here
            ' at positions 2 and 32.
            Assert.Equal("255,192,192", SavedRGB("Default", 2))
            Assert.Equal("192,0,192", SavedRGB("Default", 32))
            ' The active color starts as white, shown in HTML form.
            Assert.Equal("#FFFFFF", oMain.tbActiveColorCode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub About_OpensFromToolbarAndMenuShowingTheName()
        Dim sShown As New List(Of String)
        Using oMain As frmMain = StartMain()
            For Each oOpen As Action In {Sub() oMain.btnAbout.PerformClick(), Sub() oMain.tsmiAbout.PerformClick()}
                ' Each opener gets its own answer, queued before the click, and that answer reads
                ' the label of the dialog it takes.
                Answer("Close", Sub(f) sShown.Add(DirectCast(f, frmAppInfo).lblAppInfo.Text))
                oOpen()
            Next
        End Using
        Assert.Equal(2, sShown.Count)
        ' The label holds the product name, then Version on a second line.
        Assert.All(sShown, Sub(s) Assert.StartsWith("qualaTor" & vbCrLf & "Version ", s))
    End Sub

    <Fact>
    Public Sub EyeDropper_TakesTheClickedPixelAndEscapeKeepsTheColor()
        Using oMain As frmMain = StartMain()
            ' Refresh paints the form now, so the screen shot taken by the dropper holds the
            ' swatch colors.
            oMain.Refresh()
            ' The dropper covers the primary screen and draws its shot unscaled, so this screen
            ' point inside swatch 5 is used as its click position.
            Dim oSpot As Point = oMain.btnColor5.PointToScreen(New Point(11, 11))

            ' An empty button name matches no button, so the answer only sends the click, which
            ' takes the pixel and closes the dropper.
            Answer("", Sub(f) CallHidden(f, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, oSpot.X, oSpot.Y, 0)))
            oMain.btnEyeDropper.PerformClick()
            Assert.Equal("#C0FFC0", oMain.tbActiveColorCode.Text)

            ' Escape closes the dropper without a color, and the active code keeps the color
            ' picked before.
            Answer("", Sub(f) CallHidden(f, "OnKeyDown", New KeyEventArgs(Keys.Escape)))
            oMain.btnEyeDropper.PerformClick()
            Assert.Equal("#C0FFC0", oMain.tbActiveColorCode.Text)
        End Using
    End Sub

End Class
