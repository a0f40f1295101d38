' Windows form for one scene instance. It keeps the configuration objects handed in from outside,
' creates a SceneInterface when it loads, and forwards button, list and timer events to it as
' console commands, trace settings, module edits, vehicle creation and chat. On load it records
' the tab pages in their designer order so that updateFeatureActivity can rebuild the tab strip
' from the registration feature flags. The registration config has to be set before the form
' loads, because loading calls updateFeatureActivity, which reads it. On closing, the form closes
' its console and tracer windows, removes itself from MainFrm and shuts the scene interface down.
Imports Contact
Public Class PlayFrm

    Private m_overallConfig As OverallConfig
    Private m_registrationConfig As RegistrationConfig
    Public Sub SetOverallConfig(ByVal overallConfig As OverallConfig)
        m_overallConfig = overallConfig
    End Sub
    Public Sub SetRegistrationConfig(ByVal registrationConfig As RegistrationConfig)
        m_registrationConfig = registrationConfig
    End Sub
    Public Function GetOverallConfig() As OverallConfig
        Return m_overallConfig
    End Function
    Public Function GetRegistrationInfo() As RegistrationInfo
        ' Asks the stored registration config each time instead of caching the result, so it needs
        ' SetRegistrationConfig to have been called first.
        Return m_registrationConfig.getRegistrationInfo()
    End Function

    'main variable for object sceneInterface
    Public Const TitleText As String = "Scene Instance"
    ''' <summary>
    ''' Created in PlayFrm_Load; nearly every event handler below forwards its work to this object.
    ''' </summary>
    Private m_sceneInterface As SceneInterface

    'the array storing original ordering of tabpages
    Private m_tabStore() As TabPage

    'console and tracer window
    Public m_console As New DlgConsole(Me)
    ''' <summary>
    ''' Both helper windows are built with this form passed to their constructors and are closed in
    ''' PlayFrm_FormClosing.
    ''' </summary>
    Public m_tracerOutput As New DlgTracer(Me)

    'init tracer levels
    Public m_TLSrrOper As Integer
    Public m_TLSrrInit As Integer
    Public m_TLCommOper As Integer
    Public m_TLCommInit As Integer
    Public m_TLTrainOver As Integer
    ''' <summary>
    ''' The module and object filters are kept as raw text; only the five numeric levels are parsed,
    ''' in Btn_TraceLevels_Click.
    ''' </summary>
    Public m_TLModules As String
    Public m_TLObjects As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '-----------Manage Console-----------
    Public Sub resetConsoleInterface()
        ' Puts one wildcard entry in each combo, with one hyphen-separated part per level: module
        ' "*", module-object "*-*", module-object-parameter "*-*-*".
        Cmb_ConsoleModules.Items.Clear()
        Cmb_ConsoleModules.Items.Add("*")
        Cmb_ConsoleModules.Text = "*"
        Cmb_ConsoleObjects.Items.Clear()
        Cmb_ConsoleObjects.Items.Add("*-*")
        Cmb_ConsoleObjects.Text = "*-*"
        Cmb_ConsoleParameters.Items.Clear()
        Cmb_ConsoleParameters.Items.Add("*-*-*")
        Cmb_ConsoleParameters.Text = "*-*-*"
        enableConsoleInterface()
    End Sub
    Public Sub disableConsoleInterface()
        setConEnabled(False)
    End Sub
    Public Sub enableConsoleInterface()
        setConEnabled(True)
    End Sub
    Private Sub setConEnabled(ByVal enabled As Boolean)
        Btn_ConsoleModules.Enabled = enabled
        Cmb_ConsoleModules.Enabled = enabled
        Btn_ConsoleObjects.Enabled = enabled
        Cmb_ConsoleObjects.Enabled = enabled
        Btn_ConsoleParameters.Enabled = enabled
        Cmb_ConsoleParameters.Enabled = enabled
        Btn_ConsoleOptions.Enabled = enabled
        Btn_ConsoleRead.Enabled = enabled
        Btn_ConsoleSet.Enabled = enabled
    End Sub
    
    Public Sub updateFeatureActivity()
        ' m_tabStore stays Nothing until PlayFrm_Load fills it, so a call before then does
        ' nothing.
        If (m_tabStore Is Nothing) Then
            Return
        End If
        ' One flag per stored page. Each flag starts as visible, and a page is hidden only when
        ' its feature is not registered: feature 1 hides the console and commState pages, feature
        ' 2 the tracer page and feature 3 the chat page.
        Dim tabActive(m_tabStore.GetUpperBound(0)) As Boolean
        Dim i As Integer
        For i = 0 To tabActive.GetUpperBound(0)
            tabActive(i) = True
        Next i
        Dim myRegInfo As RegistrationInfo = m_registrationConfig.getRegistrationInfo()
        If (Not myRegInfo.featureRegistered(1)) Then
            ' getIndex finds the page's position in the stored order and needs the page to be
            ' present in m_tabStore.
            tabActive(getIndex(TabPageConsole)) = False
            tabActive(getIndex(TabPageCommState)) = False
        End If
        If (Not myRegInfo.featureRegistered(2)) Then
            tabActive(getIndex(TabPageTracer)) = False
        End If
        If (Not myRegInfo.featureRegistered(3)) Then
            tabActive(getIndex(TabPageChat)) = False
        End If
        ' Rebuilding from m_tabStore rather than from the current tabs brings back pages hidden
        ' earlier and keeps designer order. For example, with five pages and feature 2 missing,
        ' only the tracer page is left out.
        TabControlOverall.TabPages.Clear()
        For i = 0 To m_tabStore.GetUpperBound(0)
            If (tabActive(i)) Then
                TabControlOverall.TabPages.Add(m_tabStore(i))
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Linear search by Equals over the stored pages; returns -1 when the page is not found.
    ''' </summary>
    Private Function getIndex(ByVal obj As TabPage) As Integer
        Dim i As Integer
        For i = 0 To m_tabStore.GetUpperBound(0)
            If (m_tabStore(i).Equals(obj)) Then
                Return i
            End If
        Next i
        Return (-1)
    End Function

