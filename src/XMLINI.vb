' Keeps INI-style settings in an XML file: the root element holds one child per section, and each
' section holds one child per setting whose text is the value. GetValue and SetValue both reload
' the whole file first, so changes made on disk between calls are seen, and SetValue saves the
' whole document after every write. A missing file is treated as an empty root. Section and
' setting names serve both as element names and as XPath queries, so they must be valid XML names.
Imports System.IO
Imports System.Xml

Public Class XMLINI

    Private cXML As XmlDocument = New XmlDocument
    Private cFile As String = ""

    ''' <summary>
    ''' Only records the trimmed path; nothing is read until the first GetValue or SetValue.
    ''' </summary>
    Public Sub New(ByVal sFile As String)

        sFile = sFile.Trim
        If sFile.Length = 0 Then
            Throw New Exception("File path/name required")
        End If
        cFile = sFile

    End Sub

    ''' <summary>
    ''' Returns an empty string both when the section or setting is missing and when the stored
    ''' value is empty, so callers cannot tell these apart.
    ''' </summary>
    Public Function GetValue(ByVal Section As String, ByVal Setting As String) As String
        Dim s As String = ""
        Dim oSect As XmlNode
        Dim oSet As XmlNode

        LoadFile()

        oSect = GetSectionNode(Section)
        If oSect Is Nothing Then
            Return s
        End If

        oSet = GetSettingNode(oSect, Setting)
        If oSet Is Nothing Then
            Return s
        End If

        s = oSet.InnerText
        Return s

    End Function 'GetValue 

    ''' <summary>
    ''' Creates the section and setting when absent, so writing under a new name never fails on
    ''' lookup.
    ''' </summary>
    Public Sub SetValue(ByVal Section As String, ByVal Setting As String, ByVal Value As String)
        Dim oSect As XmlNode
        Dim oSet As XmlNode

        LoadFile()

        oSect = GetSectionNode(Section)
        If oSect Is Nothing Then
            oSect = AddSectionNode(Section)
        End If

        If oSect Is Nothing Then
            Throw New Exception("Error creating section node")
        End If

        oSet = GetSettingNode(oSect, Setting)
        If oSet Is Nothing Then
            oSet = AddSettingNode(oSect, Setting)
        End If

        If oSet Is Nothing Then
            Throw New Exception("Error creating setting node")
        End If

        oSet.InnerText = Value
        SaveFile()

    End Sub

    Private Function AddSectionNode(ByVal Section As String) As XmlNode
        Dim oSect As XmlNode
        Dim oRoot As XmlNode

        AddSectionNode = Nothing

        ' Returning the existing node keeps each section name unique under the root.
        If SectionExists(Section) Then
            Return GetSectionNode(Section)
        End If

        oRoot = GetRootNode()
        oSect = cXML.CreateNode(XmlNodeType.Element, Section, "")
        oRoot.AppendChild(oSect)

        AddSectionNode = oSect

    End Function 'AddSectionNode 

    Private Function AddSettingNode(ByVal oSect As XmlNode, ByVal Setting As String) As XmlNode
        Dim oSet As XmlNode

        oSet = GetSettingNode(oSect, Setting)
        If oSet IsNot Nothing Then
            Return oSet
        End If

        oSet = cXML.CreateNode(XmlNodeType.Element, Setting, "") ' XmlDocument.CreateNode Method (XmlNodeType, String, String) As XmlNode
        oSect.AppendChild(oSet)
        AddSettingNode = oSet

    End Function 'AddSettingNode 

    ''' <summary>
    ''' The document's first child is taken as the root; for the empty document built by LoadFile
    ''' that is the XML element.
    ''' </summary>
    Private Function GetRootNode() As XmlNode
        Return cXML.ChildNodes.Item(0)
    End Function

    Private Function GetSectionNode(ByVal Section As String) As XmlNode
        Dim oRoot As XmlNode
        Dim oSect As XmlNode
        oRoot = GetRootNode()
        oSect = oRoot.SelectSingleNode(Section)
        Return oSect
    End Function 'GetSectionNode 

    Private Function GetSettingNode(ByVal oSect As XmlNode, ByVal Setting As String) As XmlNode
        Dim oSet As XmlNode

        oSet = oSect.SelectSingleNode(Setting)
        Return oSet

    End Function 'GetSettingNode 

    Private Sub LoadFile()

        If File.Exists(cFile) Then
            cXML.Load(cFile)
        Else
            cXML.LoadXml("<XML></XML>")
        End If

    End Sub 'LoadFile 

    Private Sub SaveFile()
        cXML.Save(cFile)
    End Sub

    Private Function SectionExists(ByVal Section As String)
        SectionExists = False
        Dim oSect As XmlNode = GetSectionNode(Section)
        If oSect Is Nothing Then
            Return False
        End If

        Return True

    End Function 'SectionExists 

    Private Function SettingExists(ByVal oSect As XmlNode, ByVal Setting As String) As Boolean
        Return Not (oSect.SelectSingleNode(Setting) Is Nothing)
    End Function 'SettingExists 


End Class
