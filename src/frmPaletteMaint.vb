''' <summary>
''' Modal dialog for adding, renaming, copying and deleting palettes held by AppData. Go fills the
''' list from AppData.PalettesList, shows the form, and reports through its ByRef argument whether
''' any edit succeeded. Each button changes AppData first and updates the list only if that call did
''' not throw, so the list and AppData stay in step; failures are shown in a message box.
''' </summary>
Public Class frmPaletteMaint

    Private cAppData As AppData
    Private cListChanged As Boolean = False

    Public Sub Go(ByRef oAppData As AppData, ByRef ListChanged As Boolean)
        Dim al As ArrayList
        Dim i As Integer

        ' Must be stored before the dialog is shown, since every button handler calls through
        ' cAppData.
        cAppData = oAppData

        al = cAppData.PalettesList()
        For i = 0 To al.Count - 1
            lbPalettes.Items.Add(al(i).ToString)
        Next

        If lbPalettes.Items.Count > 0 Then
            lbPalettes.SelectedIndex = 0
        End If

        ShowDialog()

        ListChanged = cListChanged

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Hiding the form ends ShowDialog, returning control to Go so it can pass back
        ' cListChanged.
        Me.Hide()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        Dim s As String = ""

        s = InputBox("Enter name for new palette:", "Add Palette").Trim

        If s.Length = 0 Then
            Exit Sub
        End If

        Try
            cAppData.AddPalette(s)
            lbPalettes.Items.Add(s)
            lbPalettes.SelectedItem = s
            cListChanged = True

        Catch ex As Exception
            MsgBox("Error adding palette (""" & s & """)" & vbCrLf &
                   ex.Message, , "Add Palette Error")
        End Try
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click

        Dim sNew As String = ""
        Dim sOld As String = ""

        If lbPalettes.SelectedItem Is Nothing Then
            Exit Sub
        End If

        sOld = lbPalettes.SelectedItem.ToString
        sNew = InputBox("Enter new name for palette """ & sOld & """:", "Rename Palette", sOld).Trim

        ' A blank entry or an unchanged name is treated as a cancel; the prompt is pre-filled with
        ' the old name.
        If sNew.Length = 0 Or sNew = sOld Then
            Exit Sub
        End If

        Try
            cAppData.RenamePalette(sOld, sNew)
            ' Replacing the item in place keeps its position in the list.
            lbPalettes.Items(lbPalettes.SelectedIndex) = sNew
            cListChanged = True

        Catch ex As Exception
            MsgBox("Error renaming palette (""" & sOld & """)" & vbCrLf &
                   "to """ & sNew & """" & vbCrLf &
                   ex.Message, , "Rename Palette Error")
        End Try

    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        Dim sNew As String = ""
        Dim sOld As String = ""

        If lbPalettes.SelectedItem Is Nothing Then
            Exit Sub
        End If

        sOld = lbPalettes.SelectedItem.ToString
        sNew = InputBox("Enter name for new palette:", "Copy Palette").Trim

        If sNew.Length = 0 Then
            Exit Sub
        End If

        Try
            cAppData.CopyPalette(sOld, sNew)
            ' The copy is added at the end of the list and selected.
            lbPalettes.Items.Add(sNew)
            lbPalettes.SelectedItem = sNew
            cListChanged = True

        Catch ex As Exception
            MsgBox("Error copying palette (""" & sOld & """)" & vbCrLf &
                   "to """ & sNew & """" & vbCrLf &
                   ex.Message, , "Copy Palette Error")
        End Try


    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Dim s As String = ""
        Dim i As Integer

        If lbPalettes.SelectedItem Is Nothing Then
            Exit Sub
        End If

        s = lbPalettes.SelectedItem.ToString

        ' No is the default button, so pressing Enter does not delete.
        If vbYes <> MsgBox("Delete palette """ & s & """?    ", vbYesNo + vbDefaultButton2, "Delete Palette") Then
            Exit Sub
        End If

        Try
            cAppData.DeletePalette(s)
            i = lbPalettes.SelectedIndex
            lbPalettes.Items.Remove(lbPalettes.SelectedItem)

            ' Selection moves to the item that took the deleted one's place, or to the new last
            ' item: deleting index 2 of three items selects index 1, and deleting the only item
            ' leaves nothing selected.
            If lbPalettes.Items.Count > i Then
                lbPalettes.SelectedIndex = i
            ElseIf lbPalettes.Items.Count > 0 Then
                lbPalettes.SelectedIndex = i - 1
            End If
            cListChanged = True

        Catch ex As Exception
            MsgBox("Error Deleting palette (""" & s & """)" & vbCrLf &
                   ex.Message, , "Delete Palette Error")
        End Try


    End Sub

End Class
