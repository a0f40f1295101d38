<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlayFrm))
        Me.TabControlOverall = New System.Windows.Forms.TabControl
        Me.TabPageKeys = New System.Windows.Forms.TabPage
        Me.LblStatus = New System.Windows.Forms.Label
        Me.Btn_MainWindow = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Listb_Keys = New System.Windows.Forms.ListBox
        Me.TabPageTracer = New System.Windows.Forms.TabPage
        Me.Btn_CloseTracerFile = New System.Windows.Forms.Button
        Me.Btn_ClearTracer = New System.Windows.Forms.Button
        Me.Btn_OpenTraceFile = New System.Windows.Forms.Button
        Me.Btn_ShowTraceOutput = New System.Windows.Forms.Button
        Me.Btn_TraceLevels = New System.Windows.Forms.Button
        Me.TabPageConsole = New System.Windows.Forms.TabPage
        Me.Btn_ConsoleOptions = New System.Windows.Forms.Button
        Me.Btn_ConsoleRead = New System.Windows.Forms.Button
        Me.Btn_ConsoleSet = New System.Windows.Forms.Button
        Me.Txt_ConsoleValue = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Cmb_ConsoleParameters = New System.Windows.Forms.ComboBox
        Me.Btn_ConsoleParameters = New System.Windows.Forms.Button
        Me.Cmb_ConsoleObjects = New System.Windows.Forms.ComboBox
        Me.Btn_ConsoleObjects = New System.Windows.Forms.Button
        Me.Cmb_ConsoleModules = New System.Windows.Forms.ComboBox
        Me.Btn_ConsoleModules = New System.Windows.Forms.Button
        Me.TabPageCommState = New System.Windows.Forms.TabPage
        Me.ChkdLst_MocRoles = New System.Windows.Forms.CheckedListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ChkdLst_ModuleActivity = New System.Windows.Forms.CheckedListBox
        Me.Chk_CommStateController = New System.Windows.Forms.CheckBox
        Me.TabPageChat = New System.Windows.Forms.TabPage
        Me.BtnSayIt = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBChatIn = New System.Windows.Forms.TextBox
        Me.TabPageModules = New System.Windows.Forms.TabPage
        Me.Btn_Scale = New System.Windows.Forms.Button
        Me.Btn_rY = New System.Windows.Forms.Button
        Me.Btn_tZ = New System.Windows.Forms.Button
        Me.Btn_tY = New System.Windows.Forms.Button
        Me.Btn_tX = New System.Windows.Forms.Button
        Me.Btn_Update = New System.Windows.Forms.Button
        Me.Txt_ModuleName = New System.Windows.Forms.TextBox
        Me.Btn_CommitModule = New System.Windows.Forms.Button
        Me.Btn_CancelModule = New System.Windows.Forms.Button
        Me.Txt_scale = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Txt_rA = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Txt_rY = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Txt_rZ = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Txt_rX = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Txt_tZ = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Txt_tY = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Txt_tX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Cmb_LoadedModules = New System.Windows.Forms.ComboBox
        Me.TabPageModels = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.Txt_VehicleObjId = New System.Windows.Forms.TextBox
        Me.Btn_CreateVehicle = New System.Windows.Forms.Button
        Me.Chk_FBI = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Cmb_AnnSetupPoints = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Cmb_RegVehicles = New System.Windows.Forms.ComboBox
        Me.TabPageInterface = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.DialogMainFilePath = New System.Windows.Forms.OpenFileDialog
        Me.ConnectionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DialogLoadLayout = New System.Windows.Forms.OpenFileDialog
        Me.DialogSaveLayout = New System.Windows.Forms.SaveFileDialog
        Me.AutoLoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TheScene = New AxContact3DLib.AxContact3D
        Me.ModuleInitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DialogStartWriteTraceOutput = New System.Windows.Forms.SaveFileDialog
        Me.TBChatOut = New System.Windows.Forms.TextBox
        Me.TabControlOverall.SuspendLayout()
        Me.TabPageKeys.SuspendLayout()
        Me.TabPageTracer.SuspendLayout()
        Me.TabPageConsole.SuspendLayout()
        Me.TabPageCommState.SuspendLayout()
        Me.TabPageChat.SuspendLayout()
        Me.TabPageModules.SuspendLayout()
        Me.TabPageModels.SuspendLayout()
        Me.TabPageInterface.SuspendLayout()
        CType(Me.TheScene, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlOverall
        '
        Me.TabControlOverall.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlOverall.Controls.Add(Me.TabPageKeys)
        Me.TabControlOverall.Controls.Add(Me.TabPageTracer)
        Me.TabControlOverall.Controls.Add(Me.TabPageConsole)
        Me.TabControlOverall.Controls.Add(Me.TabPageCommState)
        Me.TabControlOverall.Controls.Add(Me.TabPageChat)
        Me.TabControlOverall.Controls.Add(Me.TabPageModules)
        Me.TabControlOverall.Controls.Add(Me.TabPageModels)
        Me.TabControlOverall.Controls.Add(Me.TabPageInterface)
        Me.TabControlOverall.Location = New System.Drawing.Point(-4, -1)
        Me.TabControlOverall.Name = "TabControlOverall"
        Me.TabControlOverall.SelectedIndex = 0
        Me.TabControlOverall.Size = New System.Drawing.Size(611, 342)
        Me.TabControlOverall.TabIndex = 0
        '
        'TabPageKeys
        '
        Me.TabPageKeys.Controls.Add(Me.LblStatus)
        Me.TabPageKeys.Controls.Add(Me.Btn_MainWindow)
        Me.TabPageKeys.Controls.Add(Me.Label1)
        Me.TabPageKeys.Controls.Add(Me.Listb_Keys)
        Me.TabPageKeys.Location = New System.Drawing.Point(4, 22)
        Me.TabPageKeys.Name = "TabPageKeys"
        Me.TabPageKeys.Size = New System.Drawing.Size(603, 316)
        Me.TabPageKeys.TabIndex = 6
        Me.TabPageKeys.Text = "Keys"
        Me.TabPageKeys.UseVisualStyleBackColor = True
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.Location = New System.Drawing.Point(3, 292)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(37, 13)
        Me.LblStatus.TabIndex = 12
        Me.LblStatus.Text = "Status"
        '
        'Btn_MainWindow
        '
        Me.Btn_MainWindow.Location = New System.Drawing.Point(4, 265)
        Me.Btn_MainWindow.Name = "Btn_MainWindow"
        Me.Btn_MainWindow.Size = New System.Drawing.Size(158, 24)
        Me.Btn_MainWindow.TabIndex = 13
        Me.Btn_MainWindow.Text = "Show Main Window"
        Me.Btn_MainWindow.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "DblClick Key to put it back"
        '
        'Listb_Keys
        '
        Me.Listb_Keys.FormattingEnabled = True
        Me.Listb_Keys.Location = New System.Drawing.Point(4, 26)
        Me.Listb_Keys.Name = "Listb_Keys"
        Me.Listb_Keys.Size = New System.Drawing.Size(156, 225)
        Me.Listb_Keys.TabIndex = 0
        '
        'TabPageTracer
        '
        Me.TabPageTracer.Controls.Add(Me.Btn_CloseTracerFile)
        Me.TabPageTracer.Controls.Add(Me.Btn_ClearTracer)
        Me.TabPageTracer.Controls.Add(Me.Btn_OpenTraceFile)
        Me.TabPageTracer.Controls.Add(Me.Btn_ShowTraceOutput)
        Me.TabPageTracer.Controls.Add(Me.Btn_TraceLevels)
        Me.TabPageTracer.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTracer.Name = "TabPageTracer"
        Me.TabPageTracer.Size = New System.Drawing.Size(603, 316)
        Me.TabPageTracer.TabIndex = 4
        Me.TabPageTracer.Text = "Tracer"
        Me.TabPageTracer.UseVisualStyleBackColor = True
        '
        'Btn_CloseTracerFile
        '
        Me.Btn_CloseTracerFile.Enabled = False
        Me.Btn_CloseTracerFile.Location = New System.Drawing.Point(8, 124)
        Me.Btn_CloseTracerFile.Name = "Btn_CloseTracerFile"
        Me.Btn_CloseTracerFile.Size = New System.Drawing.Size(122, 22)
        Me.Btn_CloseTracerFile.TabIndex = 5
        Me.Btn_CloseTracerFile.Text = "Close File"
        Me.Btn_CloseTracerFile.UseVisualStyleBackColor = True
        '
        'Btn_ClearTracer
        '
        Me.Btn_ClearTracer.Location = New System.Drawing.Point(8, 67)
        Me.Btn_ClearTracer.Name = "Btn_ClearTracer"
        Me.Btn_ClearTracer.Size = New System.Drawing.Size(151, 23)
        Me.Btn_ClearTracer.TabIndex = 4
        Me.Btn_ClearTracer.Text = "Clear Output"
        Me.Btn_ClearTracer.UseVisualStyleBackColor = True
        '
        'Btn_OpenTraceFile
        '
        Me.Btn_OpenTraceFile.Enabled = False
        Me.Btn_OpenTraceFile.Location = New System.Drawing.Point(8, 96)
        Me.Btn_OpenTraceFile.Name = "Btn_OpenTraceFile"
        Me.Btn_OpenTraceFile.Size = New System.Drawing.Size(122, 22)
        Me.Btn_OpenTraceFile.TabIndex = 3
        Me.Btn_OpenTraceFile.Text = "Write to File..."
        Me.Btn_OpenTraceFile.UseVisualStyleBackColor = True
        '
        'Btn_ShowTraceOutput
        '
        Me.Btn_ShowTraceOutput.Enabled = False
        Me.Btn_ShowTraceOutput.Location = New System.Drawing.Point(8, 40)
        Me.Btn_ShowTraceOutput.Name = "Btn_ShowTraceOutput"
        Me.Btn_ShowTraceOutput.Size = New System.Drawing.Size(151, 21)
        Me.Btn_ShowTraceOutput.TabIndex = 1
        Me.Btn_ShowTraceOutput.Text = "Show Output..."
        Me.Btn_ShowTraceOutput.UseVisualStyleBackColor = True
        '
        'Btn_TraceLevels
        '
        Me.Btn_TraceLevels.Enabled = False
        Me.Btn_TraceLevels.Location = New System.Drawing.Point(8, 12)
        Me.Btn_TraceLevels.Name = "Btn_TraceLevels"
        Me.Btn_TraceLevels.Size = New System.Drawing.Size(151, 22)
        Me.Btn_TraceLevels.TabIndex = 0
        Me.Btn_TraceLevels.Text = "Set Trace Levels..."
        Me.Btn_TraceLevels.UseVisualStyleBackColor = True
        '
        'TabPageConsole
        '
        Me.TabPageConsole.Controls.Add(Me.Btn_ConsoleOptions)
        Me.TabPageConsole.Controls.Add(Me.Btn_ConsoleRead)
        Me.TabPageConsole.Controls.Add(Me.Btn_ConsoleSet)
        Me.TabPageConsole.Controls.Add(Me.Txt_ConsoleValue)
        Me.TabPageConsole.Controls.Add(Me.Label2)
        Me.TabPageConsole.Controls.Add(Me.Cmb_ConsoleParameters)
        Me.TabPageConsole.Controls.Add(Me.Btn_ConsoleParameters)
        Me.TabPageConsole.Controls.Add(Me.Cmb_ConsoleObjects)
        Me.TabPageConsole.Controls.Add(Me.Btn_ConsoleObjects)
        Me.TabPageConsole.Controls.Add(Me.Cmb_ConsoleModules)
        Me.TabPageConsole.Controls.Add(Me.Btn_ConsoleModules)
        Me.TabPageConsole.Location = New System.Drawing.Point(4, 22)
        Me.TabPageConsole.Name = "TabPageConsole"
        Me.TabPageConsole.Size = New System.Drawing.Size(603, 316)
        Me.TabPageConsole.TabIndex = 5
        Me.TabPageConsole.Text = "Console"
        Me.TabPageConsole.UseVisualStyleBackColor = True
        '
        'Btn_ConsoleOptions
        '
        Me.Btn_ConsoleOptions.Location = New System.Drawing.Point(8, 155)
        Me.Btn_ConsoleOptions.Name = "Btn_ConsoleOptions"
        Me.Btn_ConsoleOptions.Size = New System.Drawing.Size(150, 19)
        Me.Btn_ConsoleOptions.TabIndex = 10
        Me.Btn_ConsoleOptions.Text = "Parameter Types..."
        Me.Btn_ConsoleOptions.UseVisualStyleBackColor = True
        '
        'Btn_ConsoleRead
        '
        Me.Btn_ConsoleRead.Location = New System.Drawing.Point(86, 218)
        Me.Btn_ConsoleRead.Name = "Btn_ConsoleRead"
        Me.Btn_ConsoleRead.Size = New System.Drawing.Size(71, 20)
        Me.Btn_ConsoleRead.TabIndex = 9
        Me.Btn_ConsoleRead.Text = "Read..."
        Me.Btn_ConsoleRead.UseVisualStyleBackColor = True
        '
        'Btn_ConsoleSet
        '
        Me.Btn_ConsoleSet.Location = New System.Drawing.Point(9, 218)
        Me.Btn_ConsoleSet.Name = "Btn_ConsoleSet"
        Me.Btn_ConsoleSet.Size = New System.Drawing.Size(69, 21)
        Me.Btn_ConsoleSet.TabIndex = 8
        Me.Btn_ConsoleSet.Text = "Set..."
        Me.Btn_ConsoleSet.UseVisualStyleBackColor = True
        '
        'Txt_ConsoleValue
        '
        Me.Txt_ConsoleValue.Location = New System.Drawing.Point(9, 192)
        Me.Txt_ConsoleValue.Name = "Txt_ConsoleValue"
        Me.Txt_ConsoleValue.Size = New System.Drawing.Size(148, 20)
        Me.Txt_ConsoleValue.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Set Value:"
        '
        'Cmb_ConsoleParameters
        '
        Me.Cmb_ConsoleParameters.FormattingEnabled = True
        Me.Cmb_ConsoleParameters.Items.AddRange(New Object() {"*-*-*"})
        Me.Cmb_ConsoleParameters.Location = New System.Drawing.Point(9, 130)
        Me.Cmb_ConsoleParameters.Name = "Cmb_ConsoleParameters"
        Me.Cmb_ConsoleParameters.Size = New System.Drawing.Size(152, 21)
        Me.Cmb_ConsoleParameters.TabIndex = 5
        Me.Cmb_ConsoleParameters.Text = "*-*-*"
        '
        'Btn_ConsoleParameters
        '
        Me.Btn_ConsoleParameters.Location = New System.Drawing.Point(9, 110)
        Me.Btn_ConsoleParameters.Name = "Btn_ConsoleParameters"
        Me.Btn_ConsoleParameters.Size = New System.Drawing.Size(153, 23)
        Me.Btn_ConsoleParameters.TabIndex = 4
        Me.Btn_ConsoleParameters.Text = "Find Parameters of Objects..."
        Me.Btn_ConsoleParameters.UseVisualStyleBackColor = True
        '
        'Cmb_ConsoleObjects
        '
        Me.Cmb_ConsoleObjects.FormattingEnabled = True
        Me.Cmb_ConsoleObjects.Items.AddRange(New Object() {"*-*"})
        Me.Cmb_ConsoleObjects.Location = New System.Drawing.Point(8, 83)
        Me.Cmb_ConsoleObjects.Name = "Cmb_ConsoleObjects"
        Me.Cmb_ConsoleObjects.Size = New System.Drawing.Size(152, 21)
        Me.Cmb_ConsoleObjects.TabIndex = 3
        Me.Cmb_ConsoleObjects.Text = "*-*"
        '
        'Btn_ConsoleObjects
        '
        Me.Btn_ConsoleObjects.Location = New System.Drawing.Point(6, 63)
        Me.Btn_ConsoleObjects.Name = "Btn_ConsoleObjects"
        Me.Btn_ConsoleObjects.Size = New System.Drawing.Size(153, 23)
        Me.Btn_ConsoleObjects.TabIndex = 2
        Me.Btn_ConsoleObjects.Text = "Find Objects of Modules..."
        Me.Btn_ConsoleObjects.UseVisualStyleBackColor = True
        '
        'Cmb_ConsoleModules
        '
        Me.Cmb_ConsoleModules.FormattingEnabled = True
        Me.Cmb_ConsoleModules.Items.AddRange(New Object() {"*"})
        Me.Cmb_ConsoleModules.Location = New System.Drawing.Point(7, 36)
        Me.Cmb_ConsoleModules.Name = "Cmb_ConsoleModules"
        Me.Cmb_ConsoleModules.Size = New System.Drawing.Size(152, 21)
        Me.Cmb_ConsoleModules.TabIndex = 1
        Me.Cmb_ConsoleModules.Text = "*"
        '
        'Btn_ConsoleModules
        '
        Me.Btn_ConsoleModules.Location = New System.Drawing.Point(5, 16)
        Me.Btn_ConsoleModules.Name = "Btn_ConsoleModules"
        Me.Btn_ConsoleModules.Size = New System.Drawing.Size(153, 23)
        Me.Btn_ConsoleModules.TabIndex = 0
        Me.Btn_ConsoleModules.Text = "Refresh Modules..."
        Me.Btn_ConsoleModules.UseVisualStyleBackColor = True
        '
        'TabPageCommState
        '
        Me.TabPageCommState.Controls.Add(Me.ChkdLst_MocRoles)
        Me.TabPageCommState.Controls.Add(Me.Label4)
        Me.TabPageCommState.Controls.Add(Me.Label3)
        Me.TabPageCommState.Controls.Add(Me.ChkdLst_ModuleActivity)
        Me.TabPageCommState.Controls.Add(Me.Chk_CommStateController)
        Me.TabPageCommState.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCommState.Name = "TabPageCommState"
        Me.TabPageCommState.Size = New System.Drawing.Size(603, 316)
        Me.TabPageCommState.TabIndex = 3
        Me.TabPageCommState.Text = "commState"
        Me.TabPageCommState.UseVisualStyleBackColor = True
        '
        'ChkdLst_MocRoles
        '
        Me.ChkdLst_MocRoles.FormattingEnabled = True
        Me.ChkdLst_MocRoles.Location = New System.Drawing.Point(12, 174)
        Me.ChkdLst_MocRoles.Name = "ChkdLst_MocRoles"
        Me.ChkdLst_MocRoles.Size = New System.Drawing.Size(124, 94)
        Me.ChkdLst_MocRoles.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "MOC Roles:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Module Activity:"
        '
        'ChkdLst_ModuleActivity
        '
        Me.ChkdLst_ModuleActivity.FormattingEnabled = True
        Me.ChkdLst_ModuleActivity.Location = New System.Drawing.Point(12, 56)
        Me.ChkdLst_ModuleActivity.Name = "ChkdLst_ModuleActivity"
        Me.ChkdLst_ModuleActivity.Size = New System.Drawing.Size(124, 94)
        Me.ChkdLst_ModuleActivity.TabIndex = 1
        '
        'Chk_CommStateController
        '
        Me.Chk_CommStateController.AutoSize = True
        Me.Chk_CommStateController.Location = New System.Drawing.Point(12, 20)
        Me.Chk_CommStateController.Name = "Chk_CommStateController"
        Me.Chk_CommStateController.Size = New System.Drawing.Size(124, 17)
        Me.Chk_CommStateController.TabIndex = 0
        Me.Chk_CommStateController.Text = "Have Controller Role"
        Me.Chk_CommStateController.UseVisualStyleBackColor = True
        '
        'TabPageChat
        '
        Me.TabPageChat.Controls.Add(Me.BtnSayIt)
        Me.TabPageChat.Controls.Add(Me.Label5)
        Me.TabPageChat.Controls.Add(Me.TBChatIn)
        Me.TabPageChat.Location = New System.Drawing.Point(4, 22)
        Me.TabPageChat.Name = "TabPageChat"
        Me.TabPageChat.Size = New System.Drawing.Size(603, 316)
        Me.TabPageChat.TabIndex = 7
        Me.TabPageChat.Text = "Chat"
        Me.TabPageChat.UseVisualStyleBackColor = True
        '
        'BtnSayIt
        '
        Me.BtnSayIt.Location = New System.Drawing.Point(10, 173)
        Me.BtnSayIt.Name = "BtnSayIt"
        Me.BtnSayIt.Size = New System.Drawing.Size(153, 24)
        Me.BtnSayIt.TabIndex = 2
        Me.BtnSayIt.Text = "Say It!"
        Me.BtnSayIt.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Enter your chat here:"
        '
        'TBChatIn
        '
        Me.TBChatIn.Location = New System.Drawing.Point(10, 24)
        Me.TBChatIn.Multiline = True
        Me.TBChatIn.Name = "TBChatIn"
        Me.TBChatIn.Size = New System.Drawing.Size(153, 143)
        Me.TBChatIn.TabIndex = 0
        '
        'TabPageModules
        '
        Me.TabPageModules.Controls.Add(Me.Btn_Scale)
        Me.TabPageModules.Controls.Add(Me.Btn_rY)
        Me.TabPageModules.Controls.Add(Me.Btn_tZ)
        Me.TabPageModules.Controls.Add(Me.Btn_tY)
        Me.TabPageModules.Controls.Add(Me.Btn_tX)
        Me.TabPageModules.Controls.Add(Me.Btn_Update)
        Me.TabPageModules.Controls.Add(Me.Txt_ModuleName)
        Me.TabPageModules.Controls.Add(Me.Btn_CommitModule)
        Me.TabPageModules.Controls.Add(Me.Btn_CancelModule)
        Me.TabPageModules.Controls.Add(Me.Txt_scale)
        Me.TabPageModules.Controls.Add(Me.Label17)
        Me.TabPageModules.Controls.Add(Me.Txt_rA)
        Me.TabPageModules.Controls.Add(Me.Label16)
        Me.TabPageModules.Controls.Add(Me.Txt_rY)
        Me.TabPageModules.Controls.Add(Me.Label15)
        Me.TabPageModules.Controls.Add(Me.Txt_rZ)
        Me.TabPageModules.Controls.Add(Me.Label14)
        Me.TabPageModules.Controls.Add(Me.Txt_rX)
        Me.TabPageModules.Controls.Add(Me.Label13)
        Me.TabPageModules.Controls.Add(Me.Txt_tZ)
        Me.TabPageModules.Controls.Add(Me.Label12)
        Me.TabPageModules.Controls.Add(Me.Txt_tY)
        Me.TabPageModules.Controls.Add(Me.Label11)
        Me.TabPageModules.Controls.Add(Me.Txt_tX)
        Me.TabPageModules.Controls.Add(Me.Label10)
        Me.TabPageModules.Controls.Add(Me.Label9)
        Me.TabPageModules.Controls.Add(Me.Cmb_LoadedModules)
        Me.TabPageModules.Location = New System.Drawing.Point(4, 22)
        Me.TabPageModules.Name = "TabPageModules"
        Me.TabPageModules.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageModules.Size = New System.Drawing.Size(603, 316)
        Me.TabPageModules.TabIndex = 1
        Me.TabPageModules.Text = "Modules"
        Me.TabPageModules.UseVisualStyleBackColor = True
        '
        'Btn_Scale
        '
        Me.Btn_Scale.Location = New System.Drawing.Point(126, 232)
        Me.Btn_Scale.Name = "Btn_Scale"
        Me.Btn_Scale.Size = New System.Drawing.Size(29, 27)
        Me.Btn_Scale.TabIndex = 29
        Me.Btn_Scale.Text = "S"
        Me.Btn_Scale.UseVisualStyleBackColor = True
        '
        'Btn_rY
        '
        Me.Btn_rY.Location = New System.Drawing.Point(96, 232)
        Me.Btn_rY.Name = "Btn_rY"
        Me.Btn_rY.Size = New System.Drawing.Size(29, 27)
        Me.Btn_rY.TabIndex = 28
        Me.Btn_rY.Text = "r.y"
        Me.Btn_rY.UseVisualStyleBackColor = True
        '
        'Btn_tZ
        '
        Me.Btn_tZ.Location = New System.Drawing.Point(66, 232)
        Me.Btn_tZ.Name = "Btn_tZ"
        Me.Btn_tZ.Size = New System.Drawing.Size(29, 27)
        Me.Btn_tZ.TabIndex = 27
        Me.Btn_tZ.Text = "t.z"
        Me.Btn_tZ.UseVisualStyleBackColor = True
        '
        'Btn_tY
        '
        Me.Btn_tY.Location = New System.Drawing.Point(37, 232)
        Me.Btn_tY.Name = "Btn_tY"
        Me.Btn_tY.Size = New System.Drawing.Size(29, 27)
        Me.Btn_tY.TabIndex = 26
        Me.Btn_tY.Text = "t.y"
        Me.Btn_tY.UseVisualStyleBackColor = True
        '
        'Btn_tX
        '
        Me.Btn_tX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_tX.Location = New System.Drawing.Point(9, 232)
        Me.Btn_tX.Name = "Btn_tX"
        Me.Btn_tX.Size = New System.Drawing.Size(28, 27)
        Me.Btn_tX.TabIndex = 25
        Me.Btn_tX.Text = "t.x"
        Me.Btn_tX.UseVisualStyleBackColor = True
        '
        'Btn_Update
        '
        Me.Btn_Update.Location = New System.Drawing.Point(89, 205)
        Me.Btn_Update.Name = "Btn_Update"
        Me.Btn_Update.Size = New System.Drawing.Size(75, 24)
        Me.Btn_Update.TabIndex = 24
        Me.Btn_Update.Text = "Update"
        Me.Btn_Update.UseVisualStyleBackColor = True
        '
        'Txt_ModuleName
        '
        Me.Txt_ModuleName.Enabled = False
        Me.Txt_ModuleName.Location = New System.Drawing.Point(41, 30)
        Me.Txt_ModuleName.Name = "Txt_ModuleName"
        Me.Txt_ModuleName.Size = New System.Drawing.Size(123, 20)
        Me.Txt_ModuleName.TabIndex = 23
        '
        'Btn_CommitModule
        '
        Me.Btn_CommitModule.Location = New System.Drawing.Point(89, 268)
        Me.Btn_CommitModule.Name = "Btn_CommitModule"
        Me.Btn_CommitModule.Size = New System.Drawing.Size(75, 20)
        Me.Btn_CommitModule.TabIndex = 22
        Me.Btn_CommitModule.Text = "Commit"
        Me.Btn_CommitModule.UseVisualStyleBackColor = True
        '
        'Btn_CancelModule
        '
        Me.Btn_CancelModule.Location = New System.Drawing.Point(7, 268)
        Me.Btn_CancelModule.Name = "Btn_CancelModule"
        Me.Btn_CancelModule.Size = New System.Drawing.Size(70, 20)
        Me.Btn_CancelModule.TabIndex = 21
        Me.Btn_CancelModule.Text = "Cancel"
        Me.Btn_CancelModule.UseVisualStyleBackColor = True
        '
        'Txt_scale
        '
        Me.Txt_scale.Location = New System.Drawing.Point(41, 185)
        Me.Txt_scale.Name = "Txt_scale"
        Me.Txt_scale.Size = New System.Drawing.Size(123, 20)
        Me.Txt_scale.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 189)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "scale"
        '
        'Txt_rA
        '
        Me.Txt_rA.Location = New System.Drawing.Point(41, 165)
        Me.Txt_rA.Name = "Txt_rA"
        Me.Txt_rA.Size = New System.Drawing.Size(123, 20)
        Me.Txt_rA.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 169)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "r.angle"
        '
        'Txt_rY
        '
        Me.Txt_rY.Location = New System.Drawing.Point(41, 125)
        Me.Txt_rY.Name = "Txt_rY"
        Me.Txt_rY.Size = New System.Drawing.Size(123, 20)
        Me.Txt_rY.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 129)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "r.y"
        '
        'Txt_rZ
        '
        Me.Txt_rZ.Location = New System.Drawing.Point(41, 145)
        Me.Txt_rZ.Name = "Txt_rZ"
        Me.Txt_rZ.Size = New System.Drawing.Size(123, 20)
        Me.Txt_rZ.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "r.z"
        '
        'Txt_rX
        '
        Me.Txt_rX.Location = New System.Drawing.Point(41, 105)
        Me.Txt_rX.Name = "Txt_rX"
        Me.Txt_rX.Size = New System.Drawing.Size(123, 20)
        Me.Txt_rX.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 109)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "r.x"
        '
        'Txt_tZ
        '
        Me.Txt_tZ.Location = New System.Drawing.Point(41, 85)
        Me.Txt_tZ.Name = "Txt_tZ"
        Me.Txt_tZ.Size = New System.Drawing.Size(123, 20)
        Me.Txt_tZ.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "t.z"
        '
        'Txt_tY
        '
        Me.Txt_tY.Location = New System.Drawing.Point(41, 67)
        Me.Txt_tY.Name = "Txt_tY"
        Me.Txt_tY.Size = New System.Drawing.Size(123, 20)
        Me.Txt_tY.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "t.y"
        '
        'Txt_tX
        '
        Me.Txt_tX.Location = New System.Drawing.Point(41, 50)
        Me.Txt_tX.Name = "Txt_tX"
        Me.Txt_tX.Size = New System.Drawing.Size(123, 20)
        Me.Txt_tX.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "t.x"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Modules:"
        '
        'Cmb_LoadedModules
        '
        Me.Cmb_LoadedModules.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cmb_LoadedModules.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmb_LoadedModules.Enabled = False
        Me.Cmb_LoadedModules.Location = New System.Drawing.Point(56, 8)
        Me.Cmb_LoadedModules.Name = "Cmb_LoadedModules"
        Me.Cmb_LoadedModules.Size = New System.Drawing.Size(108, 21)
        Me.Cmb_LoadedModules.TabIndex = 3
        '
        'TabPageModels
        '
        Me.TabPageModels.Controls.Add(Me.Label18)
        Me.TabPageModels.Controls.Add(Me.Txt_VehicleObjId)
        Me.TabPageModels.Controls.Add(Me.Btn_CreateVehicle)
        Me.TabPageModels.Controls.Add(Me.Chk_FBI)
        Me.TabPageModels.Controls.Add(Me.Label7)
        Me.TabPageModels.Controls.Add(Me.Cmb_AnnSetupPoints)
        Me.TabPageModels.Controls.Add(Me.Label6)
        Me.TabPageModels.Controls.Add(Me.Cmb_RegVehicles)
        Me.TabPageModels.Location = New System.Drawing.Point(4, 22)
        Me.TabPageModels.Name = "TabPageModels"
        Me.TabPageModels.Size = New System.Drawing.Size(603, 316)
        Me.TabPageModels.TabIndex = 2
        Me.TabPageModels.Text = "Models"
        Me.TabPageModels.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 115)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Vehicle's objId"
        '
        'Txt_VehicleObjId
        '
        Me.Txt_VehicleObjId.Location = New System.Drawing.Point(6, 131)
        Me.Txt_VehicleObjId.Name = "Txt_VehicleObjId"
        Me.Txt_VehicleObjId.Size = New System.Drawing.Size(158, 20)
        Me.Txt_VehicleObjId.TabIndex = 6
        '
        'Btn_CreateVehicle
        '
        Me.Btn_CreateVehicle.Location = New System.Drawing.Point(6, 168)
        Me.Btn_CreateVehicle.Name = "Btn_CreateVehicle"
        Me.Btn_CreateVehicle.Size = New System.Drawing.Size(158, 26)
        Me.Btn_CreateVehicle.TabIndex = 5
        Me.Btn_CreateVehicle.Text = "Create (needs some time)"
        Me.Btn_CreateVehicle.UseVisualStyleBackColor = True
        '
        'Chk_FBI
        '
        Me.Chk_FBI.AutoSize = True
        Me.Chk_FBI.Checked = True
        Me.Chk_FBI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_FBI.Location = New System.Drawing.Point(6, 95)
        Me.Chk_FBI.Name = "Chk_FBI"
        Me.Chk_FBI.Size = New System.Drawing.Size(42, 17)
        Me.Chk_FBI.TabIndex = 4
        Me.Chk_FBI.Text = "FBI"
        Me.Chk_FBI.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Announced Setup Points:"
        '
        'Cmb_AnnSetupPoints
        '
        Me.Cmb_AnnSetupPoints.FormattingEnabled = True
        Me.Cmb_AnnSetupPoints.Location = New System.Drawing.Point(6, 68)
        Me.Cmb_AnnSetupPoints.Name = "Cmb_AnnSetupPoints"
        Me.Cmb_AnnSetupPoints.Size = New System.Drawing.Size(158, 21)
        Me.Cmb_AnnSetupPoints.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Registered Vehicles:"
        '
        'Cmb_RegVehicles
        '
        Me.Cmb_RegVehicles.FormattingEnabled = True
        Me.Cmb_RegVehicles.Location = New System.Drawing.Point(6, 28)
        Me.Cmb_RegVehicles.Name = "Cmb_RegVehicles"
        Me.Cmb_RegVehicles.Size = New System.Drawing.Size(158, 21)
        Me.Cmb_RegVehicles.TabIndex = 0
        '
        'TabPageInterface
        '
        Me.TabPageInterface.Controls.Add(Me.Label8)
        Me.TabPageInterface.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInterface.Name = "TabPageInterface"
        Me.TabPageInterface.Size = New System.Drawing.Size(603, 316)
        Me.TabPageInterface.TabIndex = 8
        Me.TabPageInterface.Text = "Interface"
        Me.TabPageInterface.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Firebrick
        Me.Label8.Location = New System.Drawing.Point(3, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(159, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "under construction"
        '
        'DialogMainFilePath
        '
        Me.DialogMainFilePath.AddExtension = False
        Me.DialogMainFilePath.Filter = "X3D-Files|*.x3d|VRML-Files|*.wrl"
        '
        'ConnectionTimer
        '
        Me.ConnectionTimer.Interval = 200
        '
        'DialogLoadLayout
        '
        Me.DialogLoadLayout.Filter = "SrrTrains Layout File|*.srr"
        Me.DialogLoadLayout.FilterIndex = 0
        Me.DialogLoadLayout.Title = "Load an SrrTrains Layout"
        '
        'DialogSaveLayout
        '
        Me.DialogSaveLayout.Filter = "SrrTrains Layout File|*.srr"
        Me.DialogSaveLayout.FilterIndex = 0
        '
        'AutoLoadTimer
        '
        Me.AutoLoadTimer.Interval = 300
        '
        'TheScene
        '
        Me.TheScene.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TheScene.Location = New System.Drawing.Point(170, 21)
        Me.TheScene.Name = "TheScene"
        Me.TheScene.OcxState = CType(resources.GetObject("TheScene.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TheScene.Size = New System.Drawing.Size(437, 305)
        Me.TheScene.TabIndex = 10
        '
        'ModuleInitTimer
        '
        Me.ModuleInitTimer.Interval = 300
        '
        'DialogStartWriteTraceOutput
        '
        Me.DialogStartWriteTraceOutput.DefaultExt = "log"
        Me.DialogStartWriteTraceOutput.Filter = "Trace File|*.log"
        Me.DialogStartWriteTraceOutput.FilterIndex = 0
        Me.DialogStartWriteTraceOutput.InitialDirectory = "C:\"
        Me.DialogStartWriteTraceOutput.Title = "Open Tracer Output File"
        '
        'TBChatOut
        '
        Me.TBChatOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBChatOut.Location = New System.Drawing.Point(0, 351)
        Me.TBChatOut.Multiline = True
        Me.TBChatOut.Name = "TBChatOut"
        Me.TBChatOut.ReadOnly = True
        Me.TBChatOut.Size = New System.Drawing.Size(607, 64)
        Me.TBChatOut.TabIndex = 11
        Me.TBChatOut.Text = "Chat output will follow here ..."
        '
        'PlayFrm
        '
        Me.AcceptButton = Me.BtnSayIt
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(608, 417)
        Me.Controls.Add(Me.TBChatOut)
        Me.Controls.Add(Me.TheScene)
        Me.Controls.Add(Me.TabControlOverall)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PlayFrm"
        Me.Text = "Testframe BS"
        Me.TabControlOverall.ResumeLayout(False)
        Me.TabPageKeys.ResumeLayout(False)
        Me.TabPageKeys.PerformLayout()
        Me.TabPageTracer.ResumeLayout(False)
        Me.TabPageConsole.ResumeLayout(False)
        Me.TabPageConsole.PerformLayout()
        Me.TabPageCommState.ResumeLayout(False)
        Me.TabPageCommState.PerformLayout()
        Me.TabPageChat.ResumeLayout(False)
        Me.TabPageChat.PerformLayout()
        Me.TabPageModules.ResumeLayout(False)
        Me.TabPageModules.PerformLayout()
        Me.TabPageModels.ResumeLayout(False)
        Me.TabPageModels.PerformLayout()
        Me.TabPageInterface.ResumeLayout(False)
        Me.TabPageInterface.PerformLayout()
        CType(Me.TheScene, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControlOverall As System.Windows.Forms.TabControl
    Friend WithEvents TabPageModules As System.Windows.Forms.TabPage
    Friend WithEvents TabPageModels As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCommState As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTracer As System.Windows.Forms.TabPage
    Friend WithEvents TabPageConsole As System.Windows.Forms.TabPage
    Friend WithEvents TabPageKeys As System.Windows.Forms.TabPage
    Friend WithEvents DialogMainFilePath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ConnectionTimer As System.Windows.Forms.Timer
    Friend WithEvents TabPageChat As System.Windows.Forms.TabPage
    Friend WithEvents TabPageInterface As System.Windows.Forms.TabPage
    Friend WithEvents Listb_Keys As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cmb_ConsoleModules As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_ConsoleModules As System.Windows.Forms.Button
    Friend WithEvents Btn_ConsoleObjects As System.Windows.Forms.Button
    Friend WithEvents Cmb_ConsoleObjects As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_ConsoleParameters As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_ConsoleParameters As System.Windows.Forms.Button
    Friend WithEvents Txt_ConsoleValue As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btn_ConsoleRead As System.Windows.Forms.Button
    Friend WithEvents Btn_ConsoleSet As System.Windows.Forms.Button
    Friend WithEvents Btn_ConsoleOptions As System.Windows.Forms.Button
    Friend WithEvents DialogLoadLayout As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DialogSaveLayout As System.Windows.Forms.SaveFileDialog
    Friend WithEvents AutoLoadTimer As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TheScene As AxContact3DLib.AxContact3D
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents Btn_MainWindow As System.Windows.Forms.Button
    Friend WithEvents Cmb_LoadedModules As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Txt_tX As System.Windows.Forms.TextBox
    Friend WithEvents Txt_tZ As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt_tY As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_rX As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Txt_rY As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Txt_rZ As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_rA As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txt_scale As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Btn_CommitModule As System.Windows.Forms.Button
    Friend WithEvents Btn_CancelModule As System.Windows.Forms.Button
    Friend WithEvents Txt_ModuleName As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Update As System.Windows.Forms.Button
    Friend WithEvents Btn_tX As System.Windows.Forms.Button
    Friend WithEvents Btn_Scale As System.Windows.Forms.Button
    Friend WithEvents Btn_rY As System.Windows.Forms.Button
    Friend WithEvents Btn_tZ As System.Windows.Forms.Button
    Friend WithEvents Btn_tY As System.Windows.Forms.Button
    Friend WithEvents ModuleInitTimer As System.Windows.Forms.Timer
    Friend WithEvents Chk_FBI As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cmb_AnnSetupPoints As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Cmb_RegVehicles As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_CreateVehicle As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Txt_VehicleObjId As System.Windows.Forms.TextBox
    Friend WithEvents Btn_ShowTraceOutput As System.Windows.Forms.Button
    Friend WithEvents Btn_TraceLevels As System.Windows.Forms.Button
    Friend WithEvents Btn_OpenTraceFile As System.Windows.Forms.Button
    Friend WithEvents DialogStartWriteTraceOutput As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Btn_ClearTracer As System.Windows.Forms.Button
    Friend WithEvents Btn_CloseTracerFile As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkdLst_ModuleActivity As System.Windows.Forms.CheckedListBox
    Friend WithEvents Chk_CommStateController As System.Windows.Forms.CheckBox
    Friend WithEvents ChkdLst_MocRoles As System.Windows.Forms.CheckedListBox
    Friend WithEvents BtnSayIt As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBChatIn As System.Windows.Forms.TextBox
    Friend WithEvents TBChatOut As System.Windows.Forms.TextBox
End Class
