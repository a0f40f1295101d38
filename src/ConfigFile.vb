#Region "Imports"

Imports System.Xml
Imports System.Xml.Schema

#End Region

''' <summary>
''' Base for schema-bound XML settings: holds one XmlDocument, tracks its file name and a change
''' flag, and lets derived classes build the specific content.
''' </summary>
Public MustInherit Class ConfigFile

#Region "Member variables"

	Private m_fileName As String = ""
	Private m_changed As Boolean = False
	Private m_xmlNs As String
	Private m_schemaFile As String
	Private m_document As XmlDocument

	' specific functionality: has to be implemented in derived classes
	Protected MustOverride Sub createSpecificConfigFileInDocu()

#End Region

#Region "Con- and Destructors"

	''' <summary>
	''' Con- and Destructors
	''' </summary>
	''' <param name="xmlNs">specify namespace</param>
	''' <param name="schemaFile">location of xsd as string</param>
	''' <remarks></remarks>
	Public Sub New(ByVal xmlNs As String, ByVal schemaFile As String)
		' Namespace and schema file must be set before newDocument, which reads both to load the
		' schema.
		m_xmlNs = xmlNs
		m_schemaFile = schemaFile
		m_document = newDocument()
		' This calls the derived override from inside the base constructor, so the derived
		' constructor has not run yet and its fields are not set.
		createConfigFileInDocu()
		' basic validation
		validate(m_document)
	End Sub

#End Region

