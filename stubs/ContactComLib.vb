' Stand-in for the X3D player control's COM library (ContactComLib): the scene's nodes and their
' event outs, with no rendering. Only the members that the test frame calls are here.

''' <summary>Receives the values that an event out sends.</summary>
Public Interface EventOutObserver
    Sub callback(ByVal value As EventOut, ByVal timeStamp As Double, ByVal userData As Object)
End Interface

''' <summary>A node of the scene, found by its DEF name.</summary>
Public Class Node
    Private m_eventOuts As New Dictionary(Of String, EventOut)

    ''' <summary>Gives the same event out each time for one field, so unAdvise undoes advise.</summary>
    Public Function getEventOut(ByVal name As String) As EventOut
        If Not m_eventOuts.ContainsKey(name) Then
            m_eventOuts.Add(name, New EventOut)
        End If
        Return m_eventOuts(name)
    End Function
End Class

''' <summary>An event out of a node: keeps its last value text and the observers advised on it.</summary>
Public Class EventOut
    Private m_observers As New List(Of KeyValuePair(Of EventOutObserver, Object))
    Friend m_value As String = ""

    Public Sub advise(ByVal observer As EventOutObserver, ByVal userData As Object)
        m_observers.Add(New KeyValuePair(Of EventOutObserver, Object)(observer, userData))
    End Sub

    Public Sub unAdvise(ByVal observer As EventOutObserver)
        m_observers.RemoveAll(Function(entry) entry.Key Is observer)
    End Sub

    ''' <summary>Stores the value and calls every observer with a typed event out of that value.</summary>
    Friend Sub send(ByVal fieldType As String, ByVal valueText As String)
        Dim value As EventOut = typed(fieldType, valueText)
        m_value = valueText
        Dim timeStamp As Double = (DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds
        For Each entry In m_observers.ToArray()
            entry.Key.callback(value, timeStamp, entry.Value)
        Next
    End Sub

    Private Shared Function typed(ByVal fieldType As String, ByVal valueText As String) As EventOut
        Select Case fieldType
            Case "SFBool" : Return New EventOutSFBool(valueText)
            Case "SFString" : Return New EventOutSFString(valueText)
            Case "SFInt32" : Return New EventOutSFInt32(valueText)
            Case "MFString" : Return New EventOutMFString(valueText)
            Case "MFInt32" : Return New EventOutMFInt32(valueText)
            Case "SFFloat" : Return New EventOutSFFloat(valueText)
            Case "SFVec3f" : Return New EventOutSFVec3f(valueText)
            Case "SFRotation" : Return New EventOutSFRotation(valueText)
        End Select
        Throw New ArgumentException("unknown field type " & fieldType)
    End Function

    ''' <summary>Splits a value into its numbers; X3D separates them by white space or commas.</summary>
    Protected Shared Function numbers(ByVal valueText As String) As String()
        Return valueText.Split(New Char() {" "c, ","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Class

Public Class EventOutSFBool
    Inherits EventOut
    Private m_bool As Boolean

    Public Sub New(ByVal valueText As String)
        m_bool = Boolean.Parse(valueText.Trim())
    End Sub

    Public Function getValue() As Boolean
        Return m_bool
    End Function
End Class

Public Class EventOutSFString
    Inherits EventOut
    Private m_string As String

    Public Sub New(ByVal valueText As String)
        m_string = valueText
    End Sub

    Public Function getValue() As String
        Return m_string
    End Function
End Class

Public Class EventOutSFInt32
    Inherits EventOut
    Private m_int As Integer

    Public Sub New(ByVal valueText As String)
        m_int = Integer.Parse(valueText.Trim(), Globalization.CultureInfo.InvariantCulture)
    End Sub

    Public Function getValue() As Integer
        Return m_int
    End Function
End Class

Public Class EventOutMFInt32
    Inherits EventOut
    Private m_ints As New List(Of Integer)

    Public Sub New(ByVal valueText As String)
        For Each number In numbers(valueText)
            m_ints.Add(Integer.Parse(number, Globalization.CultureInfo.InvariantCulture))
        Next
    End Sub

    Public Function getSize() As Integer
        Return m_ints.Count
    End Function

    Public Function get1Value(ByVal index As Integer) As Integer
        Return m_ints(index)
    End Function
End Class

''' <summary>MFString as X3D writes it: quoted strings, with \" and \\ inside them.</summary>
Public Class EventOutMFString
    Inherits EventOut
    Private m_strings As New List(Of String)

    Public Sub New(ByVal valueText As String)
        Dim i As Integer = 0
        Do While i < valueText.Length
            If valueText(i) = """"c Then
                Dim item As New System.Text.StringBuilder
                i += 1
                Do While i < valueText.Length AndAlso valueText(i) <> """"c
                    If valueText(i) = "\"c AndAlso i + 1 < valueText.Length Then
                        i += 1
                    End If
                    item.Append(valueText(i))
                    i += 1
                Loop
                m_strings.Add(item.ToString())
            End If
            i += 1
        Loop
    End Sub

    Public Function getSize() As Integer
        Return m_strings.Count
    End Function

    Public Function get1Value(ByVal index As Integer) As String
        Return m_strings(index)
    End Function
End Class

''' <summary>SFFloat, SFVec3f and SFRotation: their numbers, written back space-separated.</summary>
Public MustInherit Class EventOutFloats
    Inherits EventOut
    Private m_floats As New List(Of Single)

    Protected Sub New(ByVal valueText As String, ByVal count As Integer)
        For Each number In numbers(valueText)
            m_floats.Add(Single.Parse(number, Globalization.CultureInfo.InvariantCulture))
        Next
        If m_floats.Count <> count Then
            Throw New ArgumentException(Me.GetType().Name & " takes " & count & " numbers")
        End If
    End Sub

    Public Overrides Function ToString() As String
        Return String.Join(" ", m_floats.ConvertAll(Function(f) f.ToString("R", Globalization.CultureInfo.InvariantCulture)))
    End Function
End Class

Public Class EventOutSFFloat
    Inherits EventOutFloats

    Public Sub New(ByVal valueText As String)
        MyBase.New(valueText, 1)
    End Sub
End Class

Public Class EventOutSFVec3f
    Inherits EventOutFloats

    Public Sub New(ByVal valueText As String)
        MyBase.New(valueText, 3)
    End Sub
End Class

Public Class EventOutSFRotation
    Inherits EventOutFloats

    Public Sub New(ByVal valueText As String)
        MyBase.New(valueText, 4)
    End Sub
End Class
