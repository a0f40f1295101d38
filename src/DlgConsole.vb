' Shows a console response in a text box, or uses it to refill one of the parent form's three
' console combo boxes. setWait switches to waiting state, so the next handleConsoleResponse call
' lists the response lines and re-enables OK. In any other state the response is filtered and
' added to a combo chosen by the depth of requestString. setLevel must therefore run before a
' response that arrives outside waiting state.
Imports ContactComLib


Public Class DlgConsole

    Const StateOff = 0
    Const StateOn = 1
    Dim state As Integer = StateOff
    Dim requestString As String

    Dim m_parent As PlayFrm

    Public Sub New(ByVal parent As PlayFrm)
        MyBase.New()
        m_parent = parent


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only Cancel is enabled until the response arrives and handleConsoleResponse clears the
    ''' state.
    ''' </summary>
    Public Sub setWait()
        OK_Button.Enabled = False
        Cancel_Button.Enabled = True
        Txt_ConsoleResponse.Text = "please wait for console response..."
        state = StateOn
    End Sub

    ''' <summary>
    ''' The request path sets the combo level. An empty reqString gives "*", and "abc" gives
    ''' "*-abc".
    ''' </summary>
    Public Sub setLevel(ByVal reqString As String)
        If reqString = "" Then
            requestString = "*"
        Else
            requestString = "*" + "-" + reqString
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The state decides the branch. When waiting, the response is shown as text. Otherwise it
    ''' refills a combo.
    ''' </summary>
    Public Sub handleConsoleResponse(ByVal consoleResponse As EventOutMFString)
        If state = StateOn Then
            state = StateOff
            OK_Button.Enabled = True
            Cancel_Button.Enabled = False

            Dim responseText As String
            Txt_ConsoleResponse.Text = ""

            responseText = ""

            Dim i As Integer

            ' Each value is followed by CRLF, so "a","b" becomes "a", CRLF, "b", CRLF.
            For i = 0 To consoleResponse.getSize - 1
                responseText = responseText & consoleResponse.get1Value(i) & vbCrLf
            Next

            Txt_ConsoleResponse.Text = responseText


        Else
            'refresh the console combo boxes
            Dim consoleMods(-1) As String
            Dim countMods As Integer = 0
            Dim q As Integer
            Dim consoleLevel As Integer
            Dim tmpCombo As ComboBox

            If consoleResponse.getSize > 0 Then

                For q = 0 To consoleResponse.getSize - 1
                    ' Entries that contain "=" are dropped. The array grows by one slot for each
                    ' entry that is kept.
                    If consoleResponse.get1Value(q).IndexOf("=") < 0 Then
                        ReDim Preserve consoleMods(countMods)
                        consoleMods(countMods) = consoleResponse.get1Value(q)
                        countMods = countMods + 1
                    End If

                Next
            End If

            ' The dash-separated part count picks the combo: 1 is modules, 2 is objects, and 3 or
            ' more is parameters.
            consoleLevel = requestString.Split("-"c).Length

            'Cmb_ConsoleModules
            'Cmb_ConsoleObjects
            'Cmb_ConsoleParameters
            If consoleLevel = 1 Then
                tmpCombo = Me.m_parent.Cmb_ConsoleModules
            ElseIf consoleLevel = 2 Then
                tmpCombo = Me.m_parent.Cmb_ConsoleObjects
            Else
                tmpCombo = Me.m_parent.Cmb_ConsoleParameters
            End If

            ' The request path becomes the first item and the shown text.
            tmpCombo.Items.Clear()
            tmpCombo.Items.Add(requestString)
            tmpCombo.Text = requestString

            If countMods > 0 Then
                For q = 0 To consoleMods.Length - 1
                    ' Only entries with the same part count are added. With request "*-abc", "x-y"
                    ' is kept and "x-y-z" is skipped.
                    If consoleMods(q).Split("-"c).Length = consoleLevel Then
                        tmpCombo.Items.Add(Me.m_parent.flipConsole(consoleMods(q)))
                    End If
                Next

            End If
        End If


    End Sub
End Class
