' Holds an X3D scene as an XmlDocument, either a bare skeleton built by the constructor or a file
' read by Load, and writes it back as indented ASCII XML. After each load and each module
' insertion, analyse finds the Script with DEF ModuleScript and the Group with DEF ModuleGroup,
' then rebuilds two index-aligned lists of module names and ExternProtoDeclare urls. createModule
' needs both nodes: it appends a Group built from the DynModule.srr template, adds USE references
' under the module script's fields, reanalyses, and copies the module's folder next to the main
' file's folder. Save needs a file name from Load or SaveAs first.
Imports System.Windows.Forms
Imports System.Xml
Public Class MainFile
    ''' <summary>
    ''' An empty string means the document has no file name yet, which isNew and Save depend on.
    ''' </summary>
    Private m_fileName As String = ""
    Private m_document As New XmlDocument
    Private m_moduleGroup As XmlElement
    ''' <summary>
    ''' Entry i of m_moduleNames and m_filePaths both come from the i-th Group child of
    ''' m_moduleGroup; both lists stay Nothing unless analyse found the module script and module
    ''' group.
    ''' </summary>
    Private m_moduleGroups As XmlNodeList
    Private m_moduleNames As List(Of String)
    Private m_filePaths As List(Of String)
    Private m_moduleScript As XmlElement
    Public Sub New()
        ' The skeleton has no ModuleScript or ModuleGroup, so isRegisterable stays false until a
        ' suitable file is loaded.
        createMainFileInDocu()
    End Sub
    Public Function Load(ByVal fileName As String) As Boolean
        Try
            ' Parsing goes into a separate document, so a file that fails to parse leaves the
            ' current document and file name unchanged.
            Dim myDocument As New XmlDocument
            Dim xmlReader As XmlReader

            Dim xmlReaderSettings As New XmlReaderSettings
            ' A DOCTYPE is accepted, but with no resolver, external DTDs and entities are not
            ' fetched.
            xmlReaderSettings.ProhibitDtd = False
            xmlReaderSettings.XmlResolver = Nothing
            xmlReader = XmlReader.Create(fileName, xmlReaderSettings)
            Using xmlReader
                myDocument.Load(xmlReader)
            End Using

            ' The document and name are replaced before analyse runs, so an exception from analyse
            ' is reported through the handlers below after the new document is already in place.
            m_document = myDocument
            m_fileName = fileName
            analyse()
            Return True
        Catch e As XmlException
            MsgBox("when loading main file: XmlException: " & e.Message, MsgBoxStyle.Information)
            Return False
        Catch e As Xml.Schema.XmlSchemaValidationException
            MsgBox("when loading main file: XmlSchemaValidationException: " & e.Message, MsgBoxStyle.Information)
            Return False
        Catch e As Exception
            MsgBox("when loading main file: Exception: " & e.Message, MsgBoxStyle.Information)
            Return False
        End Try
    End Function
    Public Sub Save()
        ' The catches here only see exceptions that escape SaveAs, which already handles its own
        ' write errors.
        If Not isNew() Then
            Try
                SaveAs(m_fileName)
            Catch e As XmlException
                MsgBox("when saving main file: XmlException: " & e.Message, MsgBoxStyle.Information)
            Catch e As Xml.Schema.XmlSchemaValidationException
                MsgBox("when saving main file: XmlSchemaValidationException: " & e.Message, MsgBoxStyle.Information)
            Catch e As Exception
                MsgBox("when saving main file: Exception: " & e.Message, MsgBoxStyle.Information)
            End Try
        Else
            MsgBox("cannot save file without name, please ""save as""")
        End If
    End Sub
    Public Sub SaveAs(ByVal fileName As String)
        ' The name is stored before the write is attempted, so a failed write still makes isNew
        ' false and points later Save calls at this path.
        m_fileName = fileName
        Try
            Dim xmlWriterSettings = New XmlWriterSettings
            xmlWriterSettings.Encoding = System.Text.Encoding.ASCII
            xmlWriterSettings.Indent = True
            xmlWriterSettings.IndentChars = "  "
            xmlWriterSettings.NewLineChars = vbCrLf
            Using myWriter = XmlWriter.Create(m_fileName, xmlWriterSettings)
                m_document.Save(myWriter)
            End Using
        Catch e As XmlException
            MsgBox("when saving main file: XmlException: " & e.Message, MsgBoxStyle.Information)
        Catch e As Xml.Schema.XmlSchemaValidationException
            MsgBox("when saving main file: XmlSchemaValidationException: " & e.Message, MsgBoxStyle.Information)
        Catch e As Exception
            MsgBox("when saving main file: Exception: " & e.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub createMainFileInDocu()
        Dim x3dNode As XmlElement
        Dim headNode As XmlElement
        Dim sceneNode As XmlElement

        Dim xmlAttribute As XmlAttribute

        ' Root X3D with version 3.1 and profile Immersive, holding an empty head and an empty
        ' Scene.
        x3dNode = m_document.CreateElement("X3D")
        xmlAttribute = m_document.CreateAttribute("version")
        xmlAttribute.Value = "3.1"
        x3dNode.Attributes.Append(xmlAttribute)
        xmlAttribute = m_document.CreateAttribute("profile")
        xmlAttribute.Value = "Immersive"
        x3dNode.Attributes.Append(xmlAttribute)
        headNode = m_document.CreateElement("head")
        sceneNode = m_document.CreateElement("Scene")
        x3dNode.AppendChild(headNode)
        x3dNode.AppendChild(sceneNode)

        m_document.AppendChild(x3dNode)
    End Sub
    Protected Function getDocument() As XmlDocument
        Return m_document
    End Function
    Public Function isNew() As Boolean
        Return m_fileName = ""
    End Function
    Private Sub analyse()
        ' Nodes and lists of a previously loaded document are dropped first.
        m_moduleScript = Nothing
        m_moduleGroup = Nothing
        m_moduleNames = Nothing
        m_filePaths = Nothing
        ' Only Script children of X3D/Scene are searched; if several carry DEF ModuleScript, the
        ' last one wins. The Group search below follows the same rule.
        Dim moduleScripts As XmlNodeList = m_document.SelectNodes("X3D/Scene/Script")
        For i = 0 To moduleScripts.Count - 1
            Dim attributes As XmlAttributeCollection = moduleScripts.Item(i).Attributes
            For j = 0 To attributes.Count - 1
                If attributes.Item(j).Name = "DEF" And attributes.Item(j).Value = "ModuleScript" Then
                    m_moduleScript = moduleScripts(i)
                End If
            Next
        Next

        Dim groups As XmlNodeList = m_document.SelectNodes("X3D/Scene/Group")
        For i = 0 To groups.Count - 1
            Dim attributes As XmlAttributeCollection = groups.Item(i).Attributes
            For j = 0 To attributes.Count - 1
                If attributes.Item(j).Name = "DEF" And attributes.Item(j).Value = "ModuleGroup" Then
                    m_moduleGroup = groups(i)
                End If
            Next
        Next

        ' When either node is missing, the lists stay Nothing, so callers of getModuleNames and
        ' getFilePaths must handle Nothing.
        If m_moduleGroup IsNot Nothing And Not m_moduleScript Is Nothing Then
            m_moduleGroups = m_moduleGroup.SelectNodes("Group")
            m_moduleNames = New List(Of String)
            m_filePaths = New List(Of String)
            For i = 0 To m_moduleGroups.Count - 1
                ' A Group without DEF still adds an empty name so the two lists stay aligned.
                Dim moduleName As String = ""
                Dim attributes As XmlAttributeCollection = m_moduleGroups.Item(i).Attributes
                For j = 0 To attributes.Count - 1
                    If attributes.Item(j).Name = "DEF" Then
                        moduleName = attributes.Item(j).Value
                    End If
                Next
                m_moduleNames.Add(moduleName)

                Dim filePath As String = ""
                ' Each module Group needs a direct ExternProtoDeclare child; otherwise the next
                ' line throws on Nothing.
                Dim externProtoDeclare As XmlElement = m_moduleGroups.Item(i).SelectSingleNode("ExternProtoDeclare")
                attributes = externProtoDeclare.Attributes
                For j = 0 To attributes.Count - 1
                    If attributes.Item(j).Name = "url" Then
                        filePath = attributes.Item(j).Value
                    End If
                Next
                ' An ExternProtoDeclare without a url attribute adds an empty path.
                m_filePaths.Add(filePath)
            Next
        End If
    End Sub
    Public Function isRegisterable() As Boolean
        Return m_moduleGroup IsNot Nothing And m_moduleScript IsNot Nothing
    End Function
    Public Function getModuleNames() As List(Of String)
        Return m_moduleNames
    End Function
    Public Function getFilePaths() As List(Of String)
        Return m_filePaths
    End Function
    Public Sub createStatic(ByVal filePath As String)
        ' Copies the folder holding filePath into a sibling of the main file's folder under the
        ' same folder name; e.g. C:\lib\car\car.srr with main file D:\proj\scene\main.x3d copies
        ' C:\lib\car to D:\proj\scene\..\car.
        copyDirectory(My.Computer.FileSystem.GetParentPath(filePath), My.Computer.FileSystem.GetParentPath(m_fileName) & "\..\" & My.Computer.FileSystem.GetName(My.Computer.FileSystem.GetParentPath(filePath)))
    End Sub
    Public Sub createModule(ByVal moduleName As String, ByVal filePath As String)

        Dim parentDir As String = My.Computer.FileSystem.GetName(My.Computer.FileSystem.GetParentPath(filePath))

        '    <Group DEF="baselinerModule">
        '       <ImportDeclaration DEF="baselinerModule" importType="PROTO">
        '		<ExternProtoDeclare DEF="baselinerModule" name="Scenario" url="baseliner/baseliner.srr"/>
        '	    </ImportDeclaration>
        '	    <ModuleInstance DEF="baseliner" USE="baselinerModule"/>
        '	</Group>

        '    <ExternProtoDeclare DEF="baselinerModule" name="Scenario" url="baseliner/baseliner.srr"/>	
        Dim group As XmlElement
        Dim url As String = "../" & parentDir & "/" & My.Computer.FileSystem.GetName(filePath)
        Dim doc = New XmlDocument()
        ' The template text goes through String.Format with {0} as the module name and {1} as the
        ' url, both escaped for XML, so any literal brace in DynModule.srr must be doubled. The
        ' template must contain X3D/Scene/Group.
        doc.LoadXml(String.Format(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\DynModule.srr"), System.Security.SecurityElement.Escape(moduleName), System.Security.SecurityElement.Escape(url)))
        ' ImportNode with deep=True copies the template Group into m_document, because a node from
        ' another document cannot be appended directly.
        group = m_document.ImportNode(doc.SelectSingleNode("X3D/Scene/Group"), True)
        ' This requires m_moduleGroup to be set, i.e. isRegisterable must be true.
        m_moduleGroup.AppendChild(group)

        '    	<Transform DEF="world" translation="0 0 0" rotation="0 0 0 0">
        appendReference("transforms", "Transform", "Transform", moduleName)

        '    	<Transform DEF="worldR" translation="0 0 0" rotation="0 0 1 0">
        appendReference("transformsR", "Transform", "TransformR", moduleName)

        '    	<Script DEF="ModuleScript">
        '            <field accessType="outputOnly" name="module" type="SFNode"> 
        '                <Script USE="world"/>
        appendReference("modules", "Script", "Module", moduleName)

        '    	<Switch DEF="switch0">
        appendReference("switches", "Switch", "Switch", moduleName)

        '                    <PlaneSensor DEF="world_TXSensor">
        appendReference("planesTx", "PlaneSensor", "TXSensor", moduleName)

        '                    <PlaneSensor DEF="world_TYSensor">
        appendReference("planesTy", "PlaneSensor", "TYSensor", moduleName)

        '                    <PlaneSensor DEF="world_TZSensor">
        appendReference("planesTz", "PlaneSensor", "TZSensor", moduleName)

        '                    <CylinderSensor DEF="world_RYSensor" autoOffset="true" axisRotation="-1 0 0 0" diskAngle="-1.5707963267949" maxAngle="-1" minAngle="1" offset="1.5707963267949">
        appendReference("cylsRy", "CylinderSensor", "RYSensor", moduleName)

        ' Re-running analyse puts the new module at the end of the name and path lists.
        analyse()
        ' Only the folder is copied here; the changed document is not written until Save or
        ' SaveAs.
        copyDirectory(My.Computer.FileSystem.GetParentPath(filePath), My.Computer.FileSystem.GetParentPath(m_fileName) & "\..\" & parentDir)
    End Sub
    Public Sub createVehicle(ByVal vehicleId As String, ByVal filePath As String)
        ' Copies the folder the same way as createStatic and leaves the document untouched.
        copyDirectory(My.Computer.FileSystem.GetParentPath(filePath), My.Computer.FileSystem.GetParentPath(m_fileName) & "\..\" & My.Computer.FileSystem.GetName(My.Computer.FileSystem.GetParentPath(filePath)))

    End Sub
    Private Sub appendReference(ByVal fieldName As String, ByVal nodeType As String, ByVal defPostFix As String, ByVal moduleName As String)
        ' Only the first field whose name matches gets the element; if no field matches, nothing
        ' is appended. Every field child must carry a name attribute, because GetNamedItem returns
        ' Nothing otherwise.
        Dim fields = m_moduleScript.SelectNodes("field")
        For i = 0 To fields.Count - 1
            If fields(i).Attributes.GetNamedItem("name").Value = fieldName Then
                Dim useAttr As XmlAttribute = m_document.CreateAttribute("USE")
                useAttr.Value = moduleName & defPostFix
                Dim xmlElem As XmlElement = m_document.CreateElement(nodeType)
                xmlElem.Attributes.Append(useAttr)
                fields(i).AppendChild(xmlElem)
                Exit For
            End If
        Next
    End Sub
    Private Sub copyDirectory(ByVal fromDir As String, ByVal toDir As String)
        ' The message box blocks until the user dismisses it, so the copy only starts afterwards.
        MsgBox("Copying directory from" & vbCrLf & "   " & fromDir & vbCrLf & "to" & vbCrLf & "   " & toDir)
        ' True overwrites files that already exist in the target folder.
        My.Computer.FileSystem.CopyDirectory(fromDir, toDir, True)
    End Sub

End Class