#Region "Form Life Time"
    Private Sub PlayFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = TitleText
        m_sceneInterface = New SceneInterface(Me)

        ' This snapshot has to come before updateFeatureActivity, which removes pages from
        ' TabControlOverall; after that, hidden pages can only be reached through m_tabStore.
        ReDim m_tabStore(0 To TabControlOverall.TabPages.Count - 1)
        Dim i As Integer
        For i = 0 To TabControlOverall.TabPages.Count - 1
            m_tabStore(i) = TabControlOverall.TabPages(i)
        Next i

        updateFeatureActivity()

        ' The scene is loaded only after the tab layout has been settled.
        m_sceneInterface.load()
    End Sub
    Private Sub PlayFrm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' close any console if open
        m_console.Close()
        m_tracerOutput.Close()
        MainFrm.removeWindow(Me)
        m_sceneInterface.shutdown()
    End Sub
    Private Sub ConnectionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionTimer.Tick
        ' Stopping the timer first means it cannot tick again and open a second login while the
        ' modal dialog is up.
        ConnectionTimer.Stop()
        If (DlgLogin.ShowDialog = Windows.Forms.DialogResult.OK) Then
            ' Credentials are sent as a bracketed pair of quoted strings, for example username u1
            ' and password p1 become ["u1" "p1"].
            m_sceneInterface.setCredentials("[""" & DlgLogin.UsernameTextBox.Text & """ """ & DlgLogin.PasswordTextBox.Text & """]")
        Else
            m_sceneInterface.setIdleScene()
        End If
    End Sub
#End Region

#Region "KeysDlg"
    Private Sub Listb_Keys_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listb_Keys.DoubleClick
        m_sceneInterface.putKey(Listb_Keys.GetItemText(Listb_Keys.SelectedItem))
    End Sub
#End Region

#Region "Tracer Actions"
    ''' <summary>
    ''' Str writes each level with a leading space for non-negative numbers, and Val reads back the
    ''' leading numeric part. So "12abc" becomes 12, text with no number becomes 0, and CInt rounds
    ''' "2.5" to 2. Fields change, and are pushed to the scene, only when the dialog returns OK.
    ''' </summary>
    Private Sub Btn_TraceLevels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_TraceLevels.Click
        ' init DlgTraceLevels with current trace levels
        DlgTraceLevels.Txt_TLSrrOper.Text = Str(m_TLSrrOper)
        DlgTraceLevels.Txt_TLSrrInit.Text = Str(m_TLSrrInit)
        DlgTraceLevels.Txt_TLCommOper.Text = Str(m_TLCommOper)
        DlgTraceLevels.Txt_TLCommInit.Text = Str(m_TLCommInit)
        DlgTraceLevels.Txt_TLTrainOver.Text = Str(m_TLTrainOver)
        DlgTraceLevels.Txt_TLModules.Text = m_TLModules
        DlgTraceLevels.Txt_TLObjects.Text = m_TLObjects
        ' call dialog
        If (DlgTraceLevels.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' read new trace levels
            m_TLSrrOper = CInt(Val(DlgTraceLevels.Txt_TLSrrOper.Text))
            m_TLSrrInit = CInt(Val(DlgTraceLevels.Txt_TLSrrInit.Text))
            m_TLCommOper = CInt(Val(DlgTraceLevels.Txt_TLCommOper.Text))
            m_TLCommInit = CInt(Val(DlgTraceLevels.Txt_TLCommInit.Text))
            m_TLTrainOver = CInt(Val(DlgTraceLevels.Txt_TLTrainOver.Text))
            m_TLModules = DlgTraceLevels.Txt_TLModules.Text
            m_TLObjects = DlgTraceLevels.Txt_TLObjects.Text
            ' update to scene
            m_sceneInterface.setTraceLevelsInScene()
        End If
    End Sub
    Private Sub Btn_ShowTraceOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ShowTraceOutput.Click
        m_tracerOutput.Show()
        m_tracerOutput.Activate()
    End Sub
    Private Sub Btn_ClearTracer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ClearTracer.Click
        m_tracerOutput.clearOutput()
    End Sub
    Private Sub Btn_OpenTraceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OpenTraceFile.Click
        If (DialogStartWriteTraceOutput.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            m_tracerOutput.openTraceFile(DialogStartWriteTraceOutput.FileName)
        End If
    End Sub
    Private Sub Btn_CloseTracerFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CloseTracerFile.Click
        m_tracerOutput.closeTraceFile()
    End Sub

#End Region

#Region "Console Dlg"
    Public Sub outputTrace(ByVal lineContent As String)
        m_tracerOutput.outputLine(lineContent)
    End Sub
    Private Sub Btn_ConsoleModules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ConsoleModules.Click
        ' An empty level followed by a bare "options" is the top of the console browse. The three
        ' browse buttons pass False to sendConsoleCommand, while the option, read and set buttons
        ' pass True.
        m_console.setLevel("")
        m_sceneInterface.sendConsoleCommand("options", False)
    End Sub
    Private Sub Btn_ConsoleObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ConsoleObjects.Click
        ' In VB, comparing a string with Nothing treats Nothing as "", so empty text also takes
        ' the "module name expected" branch.
        If (Cmb_ConsoleModules.Text <> Nothing) Then
            If (Cmb_ConsoleModules.Text.Split("-"c).Length = 1) Then
                If (Cmb_ConsoleModules.Text.Length > 0 And checkNameAsterisk(Cmb_ConsoleModules.Text)) Then
                    m_console.setLevel(Cmb_ConsoleModules.Text)
                    m_sceneInterface.sendConsoleCommand("options " & Cmb_ConsoleModules.Text, False)
                Else
                    MsgBox("module name expected")
                End If
            Else
                MsgBox("a module name should not contain a ""-"" character")
            End If
        Else
            MsgBox("module name expected")
        End If
    End Sub
    Private Sub Btn_ConsoleParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ConsoleParameters.Click
        Dim args() As String = Cmb_ConsoleObjects.Text.Split("-"c)
        ' Needs exactly one hyphen with a valid name on each side. For example, "mod-obj" passes,
        ' while "mod-" or "a-b-c" are ignored without a message.
        If (args.Length = 2 AndAlso args(0).Length > 0 AndAlso args(1).Length > 0 AndAlso checkNameAsterisk(args(0)) AndAlso checkNameAsterisk(args(1))) Then
            m_console.setLevel(Cmb_ConsoleObjects.Text)
            ' The console level keeps the text as typed, but the command sends it reversed, so
            ' "mod-obj" goes out as "options obj-mod".
            m_sceneInterface.sendConsoleCommand("options " & flipConsole(Cmb_ConsoleObjects.Text), False)
        End If
    End Sub
    Private Sub Btn_ConsoleOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ConsoleOptions.Click
        ' The parameters text is not validated here; "m-o-p" is sent as "options p-o-m".
        m_sceneInterface.sendConsoleCommand("options " & flipConsole(Cmb_ConsoleParameters.Text), True)
    End Sub
    Private Sub Btn_ConsoleSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ConsoleSet.Click
        ' For "m-o-p" with value 5, the command becomes "set p-o-m=5"; the value text is appended
        ' unchanged.
        m_sceneInterface.sendConsoleCommand("set " & flipConsole(Cmb_ConsoleParameters.Text) & "=" & Txt_ConsoleValue.Text, True)
    End Sub
    Private Sub Btn_ConsoleRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ConsoleRead.Click
        m_sceneInterface.sendConsoleCommand("read " & flipConsole(Cmb_ConsoleParameters.Text), True)
    End Sub
    ''' <summary>
    ''' Reverses the order of the hyphen-separated parts: "a-b-c" gives "c-b-a", text without a
    ''' hyphen comes back unchanged, and "" gives "".
    ''' </summary>
    Public Function flipConsole(ByVal input As String) As String
        Dim args() As String = input.Split("-"c)
        Dim output As String = ""
        Dim i As Integer
        If (args.Length > 0) Then
            output = args(args.Length - 1)
            For i = args.Length - 2 To 0 Step -1
                output = output & "-" & args(i)
            Next
        End If
        Return output
    End Function
    Public Function checkNameAsterisk(ByVal myName As String) As Boolean
        ' Only one trailing asterisk is removed. So "mod*" passes, "*" reduces to "" (which
        ' checkName accepts), and "m*x" or "m**" fail.
        If (myName.Length > 0 AndAlso myName(myName.Length - 1) = "*") Then
            myName = myName.Substring(0, myName.Length - 1)
        End If
        Return checkName(myName)
    End Function
    ''' <summary>
    ''' Accepts only characters in the ranges 0-9, a-z and A-Z, plus underscore and period; an empty
    ''' string returns True because the loop never runs.
    ''' </summary>
    Public Function checkName(ByVal myName As String) As Boolean
        Dim i As Integer
        For i = 0 To myName.Length - 1
            If ((myName(i) <> "_") And (myName(i) <> ".") And ((myName(i) < "0") Or (myName(i) > "9")) And ((myName(i) < "a") Or (myName(i) > "z")) And ((myName(i) < "A") Or (myName(i) > "Z"))) Then
                Return False
            End If
        Next i
        Return True
    End Function

#End Region

#Region "Main Window"
    Private Sub Btn_MainWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_MainWindow.Click
        MainFrm.Activate()
    End Sub
#End Region

#Region "Edit Modules"
    Private Sub Cmb_LoadedModules_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_LoadedModules.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, and that change is ignored.
        If (Cmb_LoadedModules.SelectedIndex >= 0) Then
            m_sceneInterface.startModuleChange(Cmb_LoadedModules.SelectedIndex)
        End If
    End Sub
    Private Sub Btn_CancelModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CancelModule.Click
        m_sceneInterface.cancelModuleChange()
    End Sub
    Private Sub Btn_CommitModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CommitModule.Click
        m_sceneInterface.endModuleChange(True)
    End Sub
    Private Sub Btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Update.Click
        m_sceneInterface.updateModule()
    End Sub
    ''' <summary>
    ''' Each of the five handling buttons passes a fixed mode name: tX, tY, tZ, rY or scale.
    ''' </summary>
    Private Sub Btn_tX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_tX.Click
        m_sceneInterface.setGraphicHandling("tX")
    End Sub
    Private Sub Btn_tY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_tY.Click
        m_sceneInterface.setGraphicHandling("tY")
    End Sub
    Private Sub Btn_tZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_tZ.Click
        m_sceneInterface.setGraphicHandling("tZ")
    End Sub
    Private Sub Btn_rY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_rY.Click
        m_sceneInterface.setGraphicHandling("rY")
    End Sub
    Private Sub Btn_Scale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scale.Click
        m_sceneInterface.setGraphicHandling("scale")
    End Sub
#End Region

#Region "Models"
    Private Sub ModuleInitTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModuleInitTimer.Tick
        ' Stopping before the call makes each Start of the timer run the module init exactly once.
        ModuleInitTimer.Stop()
        m_sceneInterface.executeInitModuleInterface()
    End Sub
    Private Sub Btn_CreateVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CreateVehicle.Click
        ' Runs only when both a vehicle and a setup point are chosen. It builds a bracketed list
        ' of quoted arguments, for example ["V1" "P2" "false"], and appends the object id only
        ' when one is entered.
        If ((Not Cmb_RegVehicles.Text = "") And (Not Cmb_AnnSetupPoints.Text = "")) Then
            Dim cmdString = """" & Cmb_RegVehicles.Text & """"
            cmdString = cmdString & " """ & Cmb_AnnSetupPoints.Text & """"
            If Chk_FBI.Checked = True Then    'FBI
                cmdString = cmdString & " """ & "true" & """"
            Else
                cmdString = cmdString & " """ & "false" & """"
            End If
            If Txt_VehicleObjId.Text <> "" Then
                cmdString = cmdString & " """ & Txt_VehicleObjId.Text & """"
            End If

            cmdString = "[" & cmdString & "]"
            Try
                ' Goes to TheScene directly rather than through m_sceneInterface; any exception
                ' only sets the status label text.
                TheScene.setNodeEventIn("TrainManager", "createVehicle", cmdString)
            Catch ex As Exception
                LblStatus.Text = "Could not send vehicle creation command!"
            End Try
        End If
    End Sub
#End Region

#Region "commState"
    Private Sub Chk_CommStateController_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_CommStateController.Click
        ' These three commState handlers pass no arguments; SceneInterface reads the control
        ' states itself.
        m_sceneInterface.updateController()
    End Sub
    Private Sub ChkdLst_ModuleActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkdLst_ModuleActivity.Click
        m_sceneInterface.updateModuleActivity()
    End Sub
    Private Sub ChkdLst_MocRoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkdLst_MocRoles.Click
        m_sceneInterface.updateMocRoles()
    End Sub
#End Region

#Region "Chat"
    Private Sub BtnSayIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSayIt.Click
        m_sceneInterface.meSay()
    End Sub
#End Region

End Class
