Imports System.Xml

''' <summary>
''' The program's own settings beside the program: the schema of all settings files, the
''' first-start flag and the idle scene.
''' </summary>
Public Class OverallConfig
    Inherits ConfigFile

    ''' <summary>
    ''' Joined to the root path to give the default idle scene when the file has no IdleScene node.
    ''' </summary>
    Private Const IdleSceneFileName As String = "IdleScene.x3d"

    Private m_rootPath As String
    Private m_configFile As String
    Private m_schemaFile As String

    Private m_dependenciesChecked As Boolean
    Private m_idleScenePath As String

    ''' <summary>
    ''' The schema file is looked for beside the program, whatever the current directory is.
    ''' </summary>
    Public Sub New(ByVal rootPath As String, ByVal configFile As String, ByVal schemaFile As String)
        ' The schema path uses rootPath as given, while the config file path below uses the
        ' adjusted m_rootPath plus "\"; for example, rootPath C:\prog and schemaFile s.xsd give
        ' C:\prog\s.xsd.
        MyBase.New("", System.IO.Path.Combine(rootPath, schemaFile))
        m_rootPath = adjustPath(rootPath)
        m_configFile = configFile
        m_schemaFile = System.IO.Path.Combine(rootPath, schemaFile)

        ' Runs after m_rootPath is set, since the default idle scene path is built from it; these
        ' defaults stay for a file that won't load or lacks a node.
        setDefaultConfig()
        If Load(m_rootPath + "\" + m_configFile) Then
            getConfigFromDocu()
        End If

        ' A config that isNew still reports after the load is written beside the program at once.
        If isNew() Then
            SaveAs(m_rootPath + "\" + m_configFile)
        End If
    End Sub

    Private Sub setDefaultConfig()
        m_dependenciesChecked = False
        m_idleScenePath = m_rootPath + "\" + IdleSceneFileName
    End Sub

    Protected Overrides Sub createSpecificConfigFileInDocu()
        ' Gives the root an empty OverallConfig element, which setDependenciesChecked later
        ' appends to.
        Dim rootNode As XmlElement = getDocument().SelectSingleNode("LanvalioTrainsConfig")
        rootNode.AppendChild(getDocument().CreateElement("OverallConfig"))
    End Sub

    Private Sub getConfigFromDocu()
        Dim node As XmlNode

        node = getDocument().SelectSingleNode("LanvalioTrainsConfig/OverallConfig/DependenciesChecked")
        If node IsNot Nothing Then
            ' Only the exact text "true" counts; "True" or "1" read as False.
            m_dependenciesChecked = (node.InnerText = "true")
        End If
        node = getDocument().SelectSingleNode("LanvalioTrainsConfig/OverallConfig/IdleScene")
        If node IsNot Nothing Then
            ' The stored path is taken as written, without being joined to the root.
            m_idleScenePath = node.InnerText
        End If
    End Sub

    Public Function getSchemaFile() As String
        Return m_schemaFile
    End Function

    Public Function getDependenciesChecked() As Boolean
        Return m_dependenciesChecked
    End Function

    ''' <summary>
    ''' Stores the flag in the file at once, since nothing else saves the overall config.
    ''' </summary>
    Public Sub setDependenciesChecked()
        ' A second call does nothing and writes nothing.
        If Not m_dependenciesChecked Then
            m_dependenciesChecked = True
            Dim node As XmlNode = getDocument().SelectSingleNode("LanvalioTrainsConfig/OverallConfig/DependenciesChecked")
            If node Is Nothing Then
                ' A file that was read without this node gets it appended here.
                node = getDocument().SelectSingleNode("LanvalioTrainsConfig/OverallConfig").AppendChild( _
                            getDocument().CreateElement("DependenciesChecked"))
            End If
            node.InnerText = "true"
            setChanged()
            Save()
        End If
    End Sub

    Public Function getIdleScenePath() As String
        Return m_idleScenePath
    End Function
End Class
