Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: WatchDialogs>

''' <summary>
''' Starts frmMain as the program does, with its settings in a folder of the tests' own, and answers
''' the modal dialogs (MsgBox, InputBox, color dialog, palette maintenance) that its jobs open.
''' </summary>
Friend Module Helpers

    Friend ReadOnly WorkFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "work")
    Friend ReadOnly DataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "qualaTor.pad")
    Friend ReadOnly SettingsFile As String = Path.Combine(WorkFolder, "config", "SOLRENEX", "qualaTor_Settings.xml")

    Private cAnswered As New List(Of Form)
    ' The forms whose answers run now, such as frmPaletteMaint while it answers its own dialogs.
    Private cAnswering As New List(Of Form)
    ' The answers waiting for a modal form, in the order the test asked for them.
    Private cWaiting As New List(Of Timer)
    ' The modal forms left open with no answer running, with when each was first seen.
    Private cLeftOpen As New Dictionary(Of Form, Date)
    Private oWatch As Timer

    Sub New()
        ' frmMain keeps its settings under the application data folder, which Mono takes from here.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(WorkFolder, "config"))
        Directory.CreateDirectory(WorkFolder)
    End Sub

    ''' <summary>
    ''' Shows a new frmMain. Fresh, it starts without a data file or settings.
    ''' </summary>
    Friend Function StartMain(Optional bFresh As Boolean = True) As frmMain
        If bFresh Then
            File.Delete(DataFile)
            File.Delete(SettingsFile)
        End If
        Dim oMain As New frmMain
        oMain.Show()
        Application.DoEvents()
        Return oMain
    End Function

    ''' <summary>
    ''' Closes frmMain and clears the quit that its FormClosed posts, so later dialogs still run.
    ''' </summary>
    Friend Sub CloseMain(oMain As Form)
        oMain.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Waits, behind the answers asked for before it, for the next modal form to open, hands it to
    ''' oFill, then clicks its button sButton.
    ''' </summary>
    Friend Sub Answer(sButton As String, Optional oFill As Action(Of Form) = Nothing)
        Dim oTimer As New Timer With {.Interval = 50}
        ' A dialog answered before is passed over while it is still open, so a nested one gets the
        ' next answer; once closed, it may open again.
        cAnswered.RemoveAll(Function(f) Not f.Visible)
        cWaiting.Add(oTimer)
        AddHandler oTimer.Tick,
            Sub()
                ' Only the first answer waiting takes a form, so that answers go out in the order asked.
                If cWaiting.IndexOf(oTimer) <> 0 Then Exit Sub
                For Each oForm As Form In Application.OpenForms
                    If oForm.Modal AndAlso oForm.Visible AndAlso Not cAnswered.Contains(oForm) Then
                        oTimer.Stop()
                        cWaiting.Remove(oTimer)
                        cAnswered.Add(oForm)
                        cAnswering.Add(oForm)
                        Try
                            If oFill IsNot Nothing Then oFill(oForm)
                            For Each oControl As Control In oForm.Controls
                                If TypeOf oControl Is Button AndAlso oControl.Text = sButton Then DirectCast(oControl, Button).PerformClick()
                            Next
                        Finally
                            cAnswering.Remove(oForm)
                        End Try
                        Exit Sub
                    End If
                Next
            End Sub
        oTimer.Start()
    End Sub

    ''' <summary>
    ''' Watches a test's modal forms: one left open for 5 seconds with no answer running is closed, so
    ''' that its test fails instead of hanging the run.
    ''' </summary>
    Friend Sub WatchDialogs()
        cLeftOpen.Clear()
        oWatch = New Timer With {.Interval = 250}
        AddHandler oWatch.Tick,
            Sub()
                For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
                    If Not (oForm.Modal AndAlso oForm.Visible) OrElse cAnswering.Contains(oForm) Then
                        cLeftOpen.Remove(oForm)
                    ElseIf Not cLeftOpen.ContainsKey(oForm) Then
                        cLeftOpen(oForm) = Now
                    ElseIf Now > cLeftOpen(oForm).AddSeconds(5) Then
                        cLeftOpen.Remove(oForm)
                        oForm.Close()
                    End If
                Next
            End Sub
        oWatch.Start()
    End Sub

    ''' <summary>
    ''' After a test, ends its watch and drops the answers it left waiting.
    ''' </summary>
    Friend Sub DropAnswers()
        oWatch.Dispose()
        cWaiting.ForEach(Sub(t) t.Dispose())
        cWaiting.Clear()
    End Sub

    ''' <summary>
    ''' Answers the next InputBox with sText.
    ''' </summary>
    Friend Sub AnswerInput(sText As String)
        Answer("OK", Sub(f) f.Controls.OfType(Of TextBox).First.Text = sText)
    End Sub

    ''' <summary>
    ''' Calls a non-public method, such as a control's OnMouseUp, as the framework would.
    ''' </summary>
    Friend Function CallHidden(oTarget As Object, sMethod As String, ParamArray oArgs() As Object) As Object
        Return oTarget.GetType().GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oTarget, oArgs)
    End Function

    ''' <summary>
    ''' Right-clicks a swatch and answers the color dialog with oColor.
    ''' </summary>
    Friend Sub EditSwatch(oMain As frmMain, oSwatch As Button, oColor As Color)
        Answer("OK", Sub(f) oMain.ColorDialog.Color = oColor)
        CallHidden(oSwatch, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' Drops a right-drag from the control named sSource onto oTarget.
    ''' </summary>
    Friend Sub Drop(oMain As frmMain, sSource As String, oTarget As Button, Optional sData As String = Nothing)
        If sData Is Nothing Then sData = CallHidden(oMain, "BuildDragDropData", "COLORDRAG", sSource, "")
        CallHidden(oTarget, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, sData), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' The rgb text saved for one swatch position of a palette in a data file.
    ''' </summary>
    Friend Function SavedRGB(sPalette As String, iPosition As Integer, Optional sFile As String = Nothing) As String
        Dim oDoc As New Xml.XmlDocument
        oDoc.Load(If(sFile, DataFile))
        Dim oNode = oDoc.SelectSingleNode("//PALETTE[@name='" & sPalette & "']/COLOR[@position='" & iPosition & "']/@rgb")
        Return If(oNode Is Nothing, "", oNode.Value)
    End Function

    ''' <summary>
    ''' Writes a data file holding the named palettes, each with its own color at position 1.
    ''' </summary>
    Friend Sub WriteDataFile(sFile As String, ParamArray sPalettes() As String)
        Dim sXML As String = ""
        For i As Integer = 0 To sPalettes.Length - 1
            sXML &= "<PALETTE name='" & sPalettes(i) & "'><COLOR position='1' rgb='" & i + 1 & ",2,3'/></PALETTE>"
        Next
        File.WriteAllText(sFile, "<XML><PALETTES>" & sXML & "</PALETTES></XML>")
    End Sub

End Module

''' <summary>
''' Runs WatchDialogs before every test and DropAnswers after it.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
Public Class WatchDialogsAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub Before(oTest As MethodInfo)
        WatchDialogs()
    End Sub

    Public Overrides Sub After(oTest As MethodInfo)
        DropAnswers()
    End Sub

End Class
