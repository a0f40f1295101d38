Imports System.Xml
''' <summary>
''' This class provides access to all subnodes of a module node that
''' is defined in the LayoutConfig file: its name, its file path and
''' its transformation
''' </summary>
Public Class ModuleDescription
  Private m_moduleName As String = ""
  Private m_filePath As String = ""
  Private m_module As XmlElement
  Private m_transform As XmlElement
  ''' <summary>
  ''' Will be used during new; the transformation starts with the defaults
  ''' of Transformation
  ''' </summary>
  ''' <param name="docu">The document root</param>
  ''' <param name="moduleName">The module's name in the main file</param>
  ''' <param name="filePath">The module's file path, "" if not known</param>
  Public Sub New(ByVal docu As XmlDocument, ByVal moduleName As String, ByVal filePath As String)
    If (moduleName = "") Then
      Throw New Exception("Cannot create a module description with empty module name")
    End If
    ' if there is no Modules section create it before adding a module node
    If docu.SelectNodes("LanvalioTrainsConfig/LayoutConfig/Modules").Count = 0 Then
      docu.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig").AppendChild( _
                        docu.CreateElement("Modules"))
    End If
    ' create a new module node
    m_module = docu.CreateElement("Module")
    m_module.AppendChild(docu.CreateElement("ModuleName")).InnerText = moduleName
    m_module.AppendChild(docu.CreateElement("FilePath")).AppendChild( _
      docu.CreateElement("Url")).InnerText = filePath
    m_module.AppendChild(docu.CreateElement("Transformation"))
    docu.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/Modules").AppendChild( _
      m_module)
    readModule()
    setTransform(New Transformation)
  End Sub

  ''' <summary>
  ''' Will be used during re-opening
  ''' </summary>
  ''' <param name="docu">The document root</param>
  ''' <param name="moduleNode">The node of the module</param>
  Public Sub New(ByVal docu As XmlDocument, ByVal moduleNode As XmlNode)
    m_module = moduleNode
    readModule()
  End Sub

  Private Sub readModule()
    m_moduleName = m_module.SelectSingleNode("ModuleName").InnerText
    m_filePath = m_module.SelectSingleNode("FilePath/Url").InnerText
    m_transform = m_module.SelectSingleNode("Transformation")
  End Sub

  Public Function getModuleName() As String
    getModuleName = m_moduleName
  End Function

  ''' <summary>
  ''' Overwrite the module's file path in the XML file
  ''' </summary>
  ''' <returns>sucessful (true) change or not</returns>
  Public Function setFilePath(ByVal docu As XmlDocument, ByVal filePath As String) As Boolean
    setFilePath = False
    If Not m_filePath = filePath Then
      setFilePath = True
      m_filePath = filePath
      m_module.SelectSingleNode("FilePath/Url").InnerText = filePath
    End If
  End Function

  ''' <summary>
  ''' Keep the eight values of the transformation in the module node
  ''' </summary>
  Public Sub setTransform(ByVal transf As Transformation)
    m_transform.SetAttribute("tX", transf.m_tX)
    m_transform.SetAttribute("tY", transf.m_tY)
    m_transform.SetAttribute("tZ", transf.m_tZ)
    m_transform.SetAttribute("rX", transf.m_rX)
    m_transform.SetAttribute("rY", transf.m_rY)
    m_transform.SetAttribute("rZ", transf.m_rZ)
    m_transform.SetAttribute("rAngle", transf.m_rAngle)
    m_transform.SetAttribute("scale", transf.m_scale)
  End Sub

  Public Function getTransform() As Transformation
    Dim transf As New Transformation
    transf.m_tX = m_transform.GetAttribute("tX")
    transf.m_tY = m_transform.GetAttribute("tY")
    transf.m_tZ = m_transform.GetAttribute("tZ")
    transf.m_rX = m_transform.GetAttribute("rX")
    transf.m_rY = m_transform.GetAttribute("rY")
    transf.m_rZ = m_transform.GetAttribute("rZ")
    transf.m_rAngle = m_transform.GetAttribute("rAngle")
    transf.m_scale = m_transform.GetAttribute("scale")
    Return transf
  End Function

  ''' <summary>
  ''' Take the module node out of the document
  ''' </summary>
  Public Sub removeModule(ByVal docu As XmlDocument)
    docu.SelectSingleNode("LanvalioTrainsConfig/LayoutConfig/Modules").RemoveChild(m_module)
  End Sub

End Class
