Imports System.Xml
Imports System.Collections.Generic

''' <summary>
''' This class handles all logic for configuration of global layout and module 
''' config files; there should be only one object for all modules in a layout
''' </summary>
''' <remarks></remarks>
Public Class LayoutConfig
    Inherits ConfigFile

    Private m_rootPath As String = ""
    Private m_configFile As String = ""

    Private m_pathMainFile As String
    Private m_autoLoad As Boolean
    Private m_modules As List(Of ModuleDescription)

    Private m_vehicles As List(Of VehicleDescription)
    Private m_address As String
    Private m_port As String


    ''' <summary>
    ''' Starts with an empty file name; the defaults are set before reading, so tags missing from
    ''' the document keep them.
    ''' </summary>
    Public Sub New(ByVal schemaFile As String)
        MyBase.New("", schemaFile)
        setDefault()
        getConfigFromDocu()
    End Sub

    ''' <summary>
    ''' Corresponds to a fresh object created
    ''' </summary>
    Private Sub setDefault()
        m_pathMainFile = ""
        m_autoLoad = False
        m_address = "localhost"
        m_port = "12345"
    End Sub

    ''' <summary>
    ''' Set a new file name and save file  
    ''' </summary>
    ''' <param name="fileName">Name of new config file</param>
    ''' <remarks></remarks>
    Public Shadows Sub SaveAs(ByVal fileName As String)
        ' Root path and file name are updated before setMainFilePathInDocu so the main file is
        ' stored relative to the new location where possible.
        m_rootPath = adjustPath(My.Computer.FileSystem.GetParentPath(fileName))
        m_configFile = My.Computer.FileSystem.GetName(fileName)
        setMainFilePathInDocu()
        MyBase.SaveAs(fileName)
    End Sub

    ''' <summary>
    ''' Load file
    ''' </summary>
    ''' <param name="fileName">Name of config file</param>
    ''' <returns>True if config file could be loaded successfully </returns>
    ''' <remarks></remarks>
    Public Shadows Function Load(ByVal fileName As String) As Boolean
        ' Fields change only after the base load succeeds; on failure the previous settings stay
        ' as they were.
        If MyBase.Load(fileName) Then
            ' The root path must be set before getConfigFromDocu, because a relative main file
            ' path is joined to it.
            m_rootPath = adjustPath(My.Computer.FileSystem.GetParentPath(fileName))
            m_configFile = My.Computer.FileSystem.GetName(fileName)
            ' Defaults are restored first so that values from a previously loaded file do not
            ' survive when the new file lacks a tag.
            setDefault()
            getConfigFromDocu()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Create specific and appropriate tags for this config file
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub createSpecificConfigFileInDocu()
        createLayoutConfig()
    End Sub

    Private Sub createLayoutConfig()
        Dim config As XmlElement
        Dim root As XmlElement

        ' LayoutConfig is appended below the LanvalioTrainsConfig root, and every XPath in this
        ' class relies on that path.
        root = getDocument().SelectSingleNode("LanvalioTrainsConfig")
        config = getDocument().CreateElement("LayoutConfig")
        root.AppendChild(config)
    End Sub

    Private Sub getConfigFromDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig")
        ' Modules, vehicles and the other settings are read only when a LayoutConfig element
        ' exists; otherwise the lists are not rebuilt.
        If (list.Count >= 1) Then
            getMainFilePathFromDocu()
            getAutoLoadFromDocu()
            getModulesFromDocu()
            getVehiclesFromDocu()
            getMUFromDocu()
        End If
    End Sub

    Private Sub getMainFilePathFromDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/MainFile")
        If (list.Count >= 1) Then
            list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/MainFile/RelativePath")
            ' Exactly one RelativePath element wins; otherwise AbsolutePath is read. With
            ' m_rootPath "C:\Layouts" and RelativePath "main.xml" the result is
            ' "C:\Layouts\main.xml".
            If (list.Count = 1) Then
                Dim entry As XmlNode = list.Item(0)
                ' Only an element with a single child node is taken; an empty element leaves the
                ' default empty path.
                If (entry.ChildNodes.Count = 1) Then
                    m_pathMainFile = m_rootPath & "\" & entry.ChildNodes.Item(0).Value
                End If
            Else
                Dim entry As XmlNode = getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/MainFile/AbsolutePath")
                If (entry.ChildNodes.Count = 1) Then
                    m_pathMainFile = entry.ChildNodes.Item(0).Value
                End If
            End If
        End If
    End Sub

    Private Sub getAutoLoadFromDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/AutoLoad")
        If (list.Count >= 1) Then
            Dim entry As XmlNode = list.Item(0)
            If (entry.ChildNodes.Count = 1) Then
                ' Only the exact lowercase text "true" gives True; "True" or "1" read as False.
                m_autoLoad = (entry.ChildNodes.Item(0).Value = "true")
            End If
        End If
    End Sub

    Private Sub getModulesFromDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/Modules/Module")
        m_modules = New List(Of ModuleDescription)
        Dim i As Integer
        For i = 0 To list.Count - 1
            m_modules.Add(New ModuleDescription(getDocument, list.Item(i)))
        Next
        ' findModule returns the first match, so a repeated name yields an earlier index. For
        ' names A, B, A the check at i = 2 gets 0 and throws.
        For i = 0 To m_modules.Count - 1
            If Not (findModule(m_modules.Item(i).getModuleName) = i) Then
                Throw New Exception("Multiple Occurrence of Module Name in Config File")
            End If
        Next
    End Sub

    Private Sub getVehiclesFromDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/Vehicles/Vehicle")
        m_vehicles = New List(Of VehicleDescription)
        Dim i As Integer
        For i = 0 To list.Count - 1
            m_vehicles.Add(New VehicleDescription(getDocument(), list.Item(i)))
        Next
        ' Same duplicate rule as for modules: a vehicle ID that appears twice makes loading throw.
        For i = 0 To m_vehicles.Count - 1
            If Not (findVehicle(m_vehicles.Item(i).getVehicleId) = i) Then
                Throw New Exception("Multiple Occurrence of Vehicle ID in Config File")
            End If
        Next
    End Sub


    ''' <summary>
    ''' Finds module name in m_modules
    ''' </summary>
    ''' <returns>index in m_modules if found or -1 if not</returns>
    ''' <remarks></remarks>
    Private Function findModule(ByVal moduleName As String) As Integer
        Dim i As Integer = 0
        Dim found As Boolean = False
        Do While ((i < m_modules.Count) And Not found)
            If (moduleName = m_modules.Item(i).getModuleName) Then
                found = True
            Else
                i = i + 1
            End If
        Loop
        If found Then
            Return i
        End If

        Return -1
    End Function


    ''' <summary>
    ''' Finds vehicle id in m_vehicles
    ''' </summary>
    ''' <returns>index in m_vehicles if found or -1 if not</returns>
    ''' <remarks></remarks>
    Private Function findVehicle(ByVal vehicleId As String) As Integer
        Dim i As Integer = 0
        Dim found As Boolean = False
        Do While ((i < m_vehicles.Count) And Not found)
            If (vehicleId = m_vehicles.Item(i).getVehicleId) Then
                found = True
            Else
                i = i + 1
            End If
        Loop
        If found Then
            Return i
        End If

        Return -1
    End Function

    Public Function moduleExists(ByVal moduleName As String) As Boolean
        Return findModule(moduleName) >= 0
    End Function

    Public Function vehicleExists(ByVal vehicleId As String) As Boolean
        Return findVehicle(vehicleId) >= 0
    End Function

    Private Sub getMUFromDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/MUinfo")
        If (list.Count >= 1) Then
            ' When MUinfo exists, both Address and Port are expected; an empty one gives "".
            m_address = getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/MUinfo/Address").InnerText
            m_port = getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/MUinfo/Port").InnerText
        End If
    End Sub

    Private Sub setMainFilePathInDocu()
        Dim pathString As String

        If Not (m_pathMainFile = "") Then
            ' Stored relative only when a root path is known and the main path lies below it.
            Dim relative As Boolean = If(m_rootPath = "", False, m_pathMainFile.StartsWith(m_rootPath & "\") Or m_pathMainFile.StartsWith(m_rootPath & "/"))
            If (relative) Then
                ' Skips the root plus its separator. Root "C:\Layouts" (10 chars) and
                ' "C:\Layouts\main.xml" give "main.xml".
                pathString = m_pathMainFile.Substring(m_rootPath.Length + 1)
            Else
                pathString = m_pathMainFile
            End If

            SavePathInDocu("LanvalioTrainsConfig/LayoutConfig", "MainFile", relative, pathString)
        End If
    End Sub

    Private Sub setAutoLoadInDocu()
        Dim autoLoadStr As String
        Dim list As XmlNodeList

        If m_autoLoad Then
            autoLoadStr = "true"
        Else
            autoLoadStr = "false"
        End If

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/AutoLoad")
        ' The AutoLoad element is created on the first write; after that the text of its first
        ' child is overwritten.
        If list.Count = 0 Then
            Dim configNode As XmlElement = getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig")
            Dim autoLoadNode As XmlElement = getDocument.CreateElement("AutoLoad")
            Dim autoLoadTextNode As XmlCharacterData = getDocument.CreateTextNode(autoLoadStr)
            autoLoadNode.AppendChild(autoLoadTextNode)
            configNode.AppendChild(autoLoadNode)
        Else
            list.Item(0).ChildNodes.Item(0).Value = autoLoadStr
        End If

    End Sub

    Private Sub setMUInDocu()
        Dim list As XmlNodeList

        list = getDocument.SelectNodes("LanvalioTrainsConfig/LayoutConfig/MUinfo")
        ' MUinfo with Address and Port is created on the first write; later writes replace the
        ' existing texts.
        If (list.Count = 0) Then
            Dim configNode As XmlElement = getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig")
            Dim MUNode As XmlElement = getDocument.CreateElement("MUinfo")
            Dim addressNode As XmlElement = getDocument.CreateElement("Address")
            Dim portNode As XmlElement = getDocument.CreateElement("Port")
            Dim addressTextNode As XmlText = getDocument.CreateTextNode(m_address)
            Dim portTextNode As XmlText = getDocument.CreateTextNode(m_port)
            addressNode.AppendChild(addressTextNode)
            portNode.AppendChild(portTextNode)
            MUNode.AppendChild(addressNode)
            MUNode.AppendChild(portNode)
            configNode.AppendChild(MUNode)
        Else
            getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/MUinfo/Address").InnerText = m_address
            getDocument.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/MUinfo/Port").InnerText = m_port
        End If
    End Sub

    ''' <summary>
    ''' Get current main file path
    ''' </summary>
    ''' <returns>Current main file path</returns>
    ''' <remarks></remarks>
    Public Function getMainFilePath() As String
        Return m_pathMainFile
    End Function

    ''' <summary>
    ''' Set a new main file path
    ''' </summary>
    ''' <param name="mf">Name and path of new main file</param>
    ''' <remarks></remarks>
    Public Sub setMainFilePath(ByVal mf As String)
        ' The changed flag is set only on a real difference, but the document is rewritten in
        ' every case.
        If Not (mf = m_pathMainFile) Then
            setChanged()
        End If
        ' no test if the file exists
        m_pathMainFile = mf
        setMainFilePathInDocu()
    End Sub

    ''' <summary>
    ''' Get autoLoad value
    ''' </summary>
    ''' <returns>Auto Load value</returns>
    ''' <remarks></remarks>
    Public Function getAutoLoad() As Boolean
        Return m_autoLoad
    End Function

    ''' <summary>
    ''' Set a new value for AutoLoad
    ''' </summary>
    ''' <param name="val">New autoLoad value</param>
    ''' <remarks></remarks>
    Public Sub setAutoLoad(ByVal val As Boolean)
        If Not (m_autoLoad = val) Then
            setChanged()
        End If

        m_autoLoad = val
        setAutoLoadInDocu()
    End Sub

    Public Sub setMU(ByVal address As String, ByVal port As String)
        ' A change of either address or port marks the config as changed.
        If Not (m_address = address) Or Not (m_port = port) Then
            setChanged()
        End If

        m_address = address
        m_port = port
        setMUInDocu()
    End Sub

    Public Function getAddress() As String
        Return m_address
    End Function

    Public Function getPort() As String
        Return m_port
    End Function

    ''' <summary>
    ''' Add a module with name moduleName and filePath filePath to config;
    ''' If a module with moduleName exists already, file path is changed only
    ''' </summary>
    ''' <param name="moduleName"></param>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Public Sub addModule(ByVal moduleName As String, ByVal filePath As String)
        ' For an existing name only the path is updated, and the changed flag is set only if that
        ' update reports a change.
        Dim index As Integer = findModule(moduleName)
        If index < 0 Then
            m_modules.Add(New ModuleDescription(getDocument(), moduleName, filePath))
            setChanged()
        Else
            setFilePath(moduleName, filePath)
        End If
    End Sub

    ''' <summary>
    ''' Set a new file path
    ''' </summary>
    ''' <param name="moduleName"></param>
    ''' <param name="filePath">path must be an existing file; won't be changed if it's empty</param>
    ''' <remarks></remarks>
    Public Sub setFilePath(ByVal moduleName As String, ByVal filePath As String)
        Dim index As Integer
        ' An empty path is ignored, and so is a module name that is not found.
        If filePath = "" Then
            Return
        End If
        index = findModule(moduleName)
        If index >= 0 Then
            If m_modules.Item(index).setFilePath(getDocument(), filePath) Then
                setChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set a new module transformation
    ''' </summary>
    ''' <param name="moduleName"></param>
    ''' <param name="transf">a transformation object</param>
    ''' <remarks></remarks>
    Public Sub setTransform(ByVal moduleName As String, ByVal transf As Transformation)
        Dim index As Integer
        index = findModule(moduleName)
        If index >= 0 Then
            m_modules.Item(index).setTransform(transf)
            ' Marks the config as changed on every call, even when the transformation is the same.
            setChanged()
        End If
    End Sub

    ''' <summary>
    ''' Returns module transformation
    ''' </summary>
    ''' <param name="moduleName"></param>
    ''' <returns>transformation object if available otherwise null</returns>
    ''' <remarks></remarks>
    Public Function getTransform(ByVal moduleName As String) As Transformation
        Dim index As Integer
        index = findModule(moduleName)
        If index >= 0 Then
            Return m_modules.Item(index).getTransform
        End If

        ' Unknown module names give Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Remove all unknown modules from configuration
    ''' </summary>
    ''' <param name="knownModules">List of known modules</param>
    ''' <remarks></remarks>
    Public Sub removeUnknownModules(ByVal knownModules As List(Of String))
        Dim i As Integer = 0
        ' The index advances only for kept modules, because RemoveAt shifts the following items
        ' down by one.
        While (i < m_modules.Count)
            Dim moduleName As String
            moduleName = m_modules.Item(i).getModuleName
            Dim found As Boolean = False
            Dim j As Integer
            For j = 0 To knownModules.Count - 1
                If (knownModules.Item(j) = moduleName) Then
                    found = True
                End If
            Next
            If found Then
                i = i + 1
            Else
                ' The XML entry is removed while the description is still in the list; the list
                ' entry is dropped after it.
                m_modules.Item(i).removeModule(getDocument)
                m_modules.RemoveAt(i)
            End If
        End While
    End Sub

    ''' <summary>
    ''' Returns list of known modules
    ''' </summary>
    ''' <returns>List of Strings with module names</returns>
    ''' <remarks></remarks>
    Public Function getModuleNames() As List(Of String)
        ' A new list is built, so the caller can change it without affecting m_modules.
        Dim list As New List(Of String)
        For i As Integer = 0 To m_modules.Count - 1
            list.Add(m_modules.Item(i).getModuleName)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Add a vehicle with vehicle Id vehicleId and filePath filePath to config; if a vehicle with
    ''' vehicleId exists already, file path is changed only
    ''' </summary>
    ''' <param name="vehicleId"></param>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Public Sub addVehicle(ByVal vehicleId As String, ByVal filePath As String)
        ' Vehicle IDs follow the same rule as module names: an existing ID only gets its path
        ' updated.
        Dim index As Integer = findVehicle(vehicleId)
        If index < 0 Then
            m_vehicles.Add(New VehicleDescription(getDocument(), vehicleId, filePath))
            setChanged()
        Else
            setVehicleFilePath(vehicleId, filePath)
        End If

    End Sub

    ''' <summary>
    ''' Set a new file path
    ''' </summary>
    ''' <param name="vehicleId"></param>
    ''' <param name="filePath">path must be an existing file; won't be changed if it's empty</param>
    ''' <remarks></remarks>
    Public Sub setVehicleFilePath(ByVal vehicleId As String, ByVal filePath As String)
        Dim index As Integer
        ' An empty path is ignored, and so is an unknown vehicle ID.
        If filePath = "" Then
            Return
        End If
        index = findVehicle(vehicleId)
        If index >= 0 Then
            If m_vehicles.Item(index).setFilePath(getDocument(), filePath) Then
                setChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns list of known vehicles
    ''' </summary>
    ''' <returns>List of Strings with vehicle Ids</returns>
    ''' <remarks></remarks>
    Public Function getVehicleIds() As List(Of String)
        Dim list As New List(Of String)
        For i As Integer = 0 To m_vehicles.Count - 1
            list.Add(m_vehicles.Item(i).getVehicleId)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Returns vehicle file path
    ''' </summary>
    ''' <param name="vehicleId"></param>
    ''' <returns>path if available otherwise null</returns>
    ''' <remarks></remarks>
    Public Function getVehicleFilePath(ByVal vehicleId As String) As String
        Dim index As Integer
        index = findVehicle(vehicleId)
        If index >= 0 Then
            Return m_vehicles.Item(index).getFilePath
        End If

        ' Unknown vehicle IDs give Nothing.
        Return Nothing
    End Function

End Class