#Region "Basic I/O Functionality"

	''' <summary>
	'''  creates document member
	'''  - XmlDocument needs to contain the schema in order to be allowed creating tags
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function newDocument() As XmlDocument

		Dim configDoc As XmlDocument
		' point to schema
		Dim configSchema As New XmlSchemaSet()
		' Loads the schema file at once, so a missing or invalid schema makes construction and
		' Load fail.
		configSchema.Add(m_xmlNs, m_schemaFile)
		' create doc
		configDoc = New XmlDocument
		' add schema and return
		configDoc.Schemas = configSchema
		Return configDoc

	End Function

	''' <summary>
	''' basic validation function
	'''  - throws exception if anything is wrong.
	''' </summary>
	''' <param name="theDocu">document to validate</param>
	''' <remarks></remarks>
	Private Sub validate(ByVal theDocu As XmlDocument)
		' The handler throws on the first warning or error, so any finding aborts validation with
		' an exception.
		theDocu.Validate(AddressOf ValidationEventHandler)
	End Sub

	''' <summary>
	'''  load from file and validate as good as possible
	'''  - initially intended to validate if the document is new or
	'''  modified at creation but not saved (returns false in this
	'''  case), but that was replaced by an internal state
	'''  - however if the resulting document is new or with unsaved changes
	'''  then a 'false' will be returned to be able to react correspondingly
	'''  depending on how this function is used.
	''' </summary>
	''' <param name="fileName">s.a.</param>
	''' <returns>false if no new data (modified or new file)</returns>
	''' <remarks></remarks>
	Public Function Load(ByVal fileName As String) As Boolean

		Try

			Dim doc As XmlDocument
			Dim xmlReader As XmlReader
			Dim xmlSettings As New XmlReaderSettings

			xmlSettings.Schemas.Add(m_xmlNs, m_schemaFile)
			AddHandler xmlSettings.ValidationEventHandler, AddressOf ValidationEventHandler
			xmlSettings.ValidationFlags = xmlSettings.ValidationFlags Or XmlSchemaValidationFlags.ReportValidationWarnings
			xmlSettings.ValidationType = ValidationType.Schema
			' Members are assigned only after doc.Load succeeds, so a failed load keeps the
			' previous document, file name and change flag.
			xmlReader = XmlReader.Create(fileName, xmlSettings)
			Using xmlReader
				' create doc
				doc = newDocument()
				doc.Load(xmlReader)
			End Using
            m_document = doc

            ' set file name
            m_fileName = fileName
            ' A freshly loaded document counts as unchanged.
            m_changed = False

            Load = True

		Catch tmpXmlExc As XmlException
			' Every failure only returns False; the error detail is discarded.
			Load = False
		Catch tmpXmlSchemaExc As XmlSchemaValidationException
			Load = False
		Catch tmpExc As Exception
			Load = False
		End Try

	End Function

	''' <summary>
	'''  save existing file
	'''  - if new / with changes / unsaved: use save-as function
	'''      - if new or with unsaved changes show msgbox
	'''  - if recently opened: validate and save
	''' </summary>
	Public Sub Save()

		' Without a file name nothing is written; the user gets a message and must use SaveAs.
		If Not isNew() Then

			Try

				' basic validation
				validate(m_document)
				' write to file
				m_document.Save(m_fileName)
				' The flag is cleared only after a successful write; on failure it keeps its
				' value.
				m_changed = False

			Catch tmpXmlExc As XmlException
				MsgBox("when saving config file: XmlException: " & tmpXmlExc.Message, vbInformation)
			Catch tmpXmlSchemaExc As System.Xml.Schema.XmlSchemaValidationException
				MsgBox("when saving config file: XmlSchemaValidationException: " & tmpXmlSchemaExc.Message, vbInformation)
			Catch tmpExc As Exception
				MsgBox("when saving config file: Exception: " & tmpExc.Message, vbInformation)
			End Try

		Else

			MsgBox("cannot save file without name, please ""save as""")

		End If
	End Sub

	''' <summary>
	''' - save new file
	'''  - with new name etc.
	'''  - validates as well (particularly just created but unchanged files)
	''' </summary>
	Public Sub SaveAs(ByVal fileName As String)

		' set file name
		m_fileName = fileName
		' The name is assigned before the attempt, so a failed save still leaves the new name in
		' place and later Save calls target it.
		Try

			' basic validation
			validate(m_document)
			' write to file
			m_document.Save(m_fileName)
			m_changed = False

		Catch tmpXmlExc As XmlException
			MsgBox("when saving config file: XmlException: " & tmpXmlExc.Message, vbInformation)
		Catch tmpXmlSchemaExc As System.Xml.Schema.XmlSchemaValidationException
			MsgBox("when saving config file: XmlSchemaValidationException: " & tmpXmlSchemaExc.Message, vbInformation)
		Catch tmpExc As Exception
			MsgBox("when saving config file: Exception: " & tmpExc.Message, vbInformation)
		End Try

	End Sub

	''' <summary>
	'''  handle validation events, 
	'''  throw exception in case of an error
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="args"></param>
	Private Sub ValidationEventHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
		' Warnings are treated like errors: both are printed and then thrown.
		If (args.Severity = XmlSeverityType.Warning) Then
			Console.Write(vbCrLf & "WARNING: ")
		ElseIf (args.Severity = XmlSeverityType.Error) Then
			Console.Write(vbCrLf & "ERROR: ")
		End If
		Console.WriteLine(args.Message)
		Throw New System.Xml.Schema.XmlSchemaValidationException(args.Message)
	End Sub

#End Region

#Region "XML-related functions"

	''' <summary>
	'''  create basic xml file
	''' </summary>
	''' <remarks></remarks>
	Private Sub createConfigFileInDocu()
		' create document
		m_document.AppendChild(m_document.CreateElement("LanvalioTrainsConfig"))
		' The root element exists before the derived method runs, so it can append under it.
		createSpecificConfigFileInDocu()
	End Sub

	''' <summary>
	'''  get configured document
	''' </summary>
	''' <remarks></remarks>
	Protected Function getDocument() As XmlDocument
		' Returns the live document, not a copy; edits through it change what Save writes and
		' should be followed by setChanged.
		getDocument = m_document
	End Function

#End Region

#Region "State-related functions"

	''' <summary>
	'''  determine new document from external
	'''  - returns true if no file name is available
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function isNew() As Boolean
		' Only a successful Load or a SaveAs gives the document a name.
		Return m_fileName = ""
	End Function

	''' <summary>
	'''  document changed
	'''  - set if document has potentially been adjusted
	'''  - not checked if m_document has indeed been adjusted
	''' </summary>
	''' <remarks></remarks>
	Protected Sub setChanged()
		' Only a flag; derived classes must call this after editing, since nothing else sets it.
		m_changed = True
	End Sub

	''' <summary>
	'''  checks if document has been modified/was recently created
	'''  - uses m_changed, which is initialized to false and set to true
	'''    in all procedures that possibly modify the document output.
	'''    - set back when writing
	''' </summary>
	''' <remarks></remarks>
	Public Function isChanged() As Boolean
		' A newly constructed document reports False although it was never saved.
		Return m_changed
	End Function

#End Region

#Region "General functions (String function, XML support functions)"

	''' <summary>
	'''  adjust path to avoid a "\" or "/" at end of the string
	''' </summary>
	''' <param name="inPath">path as string</param>
	''' <returns>string: string representing normalized inPath</returns>
	''' <remarks>
	'''   - often the comboBoxes only return a path with "\" at the end, not a nice but possible solution
	'''   - we will put the ' inPath.EndsWith("\") | inPath.EndsWith("/") ' condition into one procedure :)
	''' </remarks>
	Protected Function adjustPath(ByVal inPath As String) As String
		' inPath must be non-empty, otherwise indexing the last char throws; only one trailing
		' separator is removed, e.g. "C:\data\" gives "C:\data" and "C:\data\\" gives "C:\data\".
		Dim pathString As String
		Dim lastChar As Char
		' check last char, take all - last char if last char is "\" or "/"
		lastChar = inPath(inPath.Length - 1)
		If lastChar = "\" Or lastChar = "/" Then
			pathString = inPath.Substring(0, inPath.Length - 1)
		Else
			pathString = inPath
		End If
		Return pathString
	End Function

	''' <summary>
	'''  save path
	'''  - performs all necessary checks and possibly transformations
	'''  - ultimately required: 
	'''     - check if node for path exists already
	'''     - if it exists already then check if entry has to be set to relative or absolute
	'''     - if path has to be changed then do it and otherwise go on
	'''  WARNING: for use within ConfigFile-derived classes only
	''' </summary>
	''' <param name="parentId">string: id that addresses the parent of the node to be written/checked (e.g. "Station")</param>
	''' <param name="nodeId">string: id that addresses node to be written/checked (e.g. "MAIMotionProtocols")</param>
	''' <param name="relflag">boolean: true: relative path, false: absolute path</param>
	''' <param name="pathString">string: path string to be written</param>
	''' <remarks></remarks>
	Protected Sub SavePathInDocu(ByVal parentId As String, _
								 ByVal nodeId As String, _
								 ByVal relflag As Boolean, _
								 ByVal pathString As String)

		' obtain all possibly relevant nodes.
		Dim pathNodes As XmlNodeList = m_document.SelectNodes(parentId & "/" + nodeId)
		' parentId and nodeId are XPath steps and only the first match is handled; an existing
		' node must have at least one child, since the checks below read it untested.
		If (pathNodes.Count = 0) Then
			' if no node for the path exists
			'   - create it and append it to the existing parent to ensure consistent structure
			' obtain the parent node.
			Dim parentNode As XmlElement = m_document.SelectSingleNode(parentId)
			' create element
			Dim pathElement As XmlElement = m_document.CreateElement(nodeId)
			' create the sub-element with the information required and within that the relative or absolute path
			' - create a relative or absolute path node
			Dim relativeOrAbsolutePathElement As XmlElement
			If relflag Then
				relativeOrAbsolutePathElement = m_document.CreateElement("RelativePath")
			Else
				relativeOrAbsolutePathElement = m_document.CreateElement("AbsolutePath")
			End If
			' - create the path text node that contains the path and set it
			Dim pathTextNode As XmlCharacterData = m_document.CreateTextNode(pathString)
			' - create the following structure step by step:
			'   - append the text node to the path node
			'   - append the path node to "pathElement"
			'   - append "pathElement" to "parentNode"
			relativeOrAbsolutePathElement.AppendChild(pathTextNode)
			pathElement.AppendChild(relativeOrAbsolutePathElement)
			' The parent must exist: SelectSingleNode returns Nothing otherwise and this append
			' throws.
			parentNode.AppendChild(pathElement)

		ElseIf (pathNodes.Item(0).ChildNodes.Item(0).Name = "RelativePath") = relflag Then
			' if the node exists AND has the right structure
			'   - check if value has to be written...
			'   - check if the path node is 1 (has value) or 0 (is empty)
			If pathNodes.Item(0).ChildNodes.Item(0).ChildNodes.Count = 1 Then
				'     - if 1: only write the value
				pathNodes.Item(0).ChildNodes.Item(0).ChildNodes.Item(0).Value = pathString
			ElseIf pathNodes.Item(0).ChildNodes.Item(0).ChildNodes.Count = 0 Then
				'     - if 0: append a value
				Dim pathTextNode As XmlCharacterData = m_document.CreateTextNode(pathString)
				' With more than one child node neither branch runs and the stored value is left
				' as it was.
				pathNodes.Item(0).ChildNodes.Item(0).AppendChild(pathTextNode)
			End If

		Else
			' if the node exists but has the wrong structure
			'   - remove all and then fall back to the situation above
			pathNodes.Item(0).ChildNodes.Item(0).RemoveAll()
			' RemoveAll drops children and attributes, leaving the node empty so exactly one path
			' element is added below.
			pathNodes.Item(0).RemoveAll()
			' create a relative or absolute path node
			Dim relativeOrAbsolutePathElement As XmlElement
			If relflag Then
				relativeOrAbsolutePathElement = m_document.CreateElement("RelativePath")
			Else
				relativeOrAbsolutePathElement = m_document.CreateElement("AbsolutePath")
			End If
			' - create the path text node that contains the path and set it
			Dim pathTextNode As XmlCharacterData = m_document.CreateTextNode(pathString)
			relativeOrAbsolutePathElement.AppendChild(pathTextNode)
			' Ends with the same structure the new-node branch builds.
			pathNodes.Item(0).AppendChild(relativeOrAbsolutePathElement)
		End If

	End Sub

#End Region

End Class
