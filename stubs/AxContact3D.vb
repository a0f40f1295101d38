' Stand-in for the X3D player control (AxContact3DLib.AxContact3D): it reads the scene's X3D file
' for the DEF names of its nodes, draws its url as text instead of rendering the scene, keeps the
' events sent to the scene, and lets a test or a try play the scene's part with sendEventOut.
Imports ContactComLib

Namespace Global.AxContact3DLib

    Public Class AxContact3D
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private m_url As String = ""
        Private m_nodes As New Dictionary(Of String, Node)

        ''' <summary>The events sent to the scene, as (node, event, value), in the order they came.</summary>
        Public ReadOnly eventsIn As New List(Of String())

        Public Property OcxState As AxHost.State

        ''' <summary>Setting the url loads that X3D file; a file that can't be read gives a scene
        ''' without nodes.</summary>
        Public Property url As String
            Get
                Return m_url
            End Get
            Set(ByVal value As String)
                m_url = value
                m_nodes = New Dictionary(Of String, Node)
                Try
                    Dim settings As New XmlReaderSettings
                    settings.DtdProcessing = DtdProcessing.Ignore
                    settings.XmlResolver = Nothing
                    settings.CloseInput = True
                    Using reader As XmlReader = XmlReader.Create(IO.File.OpenRead(value), settings)
                        Do While reader.Read()
                            If reader.NodeType = XmlNodeType.Element AndAlso reader.GetAttribute("DEF") IsNot Nothing Then
                                m_nodes(reader.GetAttribute("DEF")) = New Node
                            End If
                        Loop
                    End Using
                Catch ex As Exception
                    m_nodes.Clear()
                End Try
                Invalidate()
            End Set
        End Property

        ''' <summary>Throws for a name the scene lacks, as the player does.</summary>
        Public Function getNode(ByVal name As String) As Node
            If Not m_nodes.ContainsKey(name) Then
                Throw New ArgumentException("no node " & name & " in the scene")
            End If
            Return m_nodes(name)
        End Function

        Public Sub setNodeEventIn(ByVal nodeName As String, ByVal eventName As String, ByVal value As String)
            getNode(nodeName)
            eventsIn.Add(New String() {nodeName, eventName, value})
        End Sub

        ''' <summary>The value text last sent by that event out, "" before any.</summary>
        Public Function getNodeEventOut(ByVal nodeName As String, ByVal eventName As String) As String
            Return getNode(nodeName).getEventOut(eventName).m_value
        End Function

        ''' <summary>Plays the scene's part: the node's field sends the value, written as X3D writes
        ''' it, with the given X3D field type, to every observer advised on it.</summary>
        Public Sub sendEventOut(ByVal nodeName As String, ByVal fieldName As String, ByVal fieldType As String, ByVal valueText As String)
            getNode(nodeName).getEventOut(fieldName).send(fieldType, valueText)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawString(m_url, Font, Brushes.Black, ClientRectangle)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
