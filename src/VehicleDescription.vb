Imports System.Xml
''' <summary>
''' This class provides access to all subnodes of a vehicle node that
''' is defined in the LayoutConfig file. 
''' The mandatory vehicle id as well as the class specific data is
''' created it not already available
''' </summary>
Public Class VehicleDescription
  Private m_vehicleId As String = ""
  Private m_filePath As String = ""
  Private m_vehicleIdNode As XmlElement
  Private m_filePathNode As XmlElement
  Private m_vehicle As XmlElement
  ''' <summary>
  ''' Will be used during new including predefinced values
  ''' </summary>
  ''' <param name="docu">The document root</param>
  ''' <param name="vehicleId">Taken from the browser's vehicle name</param>
  ''' <param name="filePath">Taken either from browser's file path 
  ''' or in case of a freehand created vehicle - ""</param>
  Public Sub New(ByVal docu As XmlDocument, ByVal vehicleId As String, ByVal filePath As String)
    ' VB string comparison treats Nothing as equal to "", so a Nothing id is rejected here too.
    If ( vehicleId = "") Then
      Throw New Exception("Cannot create a vehicle description with empty vehicle id")
    End If
    ' if there is no Vehicle section create it before adding a vehicle node
    If docu.SelectNodes("LanvalioTrainsConfig/LayoutConfig/Vehicles").Count = 0 Then
      ' LayoutConfig must already exist under LanvalioTrainsConfig. Only the Vehicles section is
      ' created on demand.
      docu.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig").AppendChild( _
                        docu.CreateElement("Vehicles"))
    End If
    ' create a new vehicle node
    m_vehicle = docu.CreateElement("Vehicle")
    m_vehicle.AppendChild(docu.CreateElement("VehicleId"))
    ' Item returns the first child named VehicleId, which here is the element just appended.
    m_vehicleIdNode = m_vehicle.Item("VehicleId")
    m_vehicleIdNode.AppendChild(docu.CreateTextNode(vehicleId))

    ' The new node has no FilePath yet, so this creates one with Url "C:\" and sets m_filePath to
    ' "C:\". The setFilePath call below then writes filePath only if it differs from "C:\".
    readVehicle(docu)
    m_vehicleId = vehicleId

    ' Connect vehicle node to document
    docu.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/Vehicles").AppendChild( _
      m_vehicle)
    ' add the file path. if it is NOT used by the dialog then
    ' the NULL string will be safed 
    setFilePath(docu, filePath)
  End Sub

  ''' <summary>
  ''' Will be used during re-opening. Existing subnodes of vehicle
  ''' will be read in
  ''' </summary>
  ''' <param name="docu">The document root</param>
  ''' <param name="vehicleNode">The node of the vehicle whose
  ''' subnodes shall be provided by this class</param>
  Public Sub New(ByVal docu As XmlDocument, ByVal vehicleNode As XmlNode)
    m_vehicle = vehicleNode
    m_vehicleIdNode = vehicleNode.SelectSingleNode("VehicleId")
    ' The existing node must hold a VehicleId element with a text child.
    m_vehicleId = m_vehicleIdNode.FirstChild.Value
    readVehicle(docu)
  End Sub

  ''' <summary>
  ''' Will read in all known sub nodes and missing mandatory sub nodes
  ''' </summary>
  ''' <param name="docu">The document root</param>
  Private Sub readVehicle(ByVal docu As XmlDocument)
    ' read all vehicle properties
    Dim elemList As XmlNodeList  ' child nodes of the vehicle
    Dim filePathFound As Boolean = False  ' file path node found?
    Dim count As Integer
    ' get the child list
    elemList = m_vehicle.ChildNodes
    ' check for existing FilePath node
    For count = 0 To elemList.Count - 1
      ' If several FilePath children exist, the last one found is kept in m_filePathNode.
      If (elemList.Item(count).Name = "FilePath") Then
        filePathFound = True   ' file path does yet exist
        m_filePathNode = elemList.Item(count)
      End If
    Next
    ' if file path is undefined, create the path node
    If Not filePathFound Then
      m_filePathNode = docu.CreateElement("FilePath")
      m_vehicle.AppendChild(m_filePathNode)
      m_filePathNode.AppendChild(docu.CreateElement("Url"))
      m_filePathNode.Item("Url").AppendChild(docu.CreateTextNode("C:\"))
    End If
    ' The path is the text of the first child of FilePath; an empty one gives "".
    m_filePath = m_filePathNode.FirstChild.InnerText
  End Sub

  Public Function getVehicleId() As String
    getVehicleId = m_vehicleId
  End Function

  ''' <summary>
  ''' Overwrite config  data of vehicle's file path in XML file
  ''' </summary>
  ''' <param name="docu">The document node</param>
  ''' <param name="filePath">file path of vehicle (NULL string if not defined)</param>
  ''' <returns>sucessful (true) change or not</returns>
  ''' <remarks>Could the path be defined on base of a relative pathname?
  ''' Perhaps this should be done by absolute pathname</remarks>
  Public Function setFilePath(ByVal docu As XmlDocument, ByVal filePath As String) As Boolean
    ' Returns True only when the path actually changed. An unchanged path leaves the XML
    ' untouched.
    setFilePath = False
    ' has the file path been changed?
    If Not m_filePath = filePath Then
      ' RemoveAll also drops attributes of FilePath. Afterwards it holds exactly one Url element.
      setFilePath = True
      m_filePath = filePath
      ' remove yet inserted children of file path
      m_vehicle.Item("FilePath").RemoveAll()
      ' create the text node for URL-node
      Dim textNode As XmlNode = docu.CreateTextNode(filePath)
      ' create the URL node
      Dim elem As XmlNode = docu.CreateElement("Url")
      ' insert the text node into the URL nod
      elem.AppendChild(textNode)
      ' add the URL node including its text node to the file path node
      m_vehicle.Item("FilePath").AppendChild(elem)
    End If
  End Function

  ''' <summary>
  ''' Read config data of vehicle's file path
  ''' </summary>
  ''' <returns>file path of vehicle (NULL string if not defined)</returns>
  ''' <remarks>Could the path be defined on base of a relative pathname?</remarks>
  Public Function getFilePath() As String
    getFilePath = m_filePath
  End Function

End Class
