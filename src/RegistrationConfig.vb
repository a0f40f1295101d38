Imports System
Imports System.Xml
Imports SrrCommon
Imports System.Windows.Forms

''' <summary>
''' Keeps a product registration record in an XML configuration file under a root folder, building
''' on ConfigFile, which holds the XML document and its loading and saving. The constructor installs
''' a Demo default record, loads the file and, when a RegistrationInfo section is present, replaces
''' the default with the stored ID1, ID2, Package and Key values. A document the base reports as new
''' is written out straight away. setRegistrationInfo swaps in a new record and mirrors it into the
''' document only when its key fits, and finish writes the document back.
''' </summary>
Public Class RegistrationConfig
    Inherits ConfigFile

    Private m_rootPath As String
    Private m_configFile As String

    'SRR Trains registration data
    Private m_registrationInfo As RegistrationInfo

    Public Sub New(ByVal rootPath As String, ByVal configFile As String, ByVal schemaFile As String)
        MyBase.New("", schemaFile)
        m_rootPath = adjustPath(rootPath)
        m_configFile = configFile

        ' The default is set before loading so that a missing or unreadable file, or one without a
        ' registration section, still leaves a usable Demo record.
        setDefaultConfig()
        ' When Load returns False, nothing is read and only the default record remains.
        If Load(m_rootPath + "\" + m_configFile) Then
            getConfigFromDocu()
        End If

        ' A new document is saved at once, so later runs find the file at this path.
        If isNew() Then
            SaveAs(m_rootPath + "\" + m_configFile)
        End If
    End Sub

    ''' <summary>
    ''' Builds the unregistered fallback record: "Demo" resolves to package index 0, and no key is
    ''' set, so the effective package stays Demo.
    ''' </summary>
    Private Sub setDefaultConfig()
        m_registrationInfo = New RegistrationInfo("Name", "Address", "Demo")

        'destroy installation if developer changes id
        Dim id As MD5 = New MD5
        ' getID hashes a fixed concatenation of RegistrationInfo constants, and that hash must
        ' equal the MD5 of this literal; otherwise construction stops here, before any file is
        ' read.
        If m_registrationInfo.getID() <> LCase(id.DigestStrToHexStr("+++")) Then
            Throw New System.Exception("Installation inconsistent")
        End If

    End Sub

    ''' <summary>
    ''' This override hook for ConfigFile adds an empty RegistrationConfig element under the
    ''' LanvalioTrainsConfig root, which is the section the reading and writing methods here look
    ''' in.
    ''' </summary>
    Protected Overrides Sub createSpecificConfigFileInDocu()
        createRegistrationConfig()
    End Sub

    Private Sub createRegistrationConfig()
        Dim registrationConfig As XmlElement
        ' SelectSingleNode returns Nothing when the root element is absent, and in that case
        ' AppendChild raises an exception.
        Dim rootNode As XmlElement = getDocument().SelectSingleNode("LanvalioTrainsConfig")
        registrationConfig = getDocument.CreateElement("RegistrationConfig")
        rootNode.AppendChild(registrationConfig)
    End Sub

    Private Sub getConfigFromDocu()
        Dim nl As XmlNodeList

        nl = getDocument().SelectNodes("LanvalioTrainsConfig/RegistrationConfig")
        ' Without a RegistrationConfig section, the Demo record from setDefaultConfig is kept.
        If nl.Count >= 1 Then
            getRegistrationInfoFromDocu()
        End If
    End Sub

    Private Sub getRegistrationInfoFromDocu()
        Dim nl As XmlNodeList
        Dim id1Node As XmlNode
        Dim id2Node As XmlNode
        Dim packageNode As XmlNode
        Dim keyNode As XmlNode

        Dim id1 As String
        Dim id2 As String
        Dim package As String
        Dim key As String

        nl = getDocument().SelectNodes("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo")
        ' Only a present RegistrationInfo replaces the default, and then each of ID1, ID2, Package
        ' and Key must exist with a first child node, or reading it raises an exception.
        If nl.Count >= 1 Then
            'get the settings
            id1Node = getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/ID1")
            id2Node = getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/ID2")
            packageNode = getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/Package")
            keyNode = getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/Key")

            id1 = id1Node.ChildNodes.Item(0).Value
            id2 = id2Node.ChildNodes.Item(0).Value
            package = packageNode.ChildNodes.Item(0).Value
            key = keyNode.ChildNodes.Item(0).Value

            ' Rebuilding the record and calling setKey rechecks the stored key, so a key that does
            ' not match gives package Demo while the stored IDs are still kept.
            m_registrationInfo = New RegistrationInfo(id1, id2, package)
            m_registrationInfo.setKey(key)
        End If
    End Sub

    Private Sub setRegistrationInfoInDocu()
        Dim nl As XmlNodeList
        Dim newSetting As XmlNode
        Dim root As XmlElement
        Dim node As XmlElement
        Dim content As XmlCharacterData

        If (m_registrationInfo.keyFits()) Then ' registration info in document only valid if key fits
            nl = getDocument().SelectNodes("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo")
            ' The first write creates RegistrationInfo with four text children, and later writes
            ' overwrite the existing text nodes in place, so the section never appears twice.
            If nl.Count = 0 Then
                ' include new settings
                root = getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig")

                newSetting = getDocument().CreateElement("RegistrationInfo")
                node = getDocument().CreateElement("ID1")
                content = getDocument().CreateTextNode(m_registrationInfo.getID1())
                root.AppendChild(newSetting)
                newSetting.AppendChild(node)
                node.AppendChild(content)
                node = getDocument().CreateElement("ID2")
                content = getDocument().CreateTextNode(m_registrationInfo.getID2())
                newSetting.AppendChild(node)
                node.AppendChild(content)
                node = getDocument().CreateElement("Package")
                content = getDocument().CreateTextNode(m_registrationInfo.getPackage())
                newSetting.AppendChild(node)
                node.AppendChild(content)
                node = getDocument().CreateElement("Key")
                content = getDocument().CreateTextNode(m_registrationInfo.getKey())
                newSetting.AppendChild(node)
                node.AppendChild(content)
            Else
                'modify the registration information
                getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/ID1").ChildNodes.Item(0).Value = m_registrationInfo.getID1()
                getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/ID2").ChildNodes.Item(0).Value = m_registrationInfo.getID2()
                getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/Package").ChildNodes.Item(0).Value = m_registrationInfo.getPackage()
                getDocument().SelectSingleNode("LanvalioTrainsConfig/RegistrationConfig/RegistrationInfo/Key").ChildNodes.Item(0).Value = m_registrationInfo.getKey()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Persists the document through the base Save, because changes made by setRegistrationInfo
    ''' stay in memory until this is called.
    ''' </summary>
    Public Sub finish()
        Save()
    End Sub

    Public Function getRegistrationInfo() As RegistrationInfo
        Return m_registrationInfo
    End Function

    ''' <summary>
    ''' Returns True only when the current key matches the hash of this record's IDs and requested
    ''' package.
    ''' </summary>
    Public Function isRegistered() As Boolean
        Return m_registrationInfo.keyFits()
    End Function

    ''' <summary>
    ''' until is matched against the package names, so an unknown value requests Demo. The in-memory
    ''' record is replaced even when the key does not fit, but the document changes only when it
    ''' does.
    ''' </summary>
    Public Sub setRegistrationInfo(ByVal id1 As String, ByVal id2 As String, ByVal until As String, ByVal key As String)
        m_registrationInfo = New RegistrationInfo(id1, id2, until)
        m_registrationInfo.setKey(key)
        setRegistrationInfoInDocu()
    End Sub
End Class
