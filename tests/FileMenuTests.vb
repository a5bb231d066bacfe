Imports System.IO

''' <summary>
''' File > Save As, the tray menu and the data file remembered in the settings.
''' </summary>
Public Class FileMenuTests

    <Fact>
    Public Sub SaveAs_SavesEditsAsNewPaletteAndKeepsTheOriginal()
        ' StartMain deletes the data file and the settings first, so this run starts from a fresh
        ' Default palette.
        Using oMain As frmMain = StartMain()
            EditSwatch(oMain, oMain.btnColor3, Color.FromArgb(1, 2, 3))

            ' The answer is queued before the click because the InputBox is modal: PerformClick
            ' returns only after the answer's timer has filled the text box and pressed OK.
            AnswerInput("Mine")
            oMain.tsmiFile_SaveAs.PerformClick()

            Assert.Equal("Mine", oMain.cmbPalettes.Text)
            Assert.Equal("1,2,3", SavedRGB("Mine", 3))
            ' The Default palette in the data file keeps its unedited color at position 3, so Save
            ' As writes a second palette instead of overwriting the first.
            Assert.Equal("255,224,192", SavedRGB("Default", 3))
            Assert.False(oMain.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAs_BlankOrExistingNameSavesNothing()
        Dim sCaption As String = ""
        Using oMain As frmMain = StartMain()
            EditSwatch(oMain, oMain.btnColor3, Color.FromArgb(1, 2, 3))

            ' A name of only spaces must be refused; the second name, padded and in other case,
            ' still matches Default, so the name check trims and ignores case.
            AnswerInput("  ")
            oMain.tsmiFile_SaveAs.PerformClick()
            AnswerInput(" default ")
            ' This is queued after the input answer, so it takes the error message that opens once
            ' the InputBox has closed, and it records the message's caption.
            Answer("OK", Sub(f) sCaption = f.Text)
            oMain.tsmiFile_SaveAs.PerformClick()

            Assert.Equal("Save Palette As Error", sCaption)
            Assert.Equal(1, oMain.cmbPalettes.Items.Count)
            Assert.Equal("255,224,192", SavedRGB("Default", 3))
            ' The edit survives both refused names, so Save stays enabled.
            Assert.True(oMain.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TrayMenu_ActivateRestoresAndExitEnds()
        ' There is no Using block here because the Exit item ends the form itself.
        Dim oMain As frmMain = StartMain()
        Assert.True(oMain.niTrayIcon.Visible)
        Dim oMenu As ContextMenuStrip = oMain.niTrayIcon.ContextMenuStrip

        oMain.WindowState = FormWindowState.Minimized
        oMenu.Items("cmsTrayMenu_Activate").PerformClick()
        Assert.Equal(FormWindowState.Normal, oMain.WindowState)

        oMenu.Items("cmsTrayMenu_Exit").PerformClick()
        ' DoEvents lets the messages posted by the close run before the checks.
        Application.DoEvents()
        Assert.False(oMain.Visible)
        Assert.True(File.Exists(SettingsFile))
        ' Exiting writes the settings file and leaves the tray icon with no Icon.
        Assert.Null(oMain.niTrayIcon.Icon)
    End Sub

    <Fact>
    Public Sub Start_OpensTheRememberedDataFile()
        Dim sOther As String = Path.Combine(WorkFolder, "other.pad")
        WriteDataFile(sOther, "Other", "Second")
        File.Delete(SettingsFile)
        Dim oINI As New XMLINI(SettingsFile)
        oINI.SetValue("General", "LastDataFile", sOther)
        oINI.SetValue("General", "LastPalette", "Other")

        Using oMain As frmMain = StartMain(False)
            Assert.Equal("Other", oMain.cmbPalettes.Text)
            Assert.Equal(2, oMain.cmbPalettes.Items.Count)
            Assert.Equal(Color.FromArgb(1, 2, 3), oMain.btnColor1.BackColor)
        End Using
    End Sub

End Class
