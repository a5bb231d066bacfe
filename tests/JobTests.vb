Imports System.IO

''' <summary>
''' One test a job of the main window, through its controls as the program joins them.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub PickSwatch_SetsActiveColorAndCode()
        Using oMain As frmMain = StartMain()
            oMain.btnColor10.PerformClick()
            ' At start the output type is HTML, so the code is #RRGGBB in upper case: 255,128,128
            ' gives FF,80,80.
            Assert.Equal(Color.FromArgb(255, 128, 128), oMain.pnlActiveColor.BackColor)
            Assert.Equal("#FF8080", oMain.tbActiveColorCode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchOutputType_RewritesTheCode()
        Using oMain As frmMain = StartMain()
            oMain.btnColor10.PerformClick()
            ' Switching the radio button rewrites the same color's code in the other format, and
            ' switching back restores the hex form.
            oMain.rbRGB.Checked = True
            Assert.Equal("255,128,128", oMain.tbActiveColorCode.Text)
            oMain.rbHTML.Checked = True
            Assert.Equal("#FF8080", oMain.tbActiveColorCode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TypeCode_ValidTextMovesThePanelAndPartialTextIsLeftAlone()
        Using oMain As frmMain = StartMain()
            ' Setting Text fires the change handler: six hex digits without a # are accepted, and
            ' the box is rewritten in the #RRGGBB form.
            oMain.tbActiveColorCode.Text = "00ff00"
            Assert.Equal(Color.FromArgb(0, 255, 0), oMain.pnlActiveColor.BackColor)
            Assert.Equal("#00FF00", oMain.tbActiveColorCode.Text)

            ' Three hex digits are not a valid code, so the panel keeps green and the text stays
            ' as typed, which lets the user go on typing.
            oMain.tbActiveColorCode.Text = "#00F"
            Assert.Equal(Color.FromArgb(0, 255, 0), oMain.pnlActiveColor.BackColor)
            Assert.Equal("#00F", oMain.tbActiveColorCode.Text)

            oMain.rbRGB.Checked = True
            ' In RGB mode, spaces around the parts are accepted and the text is rewritten as
            ' 1,2,3.
            oMain.tbActiveColorCode.Text = " 1, 2 ,3"
            Assert.Equal(Color.FromArgb(1, 2, 3), oMain.pnlActiveColor.BackColor)
            Assert.Equal("1,2,3", oMain.tbActiveColorCode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToClipboard_ValidCodeIsCopiedAndInvalidGivesMessage()
        Dim sMessage As String = Nothing
        Using oMain As frmMain = StartMain()
            ' RGB is chosen before the swatch is picked, so the text copied is 255,128,128.
            oMain.rbRGB.Checked = True
            oMain.btnColor10.PerformClick()
            oMain.btnCopy2Clipboard.PerformClick()
            Assert.Equal("255,128,128", Clipboard.GetText())

            ' The clipboard is cleared so the empty check below shows that nothing was copied for
            ' the bad code.
            Clipboard.Clear()
            oMain.tbActiveColorCode.Text = "255,128"
            ' Two parts are not a valid RGB code, so the copy opens a message box; the answer
            ' records its caption to prove that one opened.
            Answer("OK", Sub(f) sMessage = f.Text)
            oMain.btnCopy2Clipboard.PerformClick()
            Assert.NotNull(sMessage)
            Assert.Equal("", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub ClickActivePanel_ColorDialogSetsActiveColorOnly()
        Using oMain As frmMain = StartMain()
            Answer("OK", Sub(f) oMain.ColorDialog.Color = Color.FromArgb(10, 20, 30))
            ' A panel has no PerformClick, so OnMouseClick is called through reflection. The
            ' answer sets the dialog's color before pressing OK, and 10,20,30 in hex is 0A,14,1E.
            ' Save stays disabled because the active color is not a swatch.
            CallHidden(oMain.pnlActiveColor, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.Equal("#0A141E", oMain.tbActiveColorCode.Text)
            Assert.False(oMain.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditSwatch_CancelKeepsItAndOkSetsItWithSaveAndUndo()
        Using oMain As frmMain = StartMain()
            ' Cancel is pressed after the color is set, so the swatch must keep its default color
            ' and no undo step is recorded.
            Answer("Cancel", Sub(f) oMain.ColorDialog.Color = Color.FromArgb(10, 20, 30))
            CallHidden(oMain.btnColor4, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Assert.Equal(Color.FromArgb(255, 255, 192), oMain.btnColor4.BackColor)
            Assert.False(oMain.btnUndo.Enabled)

            EditSwatch(oMain, oMain.btnColor4, Color.FromArgb(10, 20, 30))
            Assert.Equal(Color.FromArgb(10, 20, 30), oMain.btnColor4.BackColor)
            ' An accepted edit enables Save and Undo and disables the palette combo while the edit
            ' is unsaved.
            Assert.True(oMain.btnSave.Enabled)
            Assert.True(oMain.btnUndo.Enabled)
            Assert.False(oMain.cmbPalettes.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DragActivePanel_ReplacesSwatchAfterYes()
        Using oMain As frmMain = StartMain()
            oMain.btnColor10.PerformClick()
            ' Dropping the active color on a swatch asks for confirmation first; No leaves swatch
            ' 4 at its default color.
            Answer("No")
            Drop(oMain, "pnlActiveColor", oMain.btnColor4)
            Assert.Equal(Color.FromArgb(255, 255, 192), oMain.btnColor4.BackColor)

            Answer("Yes")
            ' Yes copies the active color, taken from swatch 10, onto swatch 4 and records an undo
            ' step.
            Drop(oMain, "pnlActiveColor", oMain.btnColor4)
            Assert.Equal(Color.FromArgb(255, 128, 128), oMain.btnColor4.BackColor)
            Assert.True(oMain.btnUndo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DragSwatch_CopyAndSwapAndOneUndoRestoresBoth()
        Using oMain As frmMain = StartMain()
            Dim oColor5 As Color = oMain.btnColor5.BackColor
            Dim oColor6 As Color = oMain.btnColor6.BackColor

            ' A drop from one swatch onto another is followed by the choice from the drag menu,
            ' whose Copy item is clicked here directly.
            Drop(oMain, "btnColor2", oMain.btnColor3)
            oMain.cmsPaletteButtonDragMenu_Copy.PerformClick()
            Assert.Equal(oMain.btnColor2.BackColor, oMain.btnColor3.BackColor)

            Drop(oMain, "btnColor5", oMain.btnColor6)
            oMain.cmsPaletteButtonDragMenu_Swap.PerformClick()
            Assert.Equal(oColor6, oMain.btnColor5.BackColor)
            Assert.Equal(oColor5, oMain.btnColor6.BackColor)

            ' One undo restores both swatches of the swap, so a swap is recorded as a single step.
            oMain.btnUndo.PerformClick()
            Assert.Equal(oColor5, oMain.btnColor5.BackColor)
            Assert.Equal(oColor6, oMain.btnColor6.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub DragRules_OnlyColorDragsFromAnotherControlAreTaken()
        Using oMain As frmMain = StartMain()
            ' OnDragEnter starts with no effect set; the effect it leaves shows whether the swatch
            ' would accept the data.
            Dim Effect = Function(sData As String) As DragDropEffects
                             Dim e As New DragEventArgs(New DataObject(DataFormats.Text, sData), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                             CallHidden(oMain.btnColor4, "OnDragEnter", e)
                             Return e.Effect
                         End Function
            ' Builds the drag data the way frmMain does, through its non-public BuildDragDropData.
            Dim Build = Function(sAction As String, sSource As String) CallHidden(oMain, "BuildDragDropData", sAction, sSource, "")

            Assert.Equal(DragDropEffects.Copy, Effect(Build("COLORDRAG", "pnlActiveColor")))
            ' The action name is matched whatever its case.
            Assert.Equal(DragDropEffects.Copy, Effect(Build("colordrag", "btnColor9")))
            ' A drag from btnColor4 onto btnColor4 itself is refused.
            Assert.Equal(DragDropEffects.None, Effect(Build("COLORDRAG", "btnColor4")))
            Assert.Equal(DragDropEffects.None, Effect(Build("OTHER", "pnlActiveColor")))
            ' Data that cannot be parsed is refused rather than raising an error.
            Assert.Equal(DragDropEffects.None, Effect("not xml"))

            ' Dropping unparsable data changes nothing, so no undo step appears.
            Drop(oMain, "", oMain.btnColor4, "not xml")
            Assert.False(oMain.btnUndo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Undo_StepsBackThroughTheLastTenEdits()
        Using oMain As frmMain = StartMain()
            Dim oOriginal As Color = oMain.btnColor1.BackColor
            ' This makes twelve copies onto swatch 1, from swatches 2 through 13.
            For i As Integer = 2 To 13
                Drop(oMain, "btnColor" & i, oMain.btnColor1)
                oMain.cmsPaletteButtonDragMenu_Copy.PerformClick()
            Next
            Assert.Equal(oMain.btnColor13.BackColor, oMain.btnColor1.BackColor)

            ' Eight toolbar undos, then one from the Edit menu and one from Ctrl+Z, make ten steps
            ' through three routes.
            For i As Integer = 1 To 8
                oMain.btnUndo.PerformClick()
            Next
            oMain.tsmiEdit_UndoPaletteUpdate.PerformClick()
            CallHidden(oMain, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Z))

            ' Ten undos from the swatch 13 color end at the color copied from swatch 3, so only
            ' the last ten edits are kept. With the history empty, Undo is disabled, and one more
            ' click does not bring back the original color.
            Assert.Equal(oMain.btnColor3.BackColor, oMain.btnColor1.BackColor)
            Assert.False(oMain.btnUndo.Enabled)
            oMain.btnUndo.PerformClick()
            Assert.NotEqual(oOriginal, oMain.btnColor1.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Save_ToolbarAndFileMenuWriteTheSwatches()
        Using oMain As frmMain = StartMain()
            EditSwatch(oMain, oMain.btnColor3, Color.FromArgb(1, 2, 3))
            ' Saving writes the swatch to the data file and clears the undo history.
            oMain.btnSave.PerformClick()
            Assert.Equal("1,2,3", SavedRGB("Default", 3))
            Assert.False(oMain.btnSave.Enabled)
            Assert.False(oMain.btnUndo.Enabled)

            EditSwatch(oMain, oMain.btnColor3, Color.FromArgb(4, 5, 6))
            oMain.tsmiFile_Save.PerformClick()
            Assert.Equal("4,5,6", SavedRGB("Default", 3))
            Assert.False(oMain.btnSave.Enabled)
            ' CloseMain pumps the messages from the close so that later dialogs still run.
            ' StartMain(False) then keeps the files, so the next form reads what was saved.
            CloseMain(oMain)
        End Using
        Using oNext As frmMain = StartMain(False)
            Assert.Equal(Color.FromArgb(4, 5, 6), oNext.btnColor3.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Reload_DiscardsEditsOnlyAfterYes()
        Using oMain As frmMain = StartMain()
            EditSwatch(oMain, oMain.btnColor3, Color.FromArgb(1, 2, 3))
            ' No keeps the unsaved edit.
            Answer("No")
            oMain.tsmiFile_Reload.PerformClick()
            Assert.Equal(Color.FromArgb(1, 2, 3), oMain.btnColor3.BackColor)

            Answer("Yes")
            oMain.tsmiFile_Reload.PerformClick()
            ' Yes reloads the palette from the data file, restoring the fresh color at position 3
            ' and clearing the unsaved state.
            Assert.Equal(Color.FromArgb(255, 224, 192), oMain.btnColor3.BackColor)
            Assert.False(oMain.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosePalette_LoadsItsColors()
        ' WriteDataFile sets only position 1 of each palette, with red one more than its index:
        ' Other is second, so its color is 2,2,3.
        WriteDataFile(DataFile, "Default", "Other")
        ' The settings are deleted so that no remembered palette is chosen at start.
        File.Delete(SettingsFile)
        Using oMain As frmMain = StartMain(False)
            oMain.cmbPalettes.SelectedItem = "Other"
            Assert.Equal(Color.FromArgb(2, 2, 3), oMain.btnColor1.BackColor)
            ' Positions that the palette does not list come out white.
            Assert.Equal(Color.FromArgb(255, 255, 255), oMain.btnColor2.BackColor)
            Assert.False(oMain.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PaletteMaint_AddRenameCopyDeleteReachTheCombo()
        Dim oNames As New List(Of String)
        Using oMain As frmMain = StartMain()
            ' The maintenance dialog is modal, so its whole session runs inside this answer. While
            ' the fill runs, the form is in cAnswering, so the watch leaves it open. The nested
            ' answers queue behind it, and Close is pressed once the fill returns.
            Answer("Close",
                Sub(f)
                    Dim oMaint As frmPaletteMaint = f
                    AnswerInput("Beta")
                    oMaint.btnAdd.PerformClick()
                    AnswerInput("Gamma")
                    ' The result shows that Add leaves Beta selected, so Rename turns Beta into
                    ' Gamma and Copy adds Delta.
                    oMaint.btnRename.PerformClick()
                    AnswerInput("Delta")
                    oMaint.btnCopy.PerformClick()
                    oMaint.lbPalettes.SelectedItem = "Default"
                    Answer("Yes")
                    ' Default is deleted after the Yes confirmation.
                    oMaint.btnDelete.PerformClick()
                    oNames.AddRange(oMaint.lbPalettes.Items.Cast(Of String))
                End Sub)
            oMain.btnPaletteMaint.PerformClick()

            Assert.Equal({"Delta", "Gamma"}, oNames)
            Assert.Equal({"Delta", "Gamma"}, oMain.cmbPalettes.Items.Cast(Of String))
            ' The main combo lists the same names, with Delta selected after the dialog closes.
            Assert.Equal("Delta", oMain.cmbPalettes.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PaletteMaint_ExistingNameGivesMessage()
        Dim oCaptions As New List(Of String)
        Using oMain As frmMain = StartMain()
            Answer("Close",
                Sub(f)
                    Dim oMaint As frmPaletteMaint = f
                    ' Add and Copy each get the same refused name; for each click the input answer
                    ' and the error answer are queued first, in that order.
                    For Each oButton As Button In {oMaint.btnAdd, oMaint.btnCopy}
                        AnswerInput(" DEFAULT ")
                        Answer("OK", Sub(m) oCaptions.Add(m.Text))
                        oButton.PerformClick()
                    Next
                    AnswerInput("Beta")
                    oMaint.btnAdd.PerformClick()
                    oMaint.lbPalettes.SelectedItem = "Beta"
                    ' Renaming Beta to an existing name in another case is also refused, so Beta
                    ' survives.
                    AnswerInput("default")
                    Answer("OK", Sub(m) oCaptions.Add(m.Text))
                    oMaint.btnRename.PerformClick()
                End Sub)
            oMain.tsmiFile_Palettes.PerformClick()

            Assert.Equal({"Add Palette Error", "Copy Palette Error", "Rename Palette Error"}, oCaptions)
            ' Only Beta was added, and the combo list comes out in alphabetical order.
            Assert.Equal({"Beta", "Default"}, oMain.cmbPalettes.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub Close_AsksWithEditsAndSettingsComeBackAtNextStart()
        ' There is no Using block because the test closes the form itself.
        Dim oMain As frmMain = StartMain()
        oMain.rbRGB.Checked = True
        oMain.Location = New Point(40, 30)
        EditSwatch(oMain, oMain.btnColor3, Color.FromArgb(1, 2, 3))

        ' Cancel on the unsaved-edits question keeps the form open and writes no settings.
        Answer("Cancel")
        oMain.tsmiFile_Exit.PerformClick()
        Assert.True(oMain.Visible)
        Assert.False(File.Exists(SettingsFile))

        ' Save As clears the unsaved state, so the close asks nothing.
        AnswerInput("Mine")
        oMain.tsmiFile_SaveAs.PerformClick()
        CloseMain(oMain)
        Dim oINI As New XMLINI(SettingsFile)
        Assert.Equal("RGB", oINI.GetValue("General", "LastOutputType"))
        ' The form position is stored as x,y text.
        Assert.Equal("40,30", oINI.GetValue("General", "LastFormPosition"))
        Assert.Equal("Mine", oINI.GetValue("General", "LastPalette"))

        ' The next start brings back the output type, position and palette, including the saved
        ' edit.
        Using oNext As frmMain = StartMain(False)
            Assert.True(oNext.rbRGB.Checked)
            Assert.Equal(New Point(40, 30), oNext.Location)
            Assert.Equal("Mine", oNext.cmbPalettes.Text)
            Assert.Equal(Color.FromArgb(1, 2, 3), oNext.btnColor3.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub UpDown_MovesFocusBetweenTheSwatchRows()
        Dim oFocused As New List(Of String)
        Using oMain As frmMain = StartMain()
            oMain.ActiveControl = oMain.btnColor5
            ' Down from swatch 5 goes to swatch 21, a second Down stays there, and Up returns to
            ' 5.
            For Each oKey In {Keys.Down, Keys.Down, Keys.Up}
                ' ProcessDialogKey is called directly, and DoEvents lets the focus change settle
                ' before ActiveControl is read.
                CallHidden(oMain, "ProcessDialogKey", oKey)
                Application.DoEvents()
                oFocused.Add(oMain.ActiveControl.Name)
            Next
            Assert.Equal({"btnColor21", "btnColor21", "btnColor5"}, oFocused)
        End Using
    End Sub

End Class
