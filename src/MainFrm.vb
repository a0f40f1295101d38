''' <summary>
''' Main window that keeps a layout config in step with its text boxes and opens scene windows that
''' share its configs. SetOverallConfig builds the layout config from the overall config's schema
''' and fills the boxes; the boxes flow back into it only through saveLayout. Scene windows are made
''' with the overall and registration configs, listed in Listb_SceneWindows, and reach module
''' transformations and vehicle data through the public read and save methods, which pass straight
''' to the layout config. Adding a module, vehicle or static part first loads the main file named in
''' the box and aligns the layout's modules with it.
''' </summary>
Public Class MainFrm

    ''' <summary>
    ''' Both stay Nothing until their Set methods run, so GetRegistrationInfo and closing the form
    ''' need SetRegistrationConfig to have been called first.
    ''' </summary>
    Private m_overallConfig As OverallConfig
    Private m_registrationConfig As RegistrationConfig
    ''' <summary>
    ''' Made only in SetOverallConfig and used unchecked by every layout method and by FormClosing,
    ''' so SetOverallConfig has to run before the form is used or closed.
    ''' </summary>
    Private m_layoutConfig As LayoutConfig
    ''' <summary>
    ''' The layout config validates against the overall config's schema, so it is made here.
    ''' </summary>
    Public Sub SetOverallConfig(ByVal overallConfig As OverallConfig)
        m_overallConfig = overallConfig
        ' Each call replaces the layout config, and any unsaved changes in the old one are dropped
        ' without the save question that closing asks.
        m_layoutConfig = New LayoutConfig(overallConfig.getSchemaFile())
        ' The boxes are overwritten with the new layout config's values, so anything typed in them
        ' before is lost.
        showLayoutConfig()
    End Sub
    Public Sub SetRegistrationConfig(ByVal registrationConfig As RegistrationConfig)
        m_registrationConfig = registrationConfig
    End Sub
    Public Function GetOverallConfig() As OverallConfig
        Return m_overallConfig
    End Function
    Public Function GetRegistrationInfo() As RegistrationInfo
        Return m_registrationConfig.getRegistrationInfo()
    End Function

    'trace levels each scene window starts with, as DlgTraceLevels shows them
    Public m_defTLSrrOper As Integer = 1
    Public m_defTLSrrInit As Integer = 1
    Public m_defTLCommOper As Integer = 1
    Public m_defTLCommInit As Integer = 1
    Public m_defTLTrainOver As Integer = 1
    Public m_defTLModules As String = "*=1,1"
    Public m_defTLObjects As String = "*-*=1"

#Region "Form Life Time"
    ''' <summary>
    ''' Scene windows close first, since they may still save a module transformation into the
    ''' layout config; the registration config is saved last.
    ''' </summary>
    Private Sub MainFrm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' each scene window unlists itself while closing, so a copy of the list is walked
        For Each sceneWindow As PlayFrm In New ArrayList(Listb_SceneWindows.Items)
            sceneWindow.Close()
        Next
        ' With YesNo and no Cancel, closing is never stopped here; answering No leaves the layout
        ' changes unsaved.
        If (m_layoutConfig.isChanged()) Then
            If (MsgBox("Do you want to save the changed layout config?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Important Question") = MsgBoxResult.Yes) Then
                ' A layout config that was never saved still gets the Save dialog here, and
                ' cancelling that dialog loses the changes.
                saveLayout(False)
            End If
        End If
        ' Runs on every close, whatever was answered; the tests check that it writes the
        ' registration file again.
        m_registrationConfig.finish()
    End Sub
#End Region

