Imports System.IO

''' <summary>
''' The color conversions and checks, the settings file and the data file that the jobs rest on.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub HexCodes_ConvertAndCheck()
        ' Hex parsing trims spaces, treats the # as optional and takes either case: 1E,90,FF are
        ' 30,144,255.
        Assert.Equal(Color.FromArgb(30, 144, 255), Color_FromHexString(" #1e90ff "))
        Assert.Equal(Color.FromArgb(30, 144, 255), Color_FromHexString("1E90FF"))
        ' The output is in upper case with two digits a part, so 10 becomes 0A.
        Assert.Equal("#0A00FF", Color_ToHexString(Color.FromArgb(10, 0, 255)))
        ' Five digits make the conversion throw; the Valid function answers the same question
        ' without throwing.
        Assert.Throws(Of Exception)(Function() Color_FromHexString("#1E90F"))

        Assert.True(Color_ValidHexString("#abcdef"))
        Assert.True(Color_ValidHexString("ABCDEF"))
        Assert.False(Color_ValidHexString(""))
        Assert.False(Color_ValidHexString("#"))
        Assert.False(Color_ValidHexString("#ABCDE"))
        ' A valid code has exactly six hex digits after an optional #, so seven digits or a G
        ' fail.
        Assert.False(Color_ValidHexString("#ABCDEF0"))
        Assert.False(Color_ValidHexString("#ABCDEG"))
    End Sub

    <Fact>
    Public Sub RGBCodes_ConvertAndCheck()
        ' Spaces around each part are accepted.
        Assert.Equal(Color.FromArgb(12, 34, 255), Color_FromRGBString("12, 34 ,255"))
        Assert.Equal("0,128,255", Color_ToRGBString(Color.FromArgb(0, 128, 255)))
        ' A part above 255 makes the conversion throw.
        Assert.Throws(Of Exception)(Function() Color_FromRGBString("256,0,0"))

        Assert.True(Color_ValidRGBString("255,255,255"))
        Assert.False(Color_ValidRGBString("256,0,0"))
        Assert.False(Color_ValidRGBString("0,-1,0"))
        Assert.False(Color_ValidRGBString("0,0"))
        Assert.False(Color_ValidRGBString("0,0,0,0"))
        ' Empty parts and spaces inside a number are refused, and so is an empty string.
        Assert.False(Color_ValidRGBString("0,,0"))
        Assert.False(Color_ValidRGBString("0,1 2,0"))
        Assert.False(Color_ValidRGBString(""))
    End Sub

    <Fact>
    Public Sub XMLINI_GetsWhatWasSetAndEmptyForWhatIsMissing()
        Dim sFile As String = Path.Combine(WorkFolder, "ini.xml")
        File.Delete(sFile)
        Dim oINI As New XMLINI(sFile)

        ' A file that does not exist yet gives empty text for any key.
        Assert.Equal("", oINI.GetValue("General", "LastPalette"))
        oINI.SetValue("General", "LastPalette", "One")
        ' A second SetValue on the same key replaces the value, and a key of the same name in
        ' another section is kept apart.
        oINI.SetValue("General", "LastPalette", "Two")
        oINI.SetValue("Other", "LastPalette", "Three")

        ' A new instance reads the file back, so SetValue writes the file itself, with no separate
        ' save call.
        Dim oAgain As New XMLINI(sFile)
        Assert.Equal("Two", oAgain.GetValue("General", "LastPalette"))
        Assert.Equal("Three", oAgain.GetValue("Other", "LastPalette"))
        Assert.Equal("", oAgain.GetValue("General", "Missing"))
        Assert.Equal("", oAgain.GetValue("Missing", "LastPalette"))
        ' A blank path makes the constructor throw.
        Assert.Throws(Of Exception)(Function() New XMLINI("  "))
    End Sub

    <Fact>
    Public Sub AppData_CreatesOrRepairsTheDataFileWithDefault()
        Dim sFile As String = Path.Combine(WorkFolder, "repair.pad")
        ' Nothing means no file at all; the other two contents lack PALETTES or have an empty one,
        ' and each case ends with Default alone in the file.
        For Each sContent As String In {Nothing, "<XML></XML>", "<XML><PALETTES/></XML>"}
            File.Delete(sFile)
            If sContent IsNot Nothing Then File.WriteAllText(sFile, sContent)

            ' AppData is built here without a form, with Nothing in its place.
            Dim oData As New AppData(Nothing, sFile)

            Assert.Equal({"Default"}, oData.PalettesList().Cast(Of String))
            Assert.Contains("<PALETTE name=""Default""", File.ReadAllText(sFile))
        Next
    End Sub

    <Fact>
    Public Sub LoadPaletteColors_SkipsBadEntriesAndClearsTheRest()
        Dim sFile As String = Path.Combine(WorkFolder, "colors.pad")
        ' The palette holds one good entry, an rgb part over 255, a position written 07, position
        ' 33, an entry without position and one without rgb.
        File.WriteAllText(sFile, "<XML><PALETTES><PALETTE name='P'>" &
                          "<COLOR position='1' rgb='1,2,3'/><COLOR position='2' rgb='256,0,0'/>" &
                          "<COLOR position='07' rgb='1,2,3'/><COLOR position='33' rgb='1,2,3'/>" &
                          "<COLOR rgb='1,2,3'/><COLOR position='4'/></PALETTE></PALETTES></XML>")
        Using oMain As New frmMain
            Dim oData As New AppData(oMain, sFile)
            ' The palette name is matched after trimming and regardless of case.
            oData.LoadPaletteColors(" p ")

            Assert.Equal(Color.FromArgb(1, 2, 3), oMain.btnColor1.BackColor)
            ' Positions 2, 4 and 7 stay white, so the bad rgb, the missing rgb and the position
            ' written as 07 are each skipped. Position 32, which the file never sets, is cleared
            ' to white as well.
            For Each oSwatch In {oMain.btnColor2, oMain.btnColor4, oMain.btnColor7, oMain.btnColor32}
                Assert.Equal(Color.FromArgb(255, 255, 255), oSwatch.BackColor)
            Next
        End Using
    End Sub

End Class
