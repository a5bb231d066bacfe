' Keeps named colour palettes in an XML file and copies them to and from the colour buttons
' btnColor1 to btnColor32 on the main form. The file holds a root element, a PALETTES element
' under it, PALETTE elements with a name attribute, and COLOR children with position and rgb
' attributes. Each public operation except PaletteExists first calls LoadData, which rereads the
' file, creates the file if needed and adds PALETTES and a "Default" palette if they are missing.
' Operations that change palettes then write the whole document back through SaveData. Palette
' names are matched after trimming and without regard to case.
Imports System.Xml

Public Class AppData

    Private cXML As New System.Xml.XmlDocument

    Private cMainForm As frmMain

    ''' <summary>
    ''' Default path, which the constructor replaces with the value it is given.
    ''' </summary>
    Private cDataFile As String = AppPath() & Application.ProductName & ".pad"
    Public Property DataFile As String
        Get
            Return cDataFile
        End Get
        Set(value As String)
            ' ValidDataFile returns True for every value, so in practice assigning a path stores
            ' it and loads it at once, creating the file if it is absent.
            If ValidDataFile(value) = False Then
                Throw New Exception("Invalid data file encountered")
            End If
            cDataFile = value
            LoadData()
        End Set

    End Property

    ''' <summary>
    ''' Setting DataFile here runs LoadData, so a new instance has already read or created its file,
    ''' and any error from that step comes out of the constructor.
    ''' </summary>
    Public Sub New(ByRef oFrmMain As frmMain, sDataFile As String)
        cMainForm = oFrmMain
        DataFile = sDataFile
    End Sub

    Public Sub AddPalette(sPaletteName As String)

        LoadData()
        AddPaletteNode(sPaletteName)
        SaveData()

    End Sub

    Public Sub LoadPaletteColors(sPaletteName As String)
        Dim lI As Long
        Dim sPos As String = ""
        Dim sRGB As String = ""
        Dim oAttr As XmlAttribute
        Dim oNode As XmlNode
        Dim oPalette As XmlNode

        LoadData()
        oPalette = GetPaletteNode(sPaletteName)

        If (oPalette IsNot Nothing) Then
            ' --- reinitialize all color buttons ---
            For lI = 1 To 32
                ' Resets every existing button to white first, so positions the palette does not
                ' list do not keep colours from the previously shown palette.
                If (cMainForm.Controls.ContainsKey("btnColor" & lI.ToString.Trim)) Then cMainForm.Controls("btnColor" & lI.ToString.Trim).BackColor = Color.FromArgb(255, 255, 255)
            Next

            For Each oNode In oPalette.ChildNodes
                sPos = ""
                sRGB = ""

                For Each oAttr In oNode.Attributes
                    Select Case oAttr.Name.Trim.ToUpper
                        Case "POSITION"
                            sPos = oAttr.Value
                        Case "RGB"
                            sRGB = oAttr.Value
                    End Select
                Next

                ' A COLOR node is skipped, and its button stays white, unless both attributes are
                ' present, not blank, and sRGB passes Color_ValidRGBString.
                If (sPos.Trim.Length > 0 And sRGB.Trim.Length > 0 AndAlso Color_ValidRGBString(sRGB)) Then
                    ' The position is not trimmed, so "5" maps to btnColor5, while " 5" matches no
                    ' control and is ignored.
                    If (cMainForm.Controls.ContainsKey("btnColor" & sPos)) Then cMainForm.Controls("btnColor" & sPos).BackColor = Color_FromRGBString(sRGB)
                End If
            Next
        End If

    End Sub

    Public Function PalettesList() As ArrayList
        Dim lRet As New ArrayList
        Dim oNode As XmlNode
        Dim oPalettes As XmlNode
        Dim sAName As String = ""

        LoadData()
        oPalettes = GetPalettesNode()

        If (oPalettes IsNot Nothing) Then
            ' Names come back in document order, and nodes whose name is missing or blank are left
            ' out, because GetAttrValue returns "" for a missing name.
            For Each oNode In oPalettes.ChildNodes
                ' --- get name attrib ---
                sAName = GetAttrValue(oNode, "name").Trim

                If (sAName.Length > 0) Then
                    lRet.Add(sAName)
                End If
            Next
        End If

        Return lRet

    End Function

    Public Sub RenamePalette(sCurrName As String, sNewName As String)
        Dim oPalette As XmlNode
        Dim oAttr As XmlAttribute

        LoadData()
        ' The check ignores case, so renaming "Blue" to "BLUE" throws, because the new name
        ' matches the palette itself.
        If (PaletteExists(sNewName)) Then Throw New Exception("Palette """ & sNewName & """ already exists")

        oPalette = GetPaletteNode(sCurrName)
        If (oPalette Is Nothing) Then Throw New Exception("Palette """ & sCurrName & """ not found")

        ' --- update name ---
        For Each oAttr In oPalette.Attributes
            ' Every attribute whose name is "name" in any case gets the new value.
            If (oAttr.Name.Trim.ToUpper = "NAME") Then
                oAttr.Value = sNewName
            End If
        Next
        SaveData()

    End Sub

    Public Sub SavePalette(sPaletteName As String)
        Dim oAttr As XmlAttribute
        Dim oNode As XmlNode

        LoadData()

        oNode = GetPaletteNode(sPaletteName)
        If (oNode Is Nothing) Then Throw New Exception("Palette: " & sPaletteName & " not found")
        ' RemoveAll drops the attributes as well as the COLOR children, so the name attribute is
        ' recreated below. It takes the casing of sPaletteName: saving "Blue" as "BLUE" renames it
        ' to "BLUE".
        oNode.RemoveAll()

        ' --- name attr ---
        oAttr = cXML.CreateAttribute("name")
        oAttr.Value = sPaletteName
        oNode.Attributes.Append(oAttr)

        ' --- rebuild xml ---
        oNode.InnerXml = BuildPaletteInnerXML()

        ' The COLOR children are rebuilt from the buttons' current BackColor, so the file matches
        ' whatever is shown on the form.
        SaveData()

    End Sub

    Public Sub CopyPalette(sPalette2Copy As String, sNewPaletteName As String)
        Dim bOK As Boolean = False
        Dim lI As Integer

        If (PaletteExists(sNewPaletteName)) Then Throw New Exception("New palette name already exists")

        LoadData()
        Dim oPalettes As XmlNode = GetPalettesNode()
        Dim oSrcPalette As XmlNode = GetPaletteNode(sPalette2Copy)

        If (oPalettes Is Nothing) Then Throw New Exception("Palettes not found")
        If (oSrcPalette Is Nothing) Then Throw New Exception("Palette not found")

        ' --- clone node, find name attribute ---
        Dim oNewPalette As XmlNode = oSrcPalette.Clone()
        For lI = 0 To oNewPalette.Attributes.Count
            If (oNewPalette.Attributes(lI).Name.Trim.ToUpper = "NAME") Then
                ' --- change name ---
                oNewPalette.Attributes(lI).Value = sNewPaletteName
                bOK = True
                Exit For
            End If
        Next

        If (bOK) Then
            ' The copy is appended only after its name has been replaced, so the file never gains
            ' a second palette with the source's name.
            oPalettes.AppendChild(oNewPalette)
            SaveData()
        Else
            Throw New Exception("Error locating name attribute")
        End If

    End Sub

    Public Sub DeletePalette(sPaletteName As String)
        LoadData()

        Dim oPalettes As XmlNode = GetPalettesNode()
        Dim oPalette As XmlNode = GetPaletteNode(sPaletteName)

        If (oPalettes Is Nothing) Then Throw New Exception("Palettes not found")
        If (oPalette Is Nothing) Then Throw New Exception("Palette not found")

        ' Only the first matching palette is removed. If it was the last one, the next LoadData
        ' adds a new empty "Default" palette.
        oPalettes.RemoveChild(oPalette)
        SaveData()

    End Sub

    Public Function PaletteExists(sPaletteName As String) As Boolean
        ' Does not reload the file and checks only the document as it was last loaded.
        Return (GetPaletteNode(sPaletteName) IsNot Nothing)
    End Function

    Public Function PaletteIsEmpty(sPaletteName As String) As Boolean
        LoadData()
        Dim oPalette As XmlNode = GetPaletteNode(sPaletteName)

        ' Returns False for a missing palette. It returns True for a palette with no COLOR
        ' children, such as a freshly created "Default".
        Return (oPalette IsNot Nothing AndAlso Not oPalette.HasChildNodes)
    End Function

    Public Shared Function ValidDataFile(sFileNAme As String) As Boolean
        Return True
    End Function

#Region " Private Methods "
    Private Sub AddPaletteNode(sPaletteName As String)
        Dim oNode As XmlNode
        Dim oPalette As XmlNode
        Dim oAttr As XmlAttribute

        ' The duplicate check runs before anything is changed. Callers save the result, because
        ' this method only changes the document in memory.
        If (PaletteExists(sPaletteName)) Then Throw New Exception("Palette (""" & sPaletteName & """) already exists")


        ' --- get node, add if necessary ---
        oNode = GetPalettesNode()
        If (oNode Is Nothing) Then
            oNode = cXML.CreateElement("PALETTES")
            cXML.AppendChild(oNode)
        End If

        ' --- new palette ---
        oPalette = cXML.CreateElement("PALETTE")

        ' --- name attr ---
        oAttr = cXML.CreateAttribute("name")
        oAttr.Value = sPaletteName

        ' --- add ---
        oPalette.Attributes.Append(oAttr)
        oNode.AppendChild(oPalette)

    End Sub

    Private Function BuildPaletteInnerXML() As String
        Dim oSB As New System.Text.StringBuilder
        Dim sPos As String = ""
        Dim sRGB As String = ""
        Dim lI As Long = 0

        For lI = 1 To 32
            sPos = lI.ToString.Trim
            ' Buttons absent from the form are skipped, so a palette saved from a form with fewer
            ' buttons lists only the positions that exist.
            If (cMainForm.Controls.ContainsKey("btnColor" & sPos)) Then
                sRGB = Color_ToRGBString(cMainForm.Controls("btnColor" & sPos).BackColor)
                oSB.AppendLine("<COLOR position='" & sPos & "' rgb='" & sRGB & "'/>")
            End If
        Next

        Return oSB.ToString

    End Function

    Private Function BuildPaletteXML(sPaletteName As String) As String
        Dim oSB As New System.Text.StringBuilder

        oSB.AppendLine("<PALETTE name='" & XMLEncode(sPaletteName) & "'>")
        oSB.Append(BuildPaletteInnerXML)
        oSB.AppendLine("</PALETTE>")

        Return oSB.ToString
    End Function

    Private Sub CreateDataFile(sFileName As String)

        If (System.IO.File.Exists(cDataFile)) Then Throw New Exception("Error creating data file: file already exists")

        ' Writes a minimal root element, so that cXML.Load finds a document element to hang
        ' PALETTES under.
        TextFileAppend(sFileName, "<XML></XML>")
        If (Not System.IO.File.Exists(sFileName)) Then Throw New Exception("Error creating empty data file")

    End Sub

    Private Function GetAttrValue(oNode As XmlNode, sAttrName As String) As String
        Dim oAttr As XmlAttribute
        Dim sRet As String = ""

        For Each oAttr In oNode.Attributes
            ' The comparison ignores case and surrounding spaces. The first match wins, and "" is
            ' returned when there is no match.
            If (oAttr.Name.Trim.ToUpper = sAttrName.Trim.ToUpper) Then
                sRet = oAttr.Value
                Exit For
            End If
        Next

        Return sRet

    End Function

    Private Function GetPaletteNode(sPaletteName As String) As XmlNode
        Dim oPalettes As XmlNode = GetPalettesNode()
        Dim oNode As XmlNode
        Dim oAttr As XmlAttribute

        If (oPalettes Is Nothing) Then
            GetPaletteNode = Nothing
        ElseIf (oPalettes.HasChildNodes = False) Then
            GetPaletteNode = Nothing
        Else
            For Each oNode In oPalettes.ChildNodes
                For Each oAttr In oNode.Attributes
                    ' " blue " and "Blue" match, and the first palette in document order is
                    ' returned.
                    If (oAttr.Name.Trim.ToUpper = "NAME" AndAlso oAttr.Value.Trim.ToUpper = sPaletteName.Trim.ToUpper) Then
                        Return oNode
                    End If
                Next
            Next
            GetPaletteNode = Nothing
        End If

    End Function

    Private Function GetPalettesNode() As XmlNode
        If (cXML.HasChildNodes()) Then
            ' Looks only at direct children of the document's first node, which for a created file
            ' is the XML element.
            GetPalettesNode = cXML.FirstChild.SelectSingleNode("PALETTES")
        Else
            GetPalettesNode = Nothing
        End If
    End Function

    Private Sub LoadData()
        If (cDataFile.Trim.Length = 0) Then Throw New Exception("Data file path not defined")

        If (Not System.IO.File.Exists(cDataFile)) Then CreateDataFile(cDataFile)
        ' Rereads the file each time, so edits made in memory but not saved are lost.
        cXML.Load(cDataFile)

        Dim oPalettes As XmlNode = GetPalettesNode()
        If (oPalettes Is Nothing) Then
            ' --- add ---
            oPalettes = cXML.CreateElement("PALETTES")
            ' PALETTES is created and saved before the default palette is checked, because
            ' AddPaletteNode needs an existing PALETTES node to find.
            cXML.FirstChild.AppendChild(oPalettes)
            SaveData()
        End If

        ' --- add default palette if empty ---
        If (oPalettes.ChildNodes.Count = 0) Then
            ' Any file with an empty PALETTES element ends up with at least a "Default" palette
            ' after loading.
            AddPaletteNode("Default")
            SaveData()
        End If
    End Sub

    Private Sub SaveData()
        ' Overwrites the data file with the whole in-memory document.
        cXML.Save(cDataFile)
    End Sub

#End Region

End Class
