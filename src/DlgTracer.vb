Public Class DlgTracer
    Private Const MaxLines As Integer = 10000
    Private m_parent As PlayFrm

    Public Sub New(ByVal parent As PlayFrm)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        m_parent = parent
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        ' Hiding, not closing, keeps the trace file open.
        Me.Hide()
    End Sub

    Private m_lines As Integer = 1
    Private m_traceFile As String = ""
    Private m_traceFileNo As Integer = -1

    Public Sub openTraceFile(ByVal fileName As String)
        Dim fn As Integer
        If (m_traceFile = "") Then
            ' First open copies the shown text; later lines are appended.
            My.Computer.FileSystem.WriteAllText(fileName, Txt_TracerOutput.Text & vbCrLf, False)
            fn = FreeFile()
            FileOpen(fn, fileName, OpenMode.Append)
        Else
            ' Runs before the new file is opened, so that the same file can be opened again, and
            ' before m_traceFileNo is overwritten, because it closes the number still stored there.
            closeTraceFile()
            fn = FreeFile()
            FileOpen(fn, fileName, OpenMode.Output)
        End If
        m_traceFileNo = fn
        m_traceFile = fileName
    End Sub

    Public Sub closeTraceFile()
        If (m_traceFile <> "") Then
            FileClose(m_traceFileNo)
            m_traceFile = ""
            m_traceFileNo = -1
        End If
    End Sub

    Private Sub DlgTracer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        closeTraceFile()
    End Sub

    Public Sub outputLine(ByVal lineContent As String)
        Dim index As Integer
        If (m_traceFile <> "") Then
            ' The file receives every line, including ones later trimmed from the box.
            PrintLine(m_traceFileNo, lineContent)
        End If
        Txt_TracerOutput.Text = (Txt_TracerOutput.Text & vbCrLf & lineContent)
        ' Once MaxLines are shown, each new line drops the oldest, so with 10000 the count stays
        ' at 10000.
        If (m_lines = MaxLines) Then
            index = Txt_TracerOutput.Text.IndexOf(vbCrLf)
            Txt_TracerOutput.Text = Txt_TracerOutput.Text.Substring(index + 2)
        Else
            m_lines = m_lines + 1
        End If
    End Sub

    Public Sub clearOutput()
        Txt_TracerOutput.Text = "Tracer output follows..."
        m_lines = 1
    End Sub
End Class
