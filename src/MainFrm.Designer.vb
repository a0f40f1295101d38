<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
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
        Me.GroupBoxScene = New System.Windows.Forms.GroupBox
        Me.GroupBoxLayout = New System.Windows.Forms.GroupBox
        Me.GroupBoxMainFile = New System.Windows.Forms.GroupBox
        Me.GroupBoxWindows = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtMainFileUrl = New System.Windows.Forms.TextBox
        Me.Btn_BrowseMainFile = New System.Windows.Forms.Button
        Me.Chk_MultiUserMode = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_Address = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txt_Port = New System.Windows.Forms.TextBox
        Me.Btn_NewScene = New System.Windows.Forms.Button
        Me.Chk_AutoLoad = New System.Windows.Forms.CheckBox
        Me.Btn_LoadLayout = New System.Windows.Forms.Button
        Me.Btn_SaveLayout = New System.Windows.Forms.Button
        Me.Btn_SaveLayoutAs = New System.Windows.Forms.Button
        Me.Btn_AddModule = New System.Windows.Forms.Button
        Me.Btn_AddVehicle = New System.Windows.Forms.Button
        Me.Btn_AddStatic = New System.Windows.Forms.Button
        Me.Listb_SceneWindows = New System.Windows.Forms.ListBox
        Me.Btn_About = New System.Windows.Forms.Button
        Me.Btn_GetKey = New System.Windows.Forms.Button
        Me.DialogMainFilePath = New System.Windows.Forms.OpenFileDialog
        Me.DialogLoadLayout = New System.Windows.Forms.OpenFileDialog
        Me.DialogSaveLayout = New System.Windows.Forms.SaveFileDialog
        Me.DialogPartFile = New System.Windows.Forms.OpenFileDialog
        Me.GroupBoxScene.SuspendLayout()
        Me.GroupBoxLayout.SuspendLayout()
        Me.GroupBoxMainFile.SuspendLayout()
        Me.GroupBoxWindows.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxScene
        '
        Me.GroupBoxScene.Controls.Add(Me.Label1)
        Me.GroupBoxScene.Controls.Add(Me.TxtMainFileUrl)
        Me.GroupBoxScene.Controls.Add(Me.Btn_BrowseMainFile)
        Me.GroupBoxScene.Controls.Add(Me.Chk_MultiUserMode)
        Me.GroupBoxScene.Controls.Add(Me.Label2)
        Me.GroupBoxScene.Controls.Add(Me.Txt_Address)
        Me.GroupBoxScene.Controls.Add(Me.Label3)
        Me.GroupBoxScene.Controls.Add(Me.Txt_Port)
        Me.GroupBoxScene.Controls.Add(Me.Btn_NewScene)
        Me.GroupBoxScene.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxScene.Name = "GroupBoxScene"
        Me.GroupBoxScene.Size = New System.Drawing.Size(444, 132)
        Me.GroupBoxScene.TabIndex = 0
        Me.GroupBoxScene.TabStop = False
        Me.GroupBoxScene.Text = "Scene"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Main X3D File:"
        '
        'TxtMainFileUrl
        '
        Me.TxtMainFileUrl.Location = New System.Drawing.Point(100, 19)
        Me.TxtMainFileUrl.Name = "TxtMainFileUrl"
        Me.TxtMainFileUrl.Size = New System.Drawing.Size(300, 20)
        Me.TxtMainFileUrl.TabIndex = 1
        '
        'Btn_BrowseMainFile
        '
        Me.Btn_BrowseMainFile.Location = New System.Drawing.Point(406, 18)
        Me.Btn_BrowseMainFile.Name = "Btn_BrowseMainFile"
        Me.Btn_BrowseMainFile.Size = New System.Drawing.Size(30, 22)
        Me.Btn_BrowseMainFile.TabIndex = 2
        Me.Btn_BrowseMainFile.Text = "..."
        Me.Btn_BrowseMainFile.UseVisualStyleBackColor = True
        '
        'Chk_MultiUserMode
        '
        Me.Chk_MultiUserMode.AutoSize = True
        Me.Chk_MultiUserMode.Location = New System.Drawing.Point(100, 46)
        Me.Chk_MultiUserMode.Name = "Chk_MultiUserMode"
        Me.Chk_MultiUserMode.Size = New System.Drawing.Size(103, 17)
        Me.Chk_MultiUserMode.TabIndex = 3
        Me.Chk_MultiUserMode.Text = "Multi User Mode"
        Me.Chk_MultiUserMode.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Server Address:"
        '
        'Txt_Address
        '
        Me.Txt_Address.Location = New System.Drawing.Point(100, 70)
        Me.Txt_Address.Name = "Txt_Address"
        Me.Txt_Address.Size = New System.Drawing.Size(180, 20)
        Me.Txt_Address.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(290, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Port:"
        '
        'Txt_Port
        '
        Me.Txt_Port.Location = New System.Drawing.Point(326, 70)
        Me.Txt_Port.Name = "Txt_Port"
        Me.Txt_Port.Size = New System.Drawing.Size(74, 20)
        Me.Txt_Port.TabIndex = 7
        '
        'Btn_NewScene
        '
        Me.Btn_NewScene.Location = New System.Drawing.Point(100, 98)
        Me.Btn_NewScene.Name = "Btn_NewScene"
        Me.Btn_NewScene.Size = New System.Drawing.Size(140, 24)
        Me.Btn_NewScene.TabIndex = 8
        Me.Btn_NewScene.Text = "Open Scene Window"
        Me.Btn_NewScene.UseVisualStyleBackColor = True
        '
        'GroupBoxLayout
        '
        Me.GroupBoxLayout.Controls.Add(Me.Chk_AutoLoad)
        Me.GroupBoxLayout.Controls.Add(Me.Btn_LoadLayout)
        Me.GroupBoxLayout.Controls.Add(Me.Btn_SaveLayout)
        Me.GroupBoxLayout.Controls.Add(Me.Btn_SaveLayoutAs)
        Me.GroupBoxLayout.Location = New System.Drawing.Point(8, 146)
        Me.GroupBoxLayout.Name = "GroupBoxLayout"
        Me.GroupBoxLayout.Size = New System.Drawing.Size(444, 54)
        Me.GroupBoxLayout.TabIndex = 1
        Me.GroupBoxLayout.TabStop = False
        Me.GroupBoxLayout.Text = "Layout Config"
        '
        'Chk_AutoLoad
        '
        Me.Chk_AutoLoad.AutoSize = True
        Me.Chk_AutoLoad.Location = New System.Drawing.Point(8, 22)
        Me.Chk_AutoLoad.Name = "Chk_AutoLoad"
        Me.Chk_AutoLoad.Size = New System.Drawing.Size(75, 17)
        Me.Chk_AutoLoad.TabIndex = 0
        Me.Chk_AutoLoad.Text = "Auto Load"
        Me.Chk_AutoLoad.UseVisualStyleBackColor = True
        '
        'Btn_LoadLayout
        '
        Me.Btn_LoadLayout.Location = New System.Drawing.Point(120, 18)
        Me.Btn_LoadLayout.Name = "Btn_LoadLayout"
        Me.Btn_LoadLayout.Size = New System.Drawing.Size(100, 24)
        Me.Btn_LoadLayout.TabIndex = 1
        Me.Btn_LoadLayout.Text = "Load..."
        Me.Btn_LoadLayout.UseVisualStyleBackColor = True
        '
        'Btn_SaveLayout
        '
        Me.Btn_SaveLayout.Location = New System.Drawing.Point(226, 18)
        Me.Btn_SaveLayout.Name = "Btn_SaveLayout"
        Me.Btn_SaveLayout.Size = New System.Drawing.Size(100, 24)
        Me.Btn_SaveLayout.TabIndex = 2
        Me.Btn_SaveLayout.Text = "Save"
        Me.Btn_SaveLayout.UseVisualStyleBackColor = True
        '
        'Btn_SaveLayoutAs
        '
        Me.Btn_SaveLayoutAs.Location = New System.Drawing.Point(332, 18)
        Me.Btn_SaveLayoutAs.Name = "Btn_SaveLayoutAs"
        Me.Btn_SaveLayoutAs.Size = New System.Drawing.Size(100, 24)
        Me.Btn_SaveLayoutAs.TabIndex = 3
        Me.Btn_SaveLayoutAs.Text = "Save As..."
        Me.Btn_SaveLayoutAs.UseVisualStyleBackColor = True
        '
        'GroupBoxMainFile
        '
        Me.GroupBoxMainFile.Controls.Add(Me.Btn_AddModule)
        Me.GroupBoxMainFile.Controls.Add(Me.Btn_AddVehicle)
        Me.GroupBoxMainFile.Controls.Add(Me.Btn_AddStatic)
        Me.GroupBoxMainFile.Location = New System.Drawing.Point(8, 206)
        Me.GroupBoxMainFile.Name = "GroupBoxMainFile"
        Me.GroupBoxMainFile.Size = New System.Drawing.Size(444, 54)
        Me.GroupBoxMainFile.TabIndex = 2
        Me.GroupBoxMainFile.TabStop = False
        Me.GroupBoxMainFile.Text = "Main File"
        '
        'Btn_AddModule
        '
        Me.Btn_AddModule.Location = New System.Drawing.Point(8, 18)
        Me.Btn_AddModule.Name = "Btn_AddModule"
        Me.Btn_AddModule.Size = New System.Drawing.Size(138, 24)
        Me.Btn_AddModule.TabIndex = 0
        Me.Btn_AddModule.Text = "Add Module..."
        Me.Btn_AddModule.UseVisualStyleBackColor = True
        '
        'Btn_AddVehicle
        '
        Me.Btn_AddVehicle.Location = New System.Drawing.Point(152, 18)
        Me.Btn_AddVehicle.Name = "Btn_AddVehicle"
        Me.Btn_AddVehicle.Size = New System.Drawing.Size(138, 24)
        Me.Btn_AddVehicle.TabIndex = 1
        Me.Btn_AddVehicle.Text = "Add Vehicle..."
        Me.Btn_AddVehicle.UseVisualStyleBackColor = True
        '
        'Btn_AddStatic
        '
        Me.Btn_AddStatic.Location = New System.Drawing.Point(296, 18)
        Me.Btn_AddStatic.Name = "Btn_AddStatic"
        Me.Btn_AddStatic.Size = New System.Drawing.Size(138, 24)
        Me.Btn_AddStatic.TabIndex = 2
        Me.Btn_AddStatic.Text = "Add Static..."
        Me.Btn_AddStatic.UseVisualStyleBackColor = True
        '
        'GroupBoxWindows
        '
        Me.GroupBoxWindows.Controls.Add(Me.Listb_SceneWindows)
        Me.GroupBoxWindows.Location = New System.Drawing.Point(460, 8)
        Me.GroupBoxWindows.Name = "GroupBoxWindows"
        Me.GroupBoxWindows.Size = New System.Drawing.Size(172, 252)
        Me.GroupBoxWindows.TabIndex = 3
        Me.GroupBoxWindows.TabStop = False
        Me.GroupBoxWindows.Text = "Scene Windows"
        '
        'Listb_SceneWindows
        '
        Me.Listb_SceneWindows.DisplayMember = "Text"
        Me.Listb_SceneWindows.FormattingEnabled = True
        Me.Listb_SceneWindows.Location = New System.Drawing.Point(8, 19)
        Me.Listb_SceneWindows.Name = "Listb_SceneWindows"
        Me.Listb_SceneWindows.Size = New System.Drawing.Size(156, 225)
        Me.Listb_SceneWindows.TabIndex = 0
        '
        'Btn_About
        '
        Me.Btn_About.Location = New System.Drawing.Point(8, 266)
        Me.Btn_About.Name = "Btn_About"
        Me.Btn_About.Size = New System.Drawing.Size(100, 24)
        Me.Btn_About.TabIndex = 4
        Me.Btn_About.Text = "About..."
        Me.Btn_About.UseVisualStyleBackColor = True
        '
        'Btn_GetKey
        '
        Me.Btn_GetKey.Location = New System.Drawing.Point(114, 266)
        Me.Btn_GetKey.Name = "Btn_GetKey"
        Me.Btn_GetKey.Size = New System.Drawing.Size(100, 24)
        Me.Btn_GetKey.TabIndex = 5
        Me.Btn_GetKey.Text = "Get Key..."
        Me.Btn_GetKey.UseVisualStyleBackColor = True
        '
        'DialogMainFilePath
        '
        Me.DialogMainFilePath.AddExtension = False
        Me.DialogMainFilePath.Filter = "X3D-Files|*.x3d|VRML-Files|*.wrl"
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
        'DialogPartFile
        '
        Me.DialogPartFile.Filter = "SrrTrains Files|*.srr|X3D-Files|*.x3d|All Files|*.*"
        Me.DialogPartFile.Title = "Choose the File of the Part"
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 298)
        Me.Controls.Add(Me.Btn_GetKey)
        Me.Controls.Add(Me.Btn_About)
        Me.Controls.Add(Me.GroupBoxWindows)
        Me.Controls.Add(Me.GroupBoxMainFile)
        Me.Controls.Add(Me.GroupBoxLayout)
        Me.Controls.Add(Me.GroupBoxScene)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainFrm"
        Me.Text = "ObtaLin"
        Me.GroupBoxScene.ResumeLayout(False)
        Me.GroupBoxScene.PerformLayout()
        Me.GroupBoxLayout.ResumeLayout(False)
        Me.GroupBoxLayout.PerformLayout()
        Me.GroupBoxMainFile.ResumeLayout(False)
        Me.GroupBoxMainFile.PerformLayout()
        Me.GroupBoxWindows.ResumeLayout(False)
        Me.GroupBoxWindows.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxScene As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxLayout As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxMainFile As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxWindows As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMainFileUrl As System.Windows.Forms.TextBox
    Friend WithEvents Btn_BrowseMainFile As System.Windows.Forms.Button
    Friend WithEvents Chk_MultiUserMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Address As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Port As System.Windows.Forms.TextBox
    Friend WithEvents Btn_NewScene As System.Windows.Forms.Button
    Friend WithEvents Chk_AutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_LoadLayout As System.Windows.Forms.Button
    Friend WithEvents Btn_SaveLayout As System.Windows.Forms.Button
    Friend WithEvents Btn_SaveLayoutAs As System.Windows.Forms.Button
    Friend WithEvents Btn_AddModule As System.Windows.Forms.Button
    Friend WithEvents Btn_AddVehicle As System.Windows.Forms.Button
    Friend WithEvents Btn_AddStatic As System.Windows.Forms.Button
    Friend WithEvents Listb_SceneWindows As System.Windows.Forms.ListBox
    Friend WithEvents Btn_About As System.Windows.Forms.Button
    Friend WithEvents Btn_GetKey As System.Windows.Forms.Button
    Friend WithEvents DialogMainFilePath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DialogLoadLayout As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DialogSaveLayout As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DialogPartFile As System.Windows.Forms.OpenFileDialog
End Class
