' Shared helpers convert colors, points, sizes and rectangles to and from comma-separated or hex
' text, escape text for XML, and wrap file, process and HTTP tasks. Color_FromRGBString relies on
' Color_ValidRGBString, which checks each part with Color_ValidRGBSegment. Each To/From pair
' writes and reads the same field order, so a saved value can be read back. No routine keeps state
' between calls.
Imports System.IO
Imports System.Net.Http

Module Procs

    ''' <summary>
    ''' Returns the startup folder ending in a backslash, so callers can append a file name
    ''' directly.
    ''' </summary>
    Public Function AppPath() As String
        Dim s As String
        s = Application.StartupPath.Trim
        If s.Substring(s.Length - 1, 1) <> "\" Then
            s = s & "\"
        End If
        Return s
    End Function 'AppPath() 

    ''' <summary>
    ''' Accepts six hex digits with an optional leading "#", e.g. "#FF8000" gives red 255, green
    ''' 128, blue 0; any other length throws before parsing.
    ''' </summary>
    Public Function Color_FromHexString(ByVal HexColor As String) As Color
        Dim iRed As Integer = 0
        Dim iGreen As Integer = 0
        Dim iBlue As Integer = 0


        HexColor = HexColor.Trim
        If HexColor.Substring(0, 1) = "#" Then
            HexColor = HexColor.Substring(1)
        End If

        If HexColor.Length <> 6 Then
            Throw New Exception("Invalid hex color definition encountered (6 digits required)")
        End If

        ' Each pair of digits is one channel; HexNumber parsing accepts either case and throws on
        ' non-hex characters.
        iRed = Integer.Parse(HexColor.Substring(0, 2), Globalization.NumberStyles.HexNumber)
        iGreen = Integer.Parse(HexColor.Substring(2, 2), Globalization.NumberStyles.HexNumber)
        iBlue = Integer.Parse(HexColor.Substring(4, 2), Globalization.NumberStyles.HexNumber)

        Return System.Drawing.Color.FromArgb(iRed, iGreen, iBlue)


    End Function

    Public Function Color_FromRGBString(ByVal ColorString As String) As Color
        Dim iRed As Integer = -1
        Dim iGreen As Integer = -1
        Dim iBlue As Integer = -1
        Dim sBit() As String

        ' Validating first means each trimmed part is all digits with a value from 0 to 255, so
        ' the conversions below cannot fail and FromArgb gets in-range values.
        If Not Color_ValidRGBString(ColorString) Then
            Throw New Exception("Invalid color definition encountered")
        End If

        sBit = ColorString.Split(",")
        iRed = Convert.ToInt16(sBit(0).Trim)
        iGreen = Convert.ToInt16(sBit(1).Trim)
        iBlue = Convert.ToInt16(sBit(2).Trim)

        Return Color.FromArgb(iRed, iGreen, iBlue)

    End Function

    Public Function Color_ToHexString(ByVal c As Color) As String
        Return Color_ToHexString(c.R, c.G, c.B)
    End Function 'Color_ToHexString 

    ''' <summary>
    ''' Builds "#RRGGBB" by padding each Hex() result to two uppercase digits, e.g. (255, 8, 0)
    ''' gives "#FF0800"; without the pad, 8 would give one digit and shift the later channels.
    ''' </summary>
    Public Function Color_ToHexString(ByVal iRed As Integer, ByVal iGreen As Integer, ByVal iBlue As Integer) As String
        Dim s As String = ""
        Dim sBase As String = "#"

        s = Hex(iRed)
        If s.Length = 1 Then s = "0" & s
        sBase = sBase & s

        s = Hex(iGreen)
        If s.Length = 1 Then s = "0" & s
        sBase = sBase & s

        s = Hex(iBlue)
        If s.Length = 1 Then s = "0" & s
        sBase = sBase & s

        Return sBase

    End Function

    ''' <summary>
    ''' Writes "R,G,B" with no spaces, the form Color_FromRGBString reads back.
    ''' </summary>
    Public Function Color_ToRGBString(ByVal c As Color) As String
        Dim s As String = ""
        s = s & c.R.ToString & ","
        s = s & c.G.ToString & ","
        s = s & c.B.ToString

        Return s

    End Function

    ''' <summary>
    ''' Accepts only a non-empty string of decimal digits whose value is 0 to 255, e.g. "255" passes
    ''' and "256" fails; signs, decimal points and embedded spaces fail the character check.
    ''' </summary>
    Public Function Color_ValidRGBSegment(ByVal SegStr As String) As Boolean
        Dim sKeepers As String = "0123456789"
        Dim sWork As String
        Dim iSeg As Long = -1
        Dim sChar As String = ""

        If SegStr.Trim.Length = 0 Then
            Return False
        End If

        sWork = SegStr
        ' The digit check runs before the conversion so text such as "12a" returns False instead
        ' of throwing.
        For iSeg = 0 To sWork.Length - 1
            sChar = sWork.Substring(iSeg, 1)
            If sKeepers.IndexOf(sChar) = -1 Then
                Return False
            End If
        Next

        iSeg = Convert.ToInt16(SegStr)
        If iSeg < 0 Or iSeg > 255 Then
            Return False
        End If

        Return True


    End Function

    ''' <summary>
    ''' True only when the text splits into exactly three comma parts and each trimmed part passes
    ''' Color_ValidRGBSegment; "1,2" and "1,2,3,4" fail on the count.
    ''' </summary>
    Public Function Color_ValidRGBString(ByVal RGBString As String) As Boolean
        Dim sSeg() As String

        sSeg = RGBString.Split(",") ' segment (red,green,blue)
        If sSeg.Length <> 3 Then
            Return False
        End If

        If Not Color_ValidRGBSegment(sSeg(0).Trim) Then
            Return False

        ElseIf Not Color_ValidRGBSegment(sSeg(1).Trim) Then
            Return False

        ElseIf Not Color_ValidRGBSegment(sSeg(2).Trim) Then
            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Mirrors the input rules of Color_FromHexString without throwing: optional "#", then six hex
    ''' digits in either case since the text is upper-cased first; "#1a2B3c" is valid, "#12345" is
    ''' not.
    ''' </summary>
    Public Function Color_ValidHexString(ByVal HexString As String) As Boolean
        Dim sKeepers As String = "0123456789ABCDEF"
        Dim sWork As String
        Dim iSeg As Int16
        Dim sChar As String = ""

        sWork = HexString.Trim.ToUpper
        If sWork.Length = 0 Then
            Return False
        End If

        If sWork.Substring(0, 1) = "#" Then
            sWork = sWork.Substring(1)
        End If

        If sWork.Length <> 6 Then
            Return False
        End If

        For iSeg = 0 To 5
            sChar = sWork.Substring(iSeg, 1)
            If sKeepers.IndexOf(sChar) < 0 Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Starts the program and returns at once without waiting for it to exit; a start failure is
    ''' rethrown with this routine's name prefixed and the original kept as the inner exception.
    ''' </summary>
    Public Sub ExecuteProcess_NoWait(ByVal Executable As String, ByVal Arguments As String, ByVal WindowStyle As ProcessWindowStyle)
        Dim p As New ProcessStartInfo
        Try
            p.FileName = Executable
            p.Arguments = Arguments
            p.WindowStyle = WindowStyle
            Process.Start(p)

        Catch ex As Exception
            Throw New Exception("ExecuteProcess_NoWait() --- " & vbCrLf &
                                ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Takes the text after the last backslash; without the extension only the last dot part is
    ''' dropped, e.g. "C:\a\archive.tar.gz" gives "archive.tar", and a name with no dot comes back
    ''' whole.
    ''' </summary>
    Public Function FileNameOnly(ByVal sPathNFile As String, ByVal bWithExtension As Boolean)
        Dim iBit As Long = 0
        Dim sBit() As String
        Dim sResult As String = ""

        sBit = sPathNFile.Split("\")
        If bWithExtension Then
            sResult = sBit(sBit.Length - 1)

        Else
            sBit = sBit(sBit.Length - 1).Split(".")
            For iBit = 0 To sBit.Length - 2
                sResult = sResult & sBit(iBit) & "."
            Next

            ' An empty result means the name had no dot, so the whole name is used; otherwise the
            ' trailing dot left by the loop is cut.
            If sResult.Length > 0 Then
                sResult = sResult.Substring(0, sResult.Length - 1)
            Else
                sResult = sBit(0)
            End If

        End If

        Return sResult

    End Function

    ''' <summary>
    ''' Blocks on each task's Result to return the GET response body synchronously; a non-success
    ''' status throws with the numeric code and reason, e.g. "404 || Not Found".
    ''' </summary>
    Public Function HttpGet(ByVal url As String) As String
        Dim result As String
        Using client = New HttpClient()
            Dim response As HttpResponseMessage = client.GetAsync(url).Result
            If response.IsSuccessStatusCode Then
                result = response.Content.ReadAsStringAsync().Result
                Return result
            Else
                Throw New Exception("http request failure: " & CInt(response.StatusCode) & " || " & response.ReasonPhrase)
            End If
        End Using
    End Function

    ''' <summary>
    ''' Reads "x,y" as written by Point_ToString; any other number of comma parts returns the
    ''' default point (0,0) rather than throwing.
    ''' </summary>
    Public Function Point_FromString(ByVal pt As String) As Point
        Dim sBit() As String
        Dim pt1 As Point

        sBit = pt.Split(",")
        If sBit.Length <> 2 Then
            Return pt1
        End If

        pt1 = New Point(CInt(sBit(0)), CInt(sBit(1)))

        Return pt1

    End Function

    Public Function Point_ToString(ByVal pt As Point) As String
        Dim s As String = ""

        s = s & pt.X.ToString.Trim & ","
        s = s & pt.Y.ToString.Trim

        Return s

    End Function

    ''' <summary>
    ''' Reads "left,top,width,height" in the order Rect_ToString writes it; other part counts return
    ''' an empty rectangle.
    ''' </summary>
    Public Function Rect_FromString(ByVal Rect As String) As Rectangle
        Dim sBit() As String
        Dim rect1 As Rectangle

        sBit = Rect.Split(",")
        If sBit.Length <> 4 Then
            Return rect1
        End If

        rect1 = New Rectangle(CInt(sBit(0)), CInt(sBit(1)), CInt(sBit(2)), CInt(sBit(3)))

        Return rect1

    End Function

    Public Function Rect_ToString(ByVal Rect As Rectangle) As String
        Dim s As String = ""
        s = s & Rect.Left.ToString.Trim & ","
        s = s & Rect.Top.ToString.Trim & ","
        s = s & Rect.Width.ToString.Trim & ","
        s = s & Rect.Height.ToString.Trim

        Return s


    End Function

    Public Function Size_FromString(ByVal sz As String) As Size
        Dim sBit() As String
        Dim sz1 As Size

        sBit = sz.Split(",")
        If sBit.Length <> 2 Then
            Return sz1
        End If

        sz1 = New Size(CInt(sBit(0)), CInt(sBit(1)))

        Return sz1

    End Function

    Public Function Size_ToString(ByVal sz As Size) As String
        Dim s As String = ""

        s = s & sz.Width.ToString.Trim & ","
        s = s & sz.Height.ToString.Trim

        Return s

    End Function

    ''' <summary>
    ''' Appends the text as given, adding no line break; a missing file is created holding the text.
    ''' </summary>
    Public Sub TextFileAppend(ByVal sFile As String, ByVal sText As String)
        Dim sw As StreamWriter

        If Not File.Exists(sFile) Then
            File.WriteAllText(sFile, sText)
            Exit Sub
        End If

        sw = New StreamWriter(sFile, True)
        sw.Write(sText)
        sw.Flush()
        sw.Close()

    End Sub

    ''' <summary>
    ''' "&amp;amp;" is decoded last so an encoded literal such as "&amp;amp;lt;" becomes "&amp;lt;"
    ''' and is not decoded again to "&lt;".
    ''' </summary>
    Public Function XMLDecode(sText As String) As String

        sText = sText.Replace("&lt;", "<")
        sText = sText.Replace("&gt;", ">")
        sText = sText.Replace("&quot;", """")
        sText = sText.Replace("&#x27;", "'")
        sText = sText.Replace("&#x7E;", "~")
        ' The pair is matched before the single codes; otherwise it would decode as LF then CR,
        ' reversing the line break XMLEncode wrote.
        sText = sText.Replace("&#010;&#013;", vbCrLf)
        sText = sText.Replace("&#010;", vbLf)
        sText = sText.Replace("&#013;", vbCr)
        sText = sText.Replace("&amp;", "&")


        Return sText

    End Function 'XMLDecode 

    Public Function XMLEncode(sText As String) As String

        ' "&" must be replaced first. Otherwise the ampersands in entities added below would be
        ' escaped a second time, turning "<" into "&amp;lt;".
        sText = sText.Replace("&", "&amp;")
        sText = sText.Replace("<", "&lt;")
        sText = sText.Replace(">", "&gt;")
        sText = sText.Replace("""", "&quot;")
        sText = sText.Replace("'", "&#x27;")
        sText = sText.Replace("~", "&#x7E;")
        sText = sText.Replace(vbCrLf, "&#010;&#013;")
        sText = sText.Replace(vbLf, "&#010;")
        sText = sText.Replace(vbCr, "&#013;")

        Return sText

    End Function 'XMLEncode 

End Module