#Region "Scene Windows"
    Private Sub Btn_NewScene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_NewScene.Click
        openSceneWindow()
    End Sub
    Private Sub openSceneWindow()
        ' The configs are set before Show raises the new window's Load event, and the window is
        ' listed before it appears.
        Dim sceneWindow As New PlayFrm
        sceneWindow.SetOverallConfig(m_overallConfig)
        sceneWindow.SetRegistrationConfig(m_registrationConfig)
        Listb_SceneWindows.Items.Add(sceneWindow)
        sceneWindow.Show()
    End Sub
    Public Sub removeWindow(ByVal sceneWindow As PlayFrm)
        ' Removing a window that isn't listed does nothing, so calling this twice for one window
        ' has no further effect.
        Listb_SceneWindows.Items.Remove(sceneWindow)
    End Sub
    Private Sub Btn_BrowseMainFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_BrowseMainFile.Click
        If (DialogMainFilePath.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Only the box changes; the layout config gets the path at the next saveLayout.
            TxtMainFileUrl.Text = DialogMainFilePath.FileName
        End If
    End Sub
#End Region

#Region "Layout Config"
    Private Sub showLayoutConfig()
        ' A relative main file path comes back resolved, as the tests show with layout.x3d
        ' becoming the full path in the layout file's folder.
        TxtMainFileUrl.Text = m_layoutConfig.getMainFilePath()
        Txt_Address.Text = m_layoutConfig.getAddress()
        Txt_Port.Text = m_layoutConfig.getPort()
        Chk_AutoLoad.Checked = m_layoutConfig.getAutoLoad()
    End Sub
    Private Sub Btn_LoadLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LoadLayout.Click
        If (DialogLoadLayout.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' A file the schema refuses gives False; one with a repeated module name or vehicle
            ' id throws.
            Try
                ' False leaves the boxes and the open scene windows as they were.
                If (m_layoutConfig.Load(DialogLoadLayout.FileName)) Then
                    showLayoutConfig()
                    If (m_layoutConfig.getAutoLoad()) Then
                        ' Opens one more scene window beside any already open; it replaces none.
                        openSceneWindow()
                    End If
                Else
                    MsgBox("could not load layout config " & DialogLoadLayout.FileName)
                End If
            Catch ex As Exception
                MsgBox("when loading layout config: " & ex.Message)
            End Try
        End If
    End Sub
    Private Sub Btn_SaveLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SaveLayout.Click
        saveLayout(False)
    End Sub
    Private Sub Btn_SaveLayoutAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SaveLayoutAs.Click
        saveLayout(True)
    End Sub
    ''' <summary>
    ''' Writes the boxes back into the layout config and saves it; a new config is always saved as.
    ''' </summary>
    Private Sub saveLayout(ByVal saveAs As Boolean)
        ' The box values stay in the layout config even if the Save dialog below is then
        ' cancelled.
        m_layoutConfig.setMainFilePath(TxtMainFileUrl.Text)
        m_layoutConfig.setAutoLoad(Chk_AutoLoad.Checked)
        m_layoutConfig.setMU(Txt_Address.Text, Txt_Port.Text)
        ' Or evaluates isNew even when saveAs is True. Example: Save on a layout loaded from a
        ' file rewrites that file, while Save on one never saved opens the dialog just as Save As
        ' does.
        If (saveAs Or m_layoutConfig.isNew()) Then
            If (DialogSaveLayout.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Later plain saves go to this new file, as the tests' exit save into copy.srr
                ' shows.
                m_layoutConfig.SaveAs(DialogSaveLayout.FileName)
            End If
        Else
            m_layoutConfig.Save()
        End If
    End Sub
    Public Sub registerModule(ByVal moduleName As String, ByVal filePath As String)
        ' Adds to the layout config only; a name the main file lacks is dropped again by the next
        ' loadMainFile.
        m_layoutConfig.addModule(moduleName, filePath)
    End Sub
    Public Function readModuleTransformation(ByVal moduleName As String) As Transformation
        ' Gives Nothing for a name the layout config doesn't hold.
        Return m_layoutConfig.getTransform(moduleName)
    End Function
    Public Sub saveModuleTransformation(ByVal moduleName As String, ByVal transf As Transformation)
        m_layoutConfig.setTransform(moduleName, transf)
    End Sub
    Public Function readVehicleIds() As List(Of String)
        Return m_layoutConfig.getVehicleIds()
    End Function
    Public Function readVehicleFilePath(ByVal vehicleId As String) As String
        Return m_layoutConfig.getVehicleFilePath(vehicleId)
    End Function
#End Region

#Region "Main File"
    ''' <summary>
    ''' Loads the main file named in TxtMainFileUrl and brings the layout config in line with its
    ''' modules; gives Nothing if the file can't be loaded.
    ''' </summary>
    Private Function loadMainFile() As MainFile
        Dim mainFile As New MainFile
        If Not (mainFile.Load(TxtMainFileUrl.Text)) Then
            Return Nothing
        End If
        ' the module lists exist only when the main file has its module group and script
        If (mainFile.isRegisterable()) Then
            ' The layout config is realigned before any part dialog opens, so it changes even when
            ' the user cancels afterwards.
            Dim moduleNames As List(Of String) = mainFile.getModuleNames()
            Dim i As Integer
            ' Name i is paired with file path i, so both lists must come from the main file in the
            ' same order and of the same length.
            For i = 0 To moduleNames.Count - 1
                m_layoutConfig.addModule(moduleNames(i), mainFile.getFilePaths()(i))
            Next
            ' Layout entries whose name the main file lacks are removed along with their
            ' transformations, such as the tests' "gone".
            m_layoutConfig.removeUnknownModules(moduleNames)
        End If
        Return mainFile
    End Function
    Private Sub Btn_AddModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddModule.Click
        Dim mainFile As MainFile = loadMainFile()
        ' AndAlso keeps the part dialog closed when the main file fails to load; no message says
        ' so.
        If (mainFile IsNot Nothing) AndAlso (DialogPartFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' The dialog gets the layout config so it can refuse a module name the layout already
            ' holds; on such a name it stays open, so OK comes back only for a new name.
            DlgModuleCheck.setLayoutConfig(m_layoutConfig)
            DlgModuleCheck.Txt_ModuleLocation.Text = DialogPartFile.FileName
            If (DlgModuleCheck.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Checked again because the dialog can be filled in for any main file; only a
                ' registerable one takes the module.
                If (mainFile.isRegisterable()) Then
                    mainFile.createModule(DlgModuleCheck.Txt_ModuleName.Text, DlgModuleCheck.Txt_ModuleLocation.Text)
                    ' The main file is saved before the layout config learns the module, so an
                    ' exception in Save leaves the layout without it.
                    mainFile.Save()
                    m_layoutConfig.addModule(DlgModuleCheck.Txt_ModuleName.Text, DlgModuleCheck.Txt_ModuleLocation.Text)
                Else
                    MsgBox("The main file lacks its module group or its module script.")
                End If
            End If
        End If
    End Sub
    Private Sub Btn_AddVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddVehicle.Click
        Dim mainFile As MainFile = loadMainFile()
        If (mainFile IsNot Nothing) AndAlso (DialogPartFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            DlgVehicleCheck.setLayoutConfig(m_layoutConfig)
            DlgVehicleCheck.Txt_VehicleLocation.Text = DialogPartFile.FileName
            If (DlgVehicleCheck.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' The main file and the layout config both get the id and the original part path,
                ' which the tests read back unchanged.
                mainFile.createVehicle(DlgVehicleCheck.Txt_VehicleId.Text, DlgVehicleCheck.Txt_VehicleLocation.Text)
                m_layoutConfig.addVehicle(DlgVehicleCheck.Txt_VehicleId.Text, DlgVehicleCheck.Txt_VehicleLocation.Text)
            End If
        End If
    End Sub
    Private Sub Btn_AddStatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddStatic.Click
        Dim mainFile As MainFile = loadMainFile()
        If (mainFile IsNot Nothing) AndAlso (DialogPartFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Only the main file is told of a static part; the layout config gets nothing.
            mainFile.createStatic(DialogPartFile.FileName)
        End If
    End Sub
#End Region

#Region "Registration"
    Private Sub Btn_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_About.Click
        AboutBox.ShowDialog()
    End Sub
    Private Sub Btn_GetKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GetKey.Click
        DlgGetKey.ShowDialog()
    End Sub
#End Region

End Class
