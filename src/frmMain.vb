''' <summary>
''' A Windows Forms main window that edits a 32-swatch color palette and shows one active color as a
''' panel plus an HTML or R,G,B text code. Palettes live in an AppData object: SetPalette has it
''' load a palette's colors, then records every swatch color as one string in cPaletteOrig. Each
''' edit (drag copy or swap, a drop from the active panel, or a right-click color dialog) first
''' pushes such a string onto cUndoArr. SetButtons then compares the current string with
''' cPaletteOrig to decide whether there are unsaved changes. Drags carry a small XML string from
''' BuildDragDropData that ParseDragDropData reads back, and output format, window position, data
''' file and last palette go through a per-user XML settings file on load and close.
''' </summary>
Public Class frmMain

	''' <summary>
	''' Holds the drag string of a swatch-to-swatch drop until the user picks Copy or Swap from the
	''' context menu. PaletteColorButton_DragDrop writes it, with the target name filled in, and the
	''' two menu handlers read it.
	''' </summary>
	Private cDragDropData As String = ""

	''' <summary>
	''' Built with this form and a default data file path (application folder, product name,
	''' ".pad"); OpenDataFile may later point DataFile at another file.
	''' </summary>
	Private cAppData As New AppData(Me, AppPath() & Application.ProductName & ".pad")

	''' <summary>
	''' Name of the palette that SavePalette writes to. It is set by SetPalette, by Save As before
	''' saving, and by OpenDataFile when it seeds "Default".
	''' </summary>
	Private cCurrPalette As String = ""

	''' <summary>
	''' Undo stack of swatch strings in GetCurrentPaletteSettings format, newest at the end, capped
	''' at 10 by UndoEntry_Add and cleared whenever a palette is loaded or saved.
	''' </summary>
	Private cUndoArr As New ArrayList

	''' <summary>
	''' Swatch string as of the last load or save; SetButtons treats any difference from it as
	''' unsaved changes.
	''' </summary>
	Private cPaletteOrig As String = ""

	''' <summary>
	''' When True, the combo's SelectedIndexChanged handler skips SetPalette, so SetPaletteCombo can
	''' change the selection without reloading colors.
	''' </summary>
	Private cIgnorePalettesComboChange As Boolean = False

	''' <summary>
	''' Lets Up and Down move focus between the two rows of swatch buttons instead of the default
	''' dialog-key handling. The override acts only for a focused Button whose name is longer than 8
	''' characters and starts with "btnColor" in any case, e.g. "btnColor1" (9 characters)
	''' qualifies.
	''' </summary>
	Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
		' The length test comes before Substring(0, 8), which would throw on a shorter name; a
		' control named exactly "btnColor" is also excluded.
		If ActiveControl.Name.Length > 8 Then
			If ActiveControl.Name.ToUpper.Substring(0, 8) = "BTNCOLOR" Then
				If ActiveControl.GetType().Name.ToUpper = "BUTTON" Then
					' keyData includes modifier bits, so Shift+Up or Ctrl+Down do not match and
					' fall through to the default handling.
					If keyData = Keys.Up Or keyData = Keys.Down Then
						ButtonKeyUpDown(ActiveControl, keyData)
						' The key is used up, so the default arrow handling does not move focus on again.
						Return True
					End If
				End If
			End If
		End If

		' Remember to call the base member function to ensure default handling
		Return MyBase.ProcessDialogKey(keyData)
	End Function

	Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
		Dim oInfoForm As New frmAppInfo
		oInfoForm.ShowDialog()
	End Sub

	Private Sub btnCopy2Clipboard_Click(sender As Object, e As EventArgs) Handles btnCopy2Clipboard.Click

		' Copies only text that parses in the currently selected format, so a half-typed code is
		' reported rather than copied; with neither option checked nothing happens.
		If rbRGB.Checked Then
			If Color_ValidRGBString(tbActiveColorCode.Text) Then
				Clipboard.SetText(tbActiveColorCode.Text)
			Else
				MsgBox("Unable to copy to clipboard: " & vbCrLf &
						"Invalid color data")
			End If
		ElseIf rbHTML.Checked Then
			If Color_ValidHexString(tbActiveColorCode.Text) Then
				Clipboard.SetText(tbActiveColorCode.Text)
			Else
				MsgBox("Unable to copy to clipboard: " & vbCrLf &
						"Invalid color data")
			End If
		End If

	End Sub

	Private Sub btnEyeDropper_Click(sender As Object, e As EventArgs) Handles btnEyeDropper.Click
		Dim oEyeDropper As New EyeDropper
		Dim oSelectedColor As Color

		' Go returns a Color; a result equal to the default Color value is taken as "nothing
		' picked" and leaves the active color as it was.
		oSelectedColor = oEyeDropper.Go
		If oSelectedColor <> Nothing Then
			SetActiveColor(oSelectedColor)
		End If


	End Sub

	Private Sub btnInfo_Click(sender As Object, e As EventArgs)
		Dim oInfoForm As New frmAppInfo
		oInfoForm.ShowDialog()
	End Sub

	Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
		MsgBox("TODO - XYZ - btnOpen_Click")
	End Sub

	Private Sub btnPaletteMaint_Click(sender As Object, e As EventArgs) Handles btnPaletteMaint.Click
		Dim oPaletteMaint As New frmPaletteMaint
		Dim bChanges As Boolean = False
		Dim sSelection As String = ""

		' When bChanges is True after Go returns, the palette list is rebuilt and the previous
		' selection is applied again.
		oPaletteMaint.Go(cAppData, bChanges)
		If bChanges Then
			' The selection is read before LoadPalettesList clears the combo. If that palette is
			' gone, SetPalette falls back to the first palette in the list.
			If cmbPalettes.SelectedItem IsNot Nothing Then sSelection = cmbPalettes.SelectedItem.ToString
			LoadPalettesList()
			SetPalette(sSelection)
		End If

	End Sub

	Private Sub btnPrintPalettes_Click(sender As Object, e As EventArgs) Handles btnPrintPalettes.Click
		MsgBox("Sorry!  Not yet available | btnPrintPalettes_Click")
	End Sub

	Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
		SavePalette()
	End Sub

	Private Sub btnUndo_Click(sender As Object, e As EventArgs) Handles btnUndo.Click
		UndoEntry_ReinstateLast()
	End Sub

	Private Sub cmbPalettes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPalettes.SelectedIndexChanged
		' This event also fires for selections made in code; the flag set by SetPaletteCombo keeps
		' those from reloading the palette a second time.
		If Not cIgnorePalettesComboChange Then SetPalette(cmbPalettes.SelectedItem.ToString)

	End Sub

	Private Sub cmsPaletteButtonDragMenu_Cancel_Click(sender As Object, e As EventArgs) Handles cmsPaletteButtonDragMenu_Cancel.Click
		' Nothing to do here.  Some other .click will take over for next action
	End Sub

	Private Sub cmsPaletteButtonDragMenu_Copy_Click(sender As Object, e As EventArgs) Handles cmsPaletteButtonDragMenu_Copy.Click
		Dim sAction As String = ""
		Dim sSourceControl As String = ""
		Dim sTargetControl As String = ""

		' The target name was filled in by the drop handler, so only the action and source need
		' checking here.
		ParseDragDropData(cDragDropData, sAction, sSourceControl, sTargetControl)

		If sAction.Trim.ToUpper = "COLORDRAG" And Not (sSourceControl.Trim.Length = 0) Then
			' The snapshot is taken before the color changes, so Undo brings back the pre-copy
			' colors.
			UndoEntry_Add()
			Me.Controls(sTargetControl).BackColor = Me.Controls(sSourceControl).BackColor
			SetButtons()
		End If

	End Sub

	Private Sub cmsPaletteButtonDragMenu_Swap_Click(sender As Object, e As EventArgs) Handles cmsPaletteButtonDragMenu_Swap.Click
		Dim sAction As String = ""
		Dim sSourceControl As String = ""
		Dim sTargetControl As String = ""
		Dim oSourceColor As Color
		Dim oTargetColor As Color

		ParseDragDropData(cDragDropData, sAction, sSourceControl, sTargetControl)
		If sAction.Trim.ToUpper = "COLORDRAG" And
				Not (sSourceControl.Trim.Length = 0 Or sTargetControl.Trim.Length = 0) Then
			' Both colors are read before either is written; assigning first would make the second
			' assignment copy the already-changed color.
			oSourceColor = Me.Controls(sSourceControl).BackColor
			oTargetColor = Me.Controls(sTargetControl).BackColor
			UndoEntry_Add()
			Me.Controls(sSourceControl).BackColor = oTargetColor
			Me.Controls(sTargetControl).BackColor = oSourceColor
			SetButtons()
		End If

	End Sub

	Private Sub cmsTrayMenu_Activate_Click(sender As Object, e As EventArgs) Handles cmsTrayMenu_Activate.Click
		ActivateApp()
	End Sub

	Private Sub cmsTrayMenu_Exit_Click(sender As Object, e As EventArgs) Handles cmsTrayMenu_Exit.Click
		Application.Exit()
	End Sub

	Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		Application.Exit()
	End Sub

	Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
		' GetUserSettingsFileName creates the settings folder if it is missing, so the writes
		' below have a place to go.
		Dim oINI As New XMLINI(GetUserSettingsFileName)
		Dim sValue As String = ""

		' btnSave.Enabled doubles as the unsaved-changes flag, because SetButtons enables it
		' exactly when the swatches differ from cPaletteOrig.
		If btnSave.Enabled Then
			Select Case MsgBox("Save updated data before closing qualaTor?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.Question, "Save Updates")
				Case MsgBoxResult.Cancel
					e.Cancel = True
				Case MsgBoxResult.Yes
					SavePalette()
				Case Else
					' Nothing to do on this one.  Just closing the form
			End Select
		End If

		' Settings are written whenever the close goes ahead, including after a No answer; a
		' Cancel answer skips them and keeps the form open.
		If Not (e.Cancel = True) Then
			If rbHTML.Checked Then
				sValue = "HTML"
			Else
				sValue = "RGB"
			End If
			oINI.SetValue("General", "LastOutputType", sValue)
			oINI.SetValue("General", "LastDataFile", cAppData.DataFile)
			' Stored as text by Point_ToString and read back on load with Point_FromString.
			oINI.SetValue("General", "LastFormPosition", Point_ToString(Me.Location))
			If cmbPalettes.SelectedItem IsNot Nothing Then oINI.SetValue("General", "LastPalette", cmbPalettes.SelectedItem.ToString.Trim)
			' Disposed here so the tray icon does not linger after the form closes.
			niTrayIcon.Dispose()

		End If


	End Sub

	Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		' e.Control is True for any key pressed while Ctrl is held; the second test skips the
		' KeyDown of the Ctrl key itself, whose KeyData is ControlKey combined with the Control
		' modifier.
		If e.Control And Not (e.KeyData = (Keys.ControlKey Or Keys.Control)) Then
			' Enable Ctrl+Z for Undo on palette maintenance
			If e.KeyCode = Keys.Z Then
				UndoEntry_ReinstateLast()
			End If
		End If
	End Sub


	''' <summary>
	''' Order matters here. The output format is set before any color is shown, so SetActiveColor
	''' writes the right text form. The data file is opened, which fills the palette combo, before
	''' SetPalette, because SetPalette's fallback picks the first combo entry.
	''' </summary>
	Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
		Dim sValue As String = ""
		Dim sDataFile As String = AppPath() & Application.ProductName & ".pad"
		Dim oINI As New XMLINI(GetUserSettingsFileName)

		sValue = oINI.GetValue("General", "LastOutputType")
		' A missing setting defaults to HTML; any stored value other than "HTML" selects R,G,B.
		If sValue.Length = 0 Then sValue = "HTML"

		If sValue.Trim.ToUpper = "HTML" Then
			rbHTML.Checked = True
		Else
			rbRGB.Checked = True
		End If

		sValue = oINI.GetValue("General", "LastFormPosition").Trim
		If sValue.Length > 0 Then
			Dim oPos As Point = Point_FromString(sValue)

			' Check that values are still applicable before just assigning them
			If oPos.X < 0 Then oPos.X = 0
			' The saved position is pulled inside the primary screen. For example, with a screen
			' 1920 wide, a form 400 wide and a saved X of 1800, 1800 + 400 > 1920 gives X = 1520.
			If oPos.X + Me.Size.Width > Screen.PrimaryScreen.Bounds.Width Then oPos.X = Screen.PrimaryScreen.Bounds.Width - Me.Size.Width
			If oPos.Y < 0 Then oPos.Y = 0
			If oPos.Y + Me.Size.Height > Screen.PrimaryScreen.Bounds.Height Then oPos.Y = Screen.PrimaryScreen.Bounds.Height - Me.Size.Height
			Me.Location = oPos
		Else
			Me.CenterToScreen()
		End If

		' The last data file is used only if it still exists; otherwise the default path from
		' sDataFile stays.
		sValue = oINI.GetValue("General", "LastDataFile")
		If sValue.Length > 0 Then
			If IO.File.Exists(sValue) Then sDataFile = sValue
		End If

		OpenDataFile(sDataFile)

		sValue = oINI.GetValue("General", "LastPalette")
		' With no stored palette "Default" is asked for, and SetPalette falls back to the first
		' listed palette if no palette by that name exists.
		If sValue.Length = 0 Then sValue = "Default"
		SetPalette(sValue)

	End Sub

	Private Sub pnlActiveColor_MouseClick(sender As Object, e As MouseEventArgs) Handles pnlActiveColor.MouseClick
		Dim oResult As DialogResult

		' The left button edits the active color. A right press instead starts a drag in
		' pnlActiveColor_MouseDown.
		If e.Button = MouseButtons.Left Then
			' Call color dialog to updated active color
			ColorDialog.Color = pnlActiveColor.BackColor
			oResult = ColorDialog.ShowDialog
			If oResult = Windows.Forms.DialogResult.OK Then
				SetActiveColor(ColorDialog.Color)
			End If

		Else
			' pnlActiveColor_MouseDown (or something else) will have handled reset options

		End If

	End Sub

	Private Sub pnlActiveColor_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlActiveColor.MouseDown
		If e.Button = MouseButtons.Right Then
			' The drag string names this panel as source with an empty target; a swatch's DragDrop
			' handler then offers to replace its color with this one.
			DirectCast(sender, Panel).DoDragDrop(BuildDragDropData("COLORDRAG", DirectCast(sender, Panel).Name.Trim, ""), DragDropEffects.Copy)
		End If

	End Sub

	Private Sub PaletteColorButton_Click(sender As Object, e As EventArgs) Handles btnColor32.Click, btnColor31.Click, btnColor30.Click, btnColor29.Click, btnColor28.Click, btnColor27.Click, btnColor26.Click, btnColor25.Click, btnColor24.Click, btnColor23.Click, btnColor22.Click, btnColor21.Click, btnColor20.Click, btnColor19.Click, btnColor18.Click, btnColor17.Click, btnColor16.Click, btnColor15.Click, btnColor14.Click, btnColor13.Click, btnColor12.Click, btnColor11.Click, btnColor10.Click, btnColor9.Click, btnColor8.Click, btnColor7.Click, btnColor6.Click, btnColor5.Click, btnColor4.Click, btnColor3.Click, btnColor2.Click, btnColor1.Click
		' Clicking a swatch only makes its color the active one; the palette is unchanged, so no
		' undo entry is added.
		SetActiveColor(DirectCast(sender, Button).BackColor)
	End Sub

	''' <summary>
	''' DragEnter only decides whether a drop is allowed: e.Effect stays at its default unless the
	''' data is a COLORDRAG string from the active panel or from a different swatch. For example,
	''' dragging btnColor3 back onto btnColor3 is refused.
	''' </summary>
	Private Sub PaletteColorButton_DragEnter(sender As Object, e As DragEventArgs) Handles btnColor32.DragEnter, btnColor31.DragEnter, btnColor30.DragEnter, btnColor29.DragEnter, btnColor28.DragEnter, btnColor27.DragEnter, btnColor26.DragEnter, btnColor25.DragEnter, btnColor24.DragEnter, btnColor23.DragEnter, btnColor22.DragEnter, btnColor21.DragEnter, btnColor20.DragEnter, btnColor19.DragEnter, btnColor18.DragEnter, btnColor17.DragEnter, btnColor16.DragEnter, btnColor15.DragEnter, btnColor14.DragEnter, btnColor13.DragEnter, btnColor12.DragEnter, btnColor11.DragEnter, btnColor10.DragEnter, btnColor9.DragEnter, btnColor8.DragEnter, btnColor7.DragEnter, btnColor6.DragEnter, btnColor5.DragEnter, btnColor4.DragEnter, btnColor3.DragEnter, btnColor2.DragEnter, btnColor1.DragEnter

		' Preview drag and drop response to get data
		If e.Data.GetDataPresent(DataFormats.Text) Then
			Dim sDragData As String = CType(e.Data.GetData(DataFormats.Text), String)
			Dim sTargetControlName As String = DirectCast(sender, Control).Name
			Dim sAction As String = ""
			Dim sSourceControl As String = ""
			Dim sTargetControl As String = ""

			' Now temporarily parse data to see if we can accept drag and drop in this form/control context
			ParseDragDropData(sDragData, sAction, sSourceControl, sTargetControl)

			' Check context of this drag and drop action to see if we can support it
			If Not (sAction.Trim.ToUpper <> "COLORDRAG" Or sSourceControl.Trim.Length = 0 Or sSourceControl.Trim.ToUpper = sTargetControlName.Trim.ToUpper) Then
				' Source control must be the active color panel or a palette button
				Select Case True
					Case sSourceControl.Trim.ToUpper = "PNLACTIVECOLOR", sSourceControl.Trim.ToUpper.Substring(0, 8) = "BTNCOLOR"
						e.Effect = DragDropEffects.Copy
				End Select
			End If
		End If

	End Sub

	Private Sub PaletteColorButton_DragDrop(sender As Object, e As DragEventArgs) Handles btnColor32.DragDrop, btnColor31.DragDrop, btnColor30.DragDrop, btnColor29.DragDrop, btnColor28.DragDrop, btnColor27.DragDrop, btnColor26.DragDrop, btnColor25.DragDrop, btnColor24.DragDrop, btnColor23.DragDrop, btnColor22.DragDrop, btnColor21.DragDrop, btnColor20.DragDrop, btnColor19.DragDrop, btnColor18.DragDrop, btnColor17.DragDrop, btnColor16.DragDrop, btnColor15.DragDrop, btnColor14.DragDrop, btnColor13.DragDrop, btnColor12.DragDrop, btnColor11.DragDrop, btnColor10.DragDrop, btnColor9.DragDrop, btnColor8.DragDrop, btnColor7.DragDrop, btnColor6.DragDrop, btnColor5.DragDrop, btnColor4.DragDrop, btnColor3.DragDrop, btnColor2.DragDrop, btnColor1.DragDrop
		' DragEnter has already vetted the data, but every check is repeated here because the
		' action depends on which kind of source it is.
		Dim sDragData As String = CType(e.Data.GetData(DataFormats.Text), String)
		Dim sTargetControlName As String = DirectCast(sender, Control).Name
		Dim sAction As String = ""
		Dim sSourceControl As String = ""
		Dim sTargetControl As String = ""

		' Now temporarily parse data to see if we can accept drag and drop in this form/control context
		ParseDragDropData(sDragData, sAction, sSourceControl, sTargetControl)

		' The first three cases have empty bodies, so drops with a foreign action, no source, or
		' the same source and target do nothing.
		Select Case True
			Case Not (sAction.Trim.ToUpper = "COLORDRAG")   ' Can't hand that action

			Case sSourceControl.Trim.Length = 0       'No control info ?

			Case sSourceControl.Trim.ToUpper = sTargetControlName.Trim.ToUpper  ' Same control

			Case Else
				' Have to validate source control before losing orig info at destination
				Select Case True
					Case sSourceControl.Trim.ToUpper = "PNLACTIVECOLOR"
						' Warn and offer way out
						If DirectCast(sender, Button).BackColor <> pnlActiveColor.BackColor Then
							If MsgBoxResult.Yes = MsgBox("Replace palette color?    ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Update Color") Then
								UndoEntry_Add()
								DirectCast(sender, Button).BackColor = pnlActiveColor.BackColor
								SetButtons()
							End If
						End If

					Case sSourceControl.Trim.ToUpper.Substring(0, 8) = "BTNCOLOR"
						' The menu click happens after this handler returns, so the drag string,
						' now with this button as target, is kept in cDragDropData for the Copy
						' and Swap handlers.
						cDragDropData = BuildDragDropData(sAction, sSourceControl, sTargetControlName)
						' DragEventArgs X and Y are screen coordinates, which is what
						' ContextMenuStrip.Show(Point) expects, so the menu opens at the drop
						' point.
						cmsPaletteButtonDragMenu.Show(New Point(e.X, e.Y))

					Case Else
						' Don't change the current color

				End Select
		End Select


	End Sub

	Private Sub PaletteColorButton_MouseMove(sender As Object, e As MouseEventArgs) Handles btnColor32.MouseMove, btnColor31.MouseMove, btnColor30.MouseMove, btnColor29.MouseMove, btnColor28.MouseMove, btnColor27.MouseMove, btnColor26.MouseMove, btnColor25.MouseMove, btnColor24.MouseMove, btnColor23.MouseMove, btnColor22.MouseMove, btnColor21.MouseMove, btnColor20.MouseMove, btnColor19.MouseMove, btnColor18.MouseMove, btnColor17.MouseMove, btnColor16.MouseMove, btnColor15.MouseMove, btnColor14.MouseMove, btnColor13.MouseMove, btnColor12.MouseMove, btnColor11.MouseMove, btnColor10.MouseMove, btnColor9.MouseMove, btnColor8.MouseMove, btnColor7.MouseMove, btnColor6.MouseMove, btnColor5.MouseMove, btnColor4.MouseMove, btnColor3.MouseMove, btnColor2.MouseMove, btnColor1.MouseMove
		If e.Button = MouseButtons.Right Then
			' Moving with the right button held starts a drag that names this button as source;
			' the target is left empty for the drop handler to fill.
			DirectCast(sender, Button).DoDragDrop(BuildDragDropData("COLORDRAG", DirectCast(sender, Control).Name.Trim, ""), DragDropEffects.Copy)
		End If

	End Sub

	Private Sub PaletteColorButton_MouseUp(sender As Object, e As MouseEventArgs) Handles btnColor32.MouseUp, btnColor31.MouseUp, btnColor30.MouseUp, btnColor29.MouseUp, btnColor28.MouseUp, btnColor27.MouseUp, btnColor26.MouseUp, btnColor25.MouseUp, btnColor24.MouseUp, btnColor23.MouseUp, btnColor22.MouseUp, btnColor21.MouseUp, btnColor20.MouseUp, btnColor19.MouseUp, btnColor18.MouseUp, btnColor17.MouseUp, btnColor16.MouseUp, btnColor15.MouseUp, btnColor14.MouseUp, btnColor13.MouseUp, btnColor12.MouseUp, btnColor11.MouseUp, btnColor10.MouseUp, btnColor9.MouseUp, btnColor8.MouseUp, btnColor7.MouseUp, btnColor6.MouseUp, btnColor5.MouseUp, btnColor4.MouseUp, btnColor3.MouseUp, btnColor2.MouseUp, btnColor1.MouseUp
		Dim oButton As Control
		Dim oResult As DialogResult

		' Releasing the right button opens the color dialog for this swatch.
		If e.Button = MouseButtons.Right Then
			' Call color dialog to update this swatch
			oButton = DirectCast(sender, Button)
			ColorDialog.Color = oButton.BackColor
			oResult = ColorDialog.ShowDialog
			If oResult = Windows.Forms.DialogResult.OK Then
				' The undo entry is added only after OK, so cancelling the dialog leaves both the
				' swatch and the undo stack unchanged.
				UndoEntry_Add()
				oButton.BackColor = ColorDialog.Color
				SetButtons()
			End If

		End If

	End Sub

	Private Sub rbHTML_CheckedChanged(sender As Object, e As EventArgs) Handles rbHTML.CheckedChanged
		' Re-showing the same color rewrites the code text in the newly chosen format. Switching
		' options raises CheckedChanged on both buttons, so this runs twice.
		SetActiveColor(pnlActiveColor.BackColor)
	End Sub

	Private Sub rbRGB_CheckedChanged(sender As Object, e As EventArgs) Handles rbRGB.CheckedChanged
		SetActiveColor(pnlActiveColor.BackColor)
	End Sub

	''' <summary>
	''' Text that does not yet parse in the current format is ignored, so while typing the panel
	''' keeps its last valid color.
	''' </summary>
	Private Sub tbActiveColorCode_TextChanged(sender As Object, e As EventArgs) Handles tbActiveColorCode.TextChanged
		If rbRGB.Checked Then
			If Color_ValidRGBString(tbActiveColorCode.Text) Then
				Dim oColor As Color = Color_FromRGBString(tbActiveColorCode.Text)
				SetActiveColor(oColor)
			End If
		ElseIf rbHTML.Checked Then
			If Color_ValidHexString(tbActiveColorCode.Text) Then
				Dim oColor As Color = Color_FromHexString(tbActiveColorCode.Text)
				SetActiveColor(oColor)
			End If
		End If
	End Sub


	Private Sub tsmiAbout_Click(sender As Object, e As EventArgs) Handles tsmiAbout.Click
		btnAbout_Click(Nothing, Nothing)
	End Sub

	Private Sub tsmiEdit_DropDownOpening(sender As Object, e As EventArgs) Handles tsmiEdit.DropDownOpening
		' The menu item mirrors the Undo button, which SetButtons enables only while the undo
		' stack is not empty.
		tsmiEdit_UndoPaletteUpdate.Enabled = btnUndo.Enabled
	End Sub

	Private Sub tsmiEdit_UndoPaletteUpdate_Click(sender As Object, e As EventArgs) Handles tsmiEdit_UndoPaletteUpdate.Click
		UndoEntry_ReinstateLast()
	End Sub

	Private Sub tsmiFile_DropDownOpening(sender As Object, e As EventArgs) Handles tsmiFile.DropDownOpening
		' Each File menu item copies the visibility and enabled state of its matching button, so
		' the menu offers only what the buttons allow at that moment.
		tsmiFile_Open.Visible = btnOpen.Visible
		tsmiFile_Open.Enabled = btnOpen.Enabled
		tsmiFile_Palettes.Enabled = btnPaletteMaint.Enabled
		tsmiFile_Print.Visible = btnPrintPalettes.Visible
		tsmiFile_Print.Enabled = btnPrintPalettes.Enabled
		tsmiFile_Save.Enabled = btnSave.Enabled
		tsmiFile_SaveAs.Enabled = btnSave.Enabled
	End Sub

	Private Sub tsmiFile_Exit_Click(sender As Object, e As EventArgs) Handles tsmiFile_Exit.Click
		Me.Close()
	End Sub

	Private Sub tsmiFile_Open_Click(sender As Object, e As EventArgs) Handles tsmiFile_Open.Click
		btnOpen_Click(Nothing, Nothing)
	End Sub

	Private Sub tsmiFile_Palettes_Click(sender As Object, e As EventArgs) Handles tsmiFile_Palettes.Click
		btnPaletteMaint_Click(Nothing, Nothing)
	End Sub

	Private Sub tsmiFile_Print_Click(sender As Object, e As EventArgs) Handles tsmiFile_Print.Click
		btnPrintPalettes_Click(Nothing, Nothing)
	End Sub

	Private Sub tsmiFile_Reload_Click(sender As Object, e As EventArgs) Handles tsmiFile_Reload.Click
		Dim bDoUpdate As Boolean = False

		' Asks only when there are unsaved changes; the question defaults to No.
		If Not btnSave.Enabled Then
			bDoUpdate = True
		Else
			If MsgBoxResult.Yes = MsgBox("Reload data file, losing palette updates?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reload File") Then
				bDoUpdate = True
			End If
		End If
		' Reload runs SetPalette again for the current palette, which reloads its colors through
		' cAppData and clears the undo stack.
		If bDoUpdate Then SetPalette(cCurrPalette)
	End Sub

	Private Sub tsmiFile_Save_Click(sender As Object, e As EventArgs) Handles tsmiFile_Save.Click
		btnSave_Click(Nothing, Nothing)
	End Sub

	''' <summary>
	''' Saves the edited swatches as a new palette, which becomes the current one. The palette the
	''' edits started from keeps its colors as last saved.
	''' </summary>
	Private Sub tsmiFile_SaveAs_Click(sender As Object, e As EventArgs) Handles tsmiFile_SaveAs.Click
		Dim sName As String = InputBox("Enter name for new palette:", "Save Palette As").Trim

		' A blank name, or Cancel (which gives an empty string), ends here without changes.
		If sName.Length = 0 Then Exit Sub

		Try
			' If AddPalette throws, the user is told and cCurrPalette is left alone, so no palette
			' is written.
			cAppData.AddPalette(sName)
		Catch ex As Exception
			MsgBox("Error adding palette (""" & sName & """)" & vbCrLf &
					ex.Message, , "Save Palette As Error")
			Exit Sub
		End Try

		' cCurrPalette is switched before SavePalette, because SavePalette writes to whatever
		' palette that field names.
		cCurrPalette = sName
		SavePalette()
		LoadPalettesList()
		' The new name is selected without firing the combo event, so the swatches just saved are
		' not reloaded.
		SetPaletteCombo(sName, False)
	End Sub

	Private Sub ActivateApp()
		' Restores a minimized or hidden window and brings it to the front, e.g. from the tray
		' menu.
		Me.WindowState = FormWindowState.Normal
		Me.Show()
		Me.BringToFront()
		Me.Focus()
	End Sub

	''' <summary>
	''' Packs a drag into an XML string. With plain names, ("COLORDRAG", "btnColor3", "") gives
	''' "&lt;XML&gt;&lt;ACTION&gt;COLORDRAG&lt;/ACTION&gt;&lt;SOURCECONTROL&gt;btnColor3&lt;/SOURCECONTROL&gt;&lt;TARGETCONTROL&gt;&lt;/TARGETCONTROL&gt;&lt;/XML&gt;".
	''' ParseDragDropData reads it back.
	''' </summary>
	Private Function BuildDragDropData(ByVal sAction As String, ByVal sSourceControl As String, ByVal sTargetControl As String) As String

		Return "<XML>" &
				"<ACTION>" & XMLEncode(sAction) & "</ACTION>" &
				"<SOURCECONTROL>" & XMLEncode(sSourceControl.Trim) & "</SOURCECONTROL>" &
				"<TARGETCONTROL>" & XMLEncode(sTargetControl.Trim) & "</TARGETCONTROL>" &
				"</XML>"

	End Function

	''' <summary>
	''' Builds the swatch string as
	''' "btnColor1:&lt;rgb&gt;;btnColor2:&lt;rgb&gt;;...;btnColor32:&lt;rgb&gt;" in fixed order.
	''' Equal colors give equal strings, which is why change detection can use a plain string
	''' comparison.
	''' </summary>
	Private Function GetCurrentPaletteSettings() As String
		Dim oSB As New Text.StringBuilder

		oSB.Append("btnColor1:" & Color_ToRGBString(Me.btnColor1.BackColor) & ";")
		oSB.Append("btnColor2:" & Color_ToRGBString(Me.btnColor2.BackColor) & ";")
		oSB.Append("btnColor3:" & Color_ToRGBString(Me.btnColor3.BackColor) & ";")
		oSB.Append("btnColor4:" & Color_ToRGBString(Me.btnColor4.BackColor) & ";")
		oSB.Append("btnColor5:" & Color_ToRGBString(Me.btnColor5.BackColor) & ";")
		oSB.Append("btnColor6:" & Color_ToRGBString(Me.btnColor6.BackColor) & ";")
		oSB.Append("btnColor7:" & Color_ToRGBString(Me.btnColor7.BackColor) & ";")
		oSB.Append("btnColor8:" & Color_ToRGBString(Me.btnColor8.BackColor) & ";")
		oSB.Append("btnColor9:" & Color_ToRGBString(Me.btnColor9.BackColor) & ";")
		oSB.Append("btnColor10:" & Color_ToRGBString(Me.btnColor10.BackColor) & ";")
		oSB.Append("btnColor11:" & Color_ToRGBString(Me.btnColor11.BackColor) & ";")
		oSB.Append("btnColor12:" & Color_ToRGBString(Me.btnColor12.BackColor) & ";")
		oSB.Append("btnColor13:" & Color_ToRGBString(Me.btnColor13.BackColor) & ";")
		oSB.Append("btnColor14:" & Color_ToRGBString(Me.btnColor14.BackColor) & ";")
		oSB.Append("btnColor15:" & Color_ToRGBString(Me.btnColor15.BackColor) & ";")
		oSB.Append("btnColor16:" & Color_ToRGBString(Me.btnColor16.BackColor) & ";")
		oSB.Append("btnColor17:" & Color_ToRGBString(Me.btnColor17.BackColor) & ";")
		oSB.Append("btnColor18:" & Color_ToRGBString(Me.btnColor18.BackColor) & ";")
		oSB.Append("btnColor19:" & Color_ToRGBString(Me.btnColor19.BackColor) & ";")
		oSB.Append("btnColor20:" & Color_ToRGBString(Me.btnColor20.BackColor) & ";")
		oSB.Append("btnColor21:" & Color_ToRGBString(Me.btnColor21.BackColor) & ";")
		oSB.Append("btnColor22:" & Color_ToRGBString(Me.btnColor22.BackColor) & ";")
		oSB.Append("btnColor23:" & Color_ToRGBString(Me.btnColor23.BackColor) & ";")
		oSB.Append("btnColor24:" & Color_ToRGBString(Me.btnColor24.BackColor) & ";")
		oSB.Append("btnColor25:" & Color_ToRGBString(Me.btnColor25.BackColor) & ";")
		oSB.Append("btnColor26:" & Color_ToRGBString(Me.btnColor26.BackColor) & ";")
		oSB.Append("btnColor27:" & Color_ToRGBString(Me.btnColor27.BackColor) & ";")
		oSB.Append("btnColor28:" & Color_ToRGBString(Me.btnColor28.BackColor) & ";")
		oSB.Append("btnColor29:" & Color_ToRGBString(Me.btnColor29.BackColor) & ";")
		oSB.Append("btnColor30:" & Color_ToRGBString(Me.btnColor30.BackColor) & ";")
		oSB.Append("btnColor31:" & Color_ToRGBString(Me.btnColor31.BackColor) & ";")
		' No trailing semicolon on the last entry, so Split on ";" in UndoEntry_ReinstateLast
		' gives exactly 32 pieces and no empty piece that would fail its two-part check.
		oSB.Append("btnColor32:" & Color_ToRGBString(Me.btnColor32.BackColor))

		Return oSB.ToString

	End Function

	''' <summary>
	''' Switches to another data file only after it exists and passes AppData.ValidDataFile; on
	''' either failure a message is shown and the previous data file stays in use.
	''' </summary>
	Private Sub OpenDataFile(ByVal sFileName As String)

		If Not IO.File.Exists(sFileName) Then
			MsgBox("Data file not found (""" & sFileName & """)" & vbCrLf &
					"Unable to open.")
			Exit Sub
		End If

		If Not AppData.ValidDataFile(sFileName) Then
			MsgBox("Data file does not appear to be valid for use by qualaTor" & vbCrLf &
					sFileName)
			Exit Sub
		End If

		cAppData.DataFile = sFileName

		' A data file whose only palette is an empty Default gets the current swatch colors saved
		' under that name. cCurrPalette is set first because SavePalette writes to the palette it
		' names.
		If cAppData.PalettesList.Count = 1 And cAppData.PalettesList()(0).ToString.Trim.ToUpper = "DEFAULT" AndAlso cAppData.PaletteIsEmpty("Default") Then
			' No palettes, create "Default" palette as default
			cCurrPalette = "Default"
			SavePalette()
		End If

		' Only the combo list is rebuilt here; choosing which palette to show is left to the
		' caller.
		LoadPalettesList()

		tslStatusText.Text = "Data File: " & FileNameOnly(sFileName, True)

	End Sub

	''' <summary>
	''' Clears the combo and adds each palette name from cAppData in list order, so any previous
	''' selection is lost.
	''' </summary>
	Private Sub LoadPalettesList()
		Dim oList As ArrayList = cAppData.PalettesList
		Dim lCount As Long = 0
		Dim sPaletteName As String = ""

		cmbPalettes.Items.Clear()
		For lCount = 0 To (oList.Count - 1)
			sPaletteName = oList(lCount).ToString
			cmbPalettes.Items.Add(sPaletteName)
		Next

	End Sub

	''' <summary>
	''' Reads the ACTION, SOURCECONTROL and TARGETCONTROL children of the first top-level node,
	''' matching names case-insensitively and trimming values. The outputs are reset first, so text
	''' that is not XML (such as plain text dragged in from elsewhere) leaves all three empty, and
	''' callers then reject the drop because the action is not COLORDRAG.
	''' </summary>
	Private Sub ParseDragDropData(ByVal sDragInfo As String, ByRef sAction As String, ByRef sSourceControl As String, ByRef sTargetControl As String)
		Dim oDoc As New Xml.XmlDocument
		Dim oNode As Xml.XmlNode

		sAction = ""
		sSourceControl = ""
		sTargetControl = ""

		Try
			oDoc.LoadXml(sDragInfo)
			For Each oNode In oDoc.ChildNodes(0).ChildNodes
				Select Case oNode.Name.Trim.ToUpper
					Case "ACTION"
						sAction = oNode.InnerText.Trim
					Case "SOURCECONTROL"
						sSourceControl = oNode.InnerText.Trim
					Case "TARGETCONTROL"
						sTargetControl = oNode.InnerText.Trim
					Case Else
						' Extra xml nodes not handled here, but maybe in other parse routine

				End Select
			Next
		Catch ex As Exception


		End Try

	End Sub

	''' <summary>
	''' Writes the swatches to cCurrPalette and makes them the new baseline. The undo history is
	''' dropped, and cPaletteOrig is re-taken so SetButtons turns Save off.
	''' </summary>
	Private Sub SavePalette()

		cAppData.SavePalette(cCurrPalette)
		cUndoArr.Clear()
		cPaletteOrig = GetCurrentPaletteSettings()
		SetButtons()

	End Sub

	''' <summary>
	''' Sets the code text first and the panel color last. The R,G,B form is the three decimal
	''' components joined by commas, e.g. orange gives "255,128,0".
	''' </summary>
	Protected Sub SetActiveColor(ByVal c As Color)

		If rbHTML.Checked Then
			tbActiveColorCode.Text = Color_ToHexString(c)
		Else
			tbActiveColorCode.Text = c.R.ToString & "," & c.G.ToString & "," & c.B.ToString
		End If

		pnlActiveColor.BackColor = c

	End Sub

	''' <summary>
	''' A string that is not a valid hex code is ignored and the active color stays as it was.
	''' </summary>
	Protected Sub SetActiveColor(ByVal HexCode As String)

		If Color_ValidHexString(HexCode) Then
			SetActiveColor(Color_FromHexString(HexCode))
		End If

	End Sub

	''' <summary>
	''' Loads a palette by name; an unknown name falls back to the first combo entry. For example,
	''' with the list "Default","Web" and a request for "Old", "Default" is loaded. The recursion
	''' goes at most one level, since the fallback call stops when the first entry is itself
	''' unknown, and with an empty combo nothing happens.
	''' </summary>
	Private Sub SetPalette(ByVal sPaletteName As String)
		Dim sDefaultName As String = ""

		If cAppData.PaletteExists(sPaletteName) Then
			cAppData.LoadPaletteColors(sPaletteName)
			' The baseline is taken right after the colors load, so SetButtons sees no changes and
			' disables Save.
			cPaletteOrig = GetCurrentPaletteSettings()

			cCurrPalette = sPaletteName
			cUndoArr.Clear()
			SetButtons()

			SetPaletteCombo(sPaletteName, False)
			' Makes the first swatch's color the active color after every palette load.
			PaletteColorButton_Click(btnColor1, Nothing)
			tbActiveColorCode.Focus()
		Else
			If cmbPalettes.Items.Count > 0 Then
				sDefaultName = cmbPalettes.Items(0)
				If sDefaultName <> sPaletteName Then SetPalette(sDefaultName)
			End If
			' else ignore
		End If

	End Sub

	''' <summary>
	''' While the swatches differ from the baseline, Open, palette maintenance and the palette combo
	''' are all disabled, so unsaved edits cannot be dropped by switching palettes or files.
	''' </summary>
	Private Sub SetButtons()
		Dim sCurrent As String = GetCurrentPaletteSettings()

		btnSave.Enabled = (sCurrent <> cPaletteOrig)
		btnOpen.Enabled = Not btnSave.Enabled
		btnPaletteMaint.Enabled = Not btnSave.Enabled
		cmbPalettes.Enabled = Not btnSave.Enabled
		btnUndo.Enabled = cUndoArr.Count > 0

	End Sub

	''' <summary>
	''' Selects the entry whose trimmed text matches sEntry ignoring case; with no match the
	''' selection is left as it is. It acts only when the current selection differs from
	''' cCurrPalette, not from sEntry. The ignore flag is restored to its earlier value, not to
	''' False, so a nested call keeps the outer caller's setting.
	''' </summary>
	Private Sub SetPaletteCombo(ByVal sEntry As String, ByVal FireEvents As Boolean)
		Dim lCnt As Long = 0
		Dim sTargetText As String = sEntry.Trim.ToUpper
		Dim bOrigIgnoreFlag As Boolean = cIgnorePalettesComboChange

		If cmbPalettes.SelectedItem Is Nothing OrElse cmbPalettes.SelectedItem.ToString.Trim.ToUpper <> cCurrPalette.Trim.ToUpper Then
			cIgnorePalettesComboChange = Not FireEvents
			For lCnt = 0 To cmbPalettes.Items.Count - 1
				If cmbPalettes.Items(lCnt).ToString.Trim.ToUpper = sTargetText Then
					cmbPalettes.SelectedIndex = lCnt
					Exit For
				End If
			Next
			cIgnorePalettesComboChange = bOrigIgnoreFlag
		End If

	End Sub

	Private Sub UndoEntry_Add()
		' Remove first undo entry if too many exist
		While cUndoArr.Count > 9
			UndoEntry_RemoveFirst()
		End While

		' Save current palette attributes to undo array
		cUndoArr.Add(GetCurrentPaletteSettings)

		' This runs before the caller changes any color, so it mainly enables Undo; callers call
		' SetButtons again after the change to update Save.
		SetButtons()

	End Sub

	''' <summary>
	''' Restores the newest snapshot by setting each named control's BackColor, then pops it. Each
	''' entry must split into exactly two parts, name an existing control, and hold a valid R,G,B
	''' code, otherwise an exception is raised before the entry is removed.
	''' </summary>
	Private Sub UndoEntry_ReinstateLast()
		Dim sLastSettings As String
		Dim lCount As Long = 0
		Dim sSettings() As String			' Keep this dim call simple for VS2005
		Dim sSettingEntry() As String
		Dim sControlName As String = ""
		Dim sColorCode As String = ""
		Dim oColor As Color

		If cUndoArr.Count = 0 Then Exit Sub
		sLastSettings = cUndoArr(cUndoArr.Count - 1).ToString
		sSettings = sLastSettings.Split(";"c)
		For lCount = 0 To (sSettings.Length - 1)
			sSettingEntry = sSettings(lCount).Split(":"c)
			If sSettingEntry.Length <> 2 Then Throw New Exception("Invalid undo data encountered (xx3)")
			sControlName = sSettingEntry(0)
			sColorCode = sSettingEntry(1)
			' Controls are looked up in the form's own Controls collection, so the swatch buttons
			' must be direct children of the form for undo and the drag menu handlers to find
			' them.
			If Not Me.Controls.IndexOfKey(sControlName) > -1 Then Throw New Exception("Invalid undo data encountered (xx6)")
			If Not Color_ValidRGBString(sColorCode) Then Throw New Exception("Invalid undo data encountered (xx9)")

			oColor = Color_FromRGBString(sColorCode)
			Me.Controls(sControlName).BackColor = oColor

		Next

		cUndoArr.RemoveAt(cUndoArr.Count - 1)
		SetButtons()

	End Sub

	Private Sub UndoEntry_RemoveFirst()

		' Drops the oldest snapshot, which sits at index 0.
		cUndoArr.RemoveAt(0)

	End Sub

	''' <summary>
	''' Per-user settings file under the roaming application data folder, in a SOLRENEX subfolder
	''' that is created if missing.
	''' </summary>
	Private Function GetUserSettingsFileName() As String
		Dim sTargetPath As String = ""

		'Determine path on a user-by-user basis
		sTargetPath = sTargetPath & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Trim
		' Makes sure the path ends in a backslash before the subfolder name is appended.
		If Not sTargetPath.EndsWith("\") Then sTargetPath = sTargetPath & "\"

		sTargetPath = sTargetPath & "SOLRENEX\"
		If Not IO.Directory.Exists(sTargetPath) Then IO.Directory.CreateDirectory(sTargetPath)
		sTargetPath = sTargetPath & Application.ProductName & "_Settings.xml"

		Return sTargetPath
	End Function


	''' <summary>
	''' Collects the trailing digits of the name from the end backwards, e.g. "btnColor23" gives
	''' "23" and so 23. A name with no trailing digit throws.
	''' </summary>
	Private Function ButtonID(ByVal ButtonName As String) As Integer		' IntID of a button (assumes pattern of btnName[ID]
		Dim sID As String = ""

		For lCnt As Integer = ButtonName.Length - 1 To 0 Step -1
			If "0123456789".IndexOf(ButtonName.Substring(lCnt, 1)) <= -1 Then Exit For
			sID = ButtonName.Substring(lCnt, 1) & sID
		Next
		If sID.Length = 0 Then
			Throw New Exception("Invalid butoon id encontered")
		End If
		Return Convert.ToInt32(sID)

	End Function

	''' <summary>
	''' Swatches are numbered as two rows of 16. Down from 1–16 adds 16 (5 → 21) and Up from 17–32
	''' subtracts 16 (21 → 5). Down on the bottom row or Up on the top row leaves the number
	''' unchanged, so focus stays put.
	''' </summary>
	Private Sub ButtonKeyUpDown(ByVal Btn As Button, ByVal Key As Keys)
		Dim nWidth As Integer = 16			' Palette Width
		Dim lBtnID As Integer

		If Key = Keys.Down Or Key = Keys.Up Then
			lBtnID = ButtonID(Btn.Name)
			If Key = Keys.Down Then
				If lBtnID <= nWidth Then
					lBtnID = lBtnID + nWidth
				End If
			Else ' Left open for an ElseIf if ever needed
				If lBtnID > nWidth Then
					lBtnID = lBtnID - nWidth
				End If
			End If
			' Focus moves only if a control with the computed name exists on the form.
			If Me.Controls.ContainsKey("btnColor" & lBtnID.ToString.Trim) Then
				Me.Controls("btnColor" & lBtnID.ToString.Trim).Focus()
			End If
		End If

	End Sub

End Class
