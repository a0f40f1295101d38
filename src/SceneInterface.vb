' Connects a PlayFrm test window to the scene loaded in its Contact control. User actions become
' setNodeEventIn calls on named scene nodes (SceneInterface, SrrControl, ModuleScript,
' TrainManager, Conn), and scene output events come back through the single EventOutObserver
' callback. load subscribes to the event outs and tags each one with an integer constant, which
' callback uses to dispatch. setIdleScene unsubscribes every group whose advised flag is set and
' then swaps in the idle scene. The panels are switched on only when srrInitialized reports true;
' in multiuser mode this follows a Conn connection, otherwise singleInit starts it at once. Module
' editing runs as startModify, then transform updates, then execute true or false, and the
' comm-state lists reported by SrrControl are kept in fields and redrawn as checked lists.
Imports ContactComLib

''' <summary>The connection between the Contact engine of the client and the test frame.</summary>
Public Class SceneInterface
    Implements ContactComLib.EventOutObserver

    ''' <summary>
    ''' Owning form; every UI read or write and every scene call (through its TheScene control) goes
    ''' through this reference.
    ''' </summary>
    Dim m_myForm As PlayFrm

    ''' <summary>
    ''' userData tags passed as the second argument of advise; callback compares userData against
    ''' them to decide which event out fired, so each value must stay unique within this set.
    ''' </summary>
    Const ConnIsActive As Integer = 1
    Const Multiuser As Integer = 2
    Const CommParam As Integer = 3
    Const CarriedKeys As Integer = 4
    Const ConsoleResponse As Integer = 5
    Const Nickname As Integer = 6
    Const DynamicModules As Integer = 7
    Const Enabled As Integer = 8
    Const ModuleName As Integer = 9
    Const Translation As Integer = 10
    Const Rotation As Integer = 11
    Const Scale As Integer = 12
    Const TransformInit As Integer = 13
    Const SaveTrans As Integer = 14
    Const SetupPoints As Integer = 15
    Const Vehicles As Integer = 16
    Const TracerOutput As Integer = 17
    Const TLSrrControl As Integer = 18
    Const TLCommControl As Integer = 19
    Const TLTrainControl As Integer = 20
    Const TLModules As Integer = 21
    Const TLObjects As Integer = 22
    Const CommStateController As Integer = 23
    Const CommStateRegisteredModules As Integer = 24
    Const CommStateActiveModules As Integer = 25
    Const CommStateMocRoles As Integer = 26
    Const HasSaid As Integer = 27

    ''' <summary>
    ''' Each flag records that one group of event outs has been advised. load sets a flag right
    ''' after its advise calls return, so if load throws partway only the groups already subscribed
    ''' are flagged and setIdleScene unadvises exactly those. m_initAdvised belongs to the CommParam
    ''' (srrInitialized) subscription.
    ''' </summary>
    Dim m_connAdvised As Boolean = False
    Dim m_muAdvised As Boolean = False
    Dim m_initAdvised As Boolean = False
    Dim m_keysAdvised As Boolean = False
    Dim m_consoleAdvised As Boolean = False
    Dim m_nicknameAdvised As Boolean = False
    Dim m_modulesAdvised As Boolean = False
    Dim m_vehiclesAdvised As Boolean = False
    Dim m_tracerAdvised As Boolean = False
    Dim m_commStateAdvised As Boolean = False
    Dim m_hasSaidAdvised As Boolean = False

    ''' <summary>
    ''' Highlight and normal fonts for the transformation buttons, captured once in the constructor.
    ''' </summary>
    Dim m_boldFont As System.Drawing.Font
    Dim m_stdFont As System.Drawing.Font

    ' stores the current comm state
    Dim m_commStateController As Boolean = False
    ''' <summary>
    ''' Latest lists reported by SrrControl; each is cleared and refilled entirely whenever its
    ''' event arrives, never merged.
    ''' </summary>
    Dim m_commStateRegisteredModules As New List(Of String)
    Dim m_commStateActiveModules As New List(Of String)
    Dim m_commStateMocRoles As New List(Of String)

    ' stores the last read list (using updateCommStateBoolArrays)
    Dim m_commStateBoolActMod As New List(Of Boolean)
    ''' <summary>
    ''' Index-aligned with m_commStateRegisteredModules: entry i tells whether registered module i
    ''' appears in the active-module list or in the MOC-role list. Example: registered [A, B, C]
    ''' with active [B] gives [False, True, False].
    ''' </summary>
    Dim m_commStateBoolMocRol As New List(Of Boolean)

    Public Sub New(ByVal myForm As PlayFrm)
        m_myForm = myForm
        ' The fonts are taken from Btn_tX and Btn_tY as they stand at construction;
        ' resetTransfButtons then gives all five buttons the standard font, so from here on the
        ' bold font appears only through setGraphicHandling.
        m_boldFont = myForm.Btn_tX.Font
        m_stdFont = myForm.Btn_tY.Font
        resetTransfButtons()
    End Sub


    '##################################################################
    ' Layout / initialization / shutdown
    '##################################################################


    ''' <summary>Sets scene back to "idle" mode.</summary>
    Public Sub setIdleScene()
        ' switch off module script so that the host will not enter a loop
        m_myForm.TheScene.setNodeEventIn("Conn", "enabled", "false")

        ' Each group is unadvised only when its flag is set, and the flag is cleared afterwards,
        ' so a repeated call, or a call after a partly failed load, never unadvises an observer
        ' that was not registered.
        If (m_hasSaidAdvised) Then
            getEOHasSaid.unAdvise(Me)
            m_hasSaidAdvised = False
        End If
        If (m_commStateAdvised) Then
            getEOCommStateController.unAdvise(Me)
            getEOCommStateRegisteredModules.unAdvise(Me)
            getEOCommStateActiveModules.unAdvise(Me)
            getEOCommStateMocRoles.unAdvise(Me)
            m_commStateAdvised = False
        End If
        If (m_tracerAdvised) Then
            getEOTracerOutput.unAdvise(Me)
            getEOTLSrrControl.unAdvise(Me)
            getEOTLCommControl.unAdvise(Me)
            getEOTLTrainControl.unAdvise(Me)
            getEOTLModules.unAdvise(Me)
            getEOTLObjects.unAdvise(Me)

            m_tracerAdvised = False
        End If
        If (m_vehiclesAdvised) Then
            getEOSetupPoints.unAdvise(Me)
            getEOVehicles.unAdvise(Me)
            m_vehiclesAdvised = False
        End If
        If (m_modulesAdvised) Then
            getEODynamicModules.unAdvise(Me)
            getEOEnabled.unAdvise(Me)
            getEOModuleName.unAdvise(Me)
            getEOTranslation.unAdvise(Me)
            getEORotation.unAdvise(Me)
            getEOScale.unAdvise(Me)
            getEOTransformInit.unAdvise(Me)
            getEOSave.unAdvise(Me)
            m_modulesAdvised = False
        End If
        If (m_nicknameAdvised) Then
            getEONickname.unAdvise(Me)
            m_nicknameAdvised = False
        End If
        If (m_consoleAdvised) Then
            getEOConsoleResponse.unAdvise(Me)
            m_consoleAdvised = False
        End If
        If (m_keysAdvised) Then
            getEOCarriedKeys.unAdvise(Me)
            m_keysAdvised = False
        End If
        If (m_initAdvised) Then
            getEOCommParam.unAdvise(Me)
            m_initAdvised = False
        End If
        If (m_muAdvised) Then
            getEOMultiuser.unAdvise(Me)
            m_muAdvised = False
        End If
        If (m_connAdvised) Then
            getEOIsActive.unAdvise(Me)
            m_connAdvised = False
        End If

        ' The carried-keys list belongs to the old layout; the next layout fills it again through
        ' the CarriedKeys event.
        m_myForm.Listb_Keys.Items.Clear()

        ' The url changes only after all unAdvise calls, so the getters still find their nodes in
        ' the layout that is loaded at that time.
        m_myForm.TheScene.url = MainFrm.GetOverallConfig().getIdleScenePath()
        m_myForm.Text = "Idle Scene Instance"

        ' The module, tracer and comm-state controls stay disabled until a successful CommParam
        ' event turns them back on.
        initModulesInterface(False)
        activateTracerInterface(False)
        activateCommStateInterface(False)
        m_myForm.Refresh()
    End Sub

    ''' <summary>Loads the layout specified in MainFrm.TxtMainFileUrl.</summary>
    Public Sub load()
        ' Refresh repaints the status text before the layout load that follows.
        m_myForm.LblStatus.Text = "initializing..."
        m_myForm.Refresh()

        ' load the train layout
        m_myForm.TheScene.url = MainFrm.TxtMainFileUrl.Text
        ' Any exception from an advise or scene call skips the rest of the sequence and lands in
        ' Catch; flags already set stay set so that setIdleScene can undo them.
        Try
            ' subscribe for events coming from the Contact engine of the client
            getEOTracerOutput.advise(Me, TracerOutput)
            getEOTLSrrControl.advise(Me, TLSrrControl)
            getEOTLCommControl.advise(Me, TLCommControl)
            getEOTLTrainControl.advise(Me, TLTrainControl)
            getEOTLModules.advise(Me, TLModules)
            getEOTLObjects.advise(Me, TLObjects)
            ' Defaults from MainFrm are copied into the form and pushed to the scene, so each
            ' loaded layout starts with the configured trace levels; the TL callbacks later
            ' overwrite these fields with the values the scene reports back.
            m_myForm.m_TLSrrOper = MainFrm.m_defTLSrrOper
            m_myForm.m_TLSrrInit = MainFrm.m_defTLSrrInit
            m_myForm.m_TLCommOper = MainFrm.m_defTLCommOper
            m_myForm.m_TLCommInit = MainFrm.m_defTLCommInit
            m_myForm.m_TLTrainOver = MainFrm.m_defTLTrainOver
            m_myForm.m_TLModules = MainFrm.m_defTLModules
            m_myForm.m_TLObjects = MainFrm.m_defTLObjects
            setTraceLevelsInScene()
            m_tracerAdvised = True

            getEOCommStateController.advise(Me, CommStateController)
            getEOCommStateRegisteredModules.advise(Me, CommStateRegisteredModules)
            getEOCommStateActiveModules.advise(Me, CommStateActiveModules)
            getEOCommStateMocRoles.advise(Me, CommStateMocRoles)
            m_commStateAdvised = True

            getEONickname.advise(Me, Nickname)
            m_nicknameAdvised = True

            getEOConsoleResponse.advise(Me, ConsoleResponse)
            m_consoleAdvised = True

            getEOCarriedKeys.advise(Me, CarriedKeys)
            m_keysAdvised = True

            getEOCommParam.advise(Me, CommParam)
            m_initAdvised = True

            getEOMultiuser.advise(Me, Multiuser)
            m_muAdvised = True

            ' initVehiclesInterface catches its own errors and disables the vehicle controls
            ' instead of aborting the load.
            initVehiclesInterface(True)

            getEOHasSaid.advise(Me, HasSaid)
            m_hasSaidAdvised = True

            ' In multiuser mode Conn is disabled first, isActive is advised before Conn is
            ' re-enabled so its result reaches callback, and address and port are set while the
            ' node is disabled.
            If (MainFrm.Chk_MultiUserMode.Checked) Then
                m_myForm.TheScene.setNodeEventIn("Conn", "enabled", "false")

                getEOIsActive.advise(Me, ConnIsActive)
                m_connAdvised = True

                m_myForm.TheScene.setNodeEventIn("Conn", "address", MainFrm.Txt_Address.Text)
                m_myForm.TheScene.setNodeEventIn("Conn", "port", MainFrm.Txt_Port.Text)
                m_myForm.TheScene.setNodeEventIn("Conn", "enabled", "true")
            Else
                ' no need to wait - start initialization sequence
                m_myForm.TheScene.setNodeEventIn("SceneInterface", "singleInit", "true")
            End If
        Catch ex As Exception

            ' treat exceptions as if train layout has not been loaded
            m_myForm.LblStatus.Text = "no SrrTrains layout!"
        End Try
    End Sub

    ''' <summary>Sends current trace levels (as set in the test frame) to
    ''' the scene.</summary>
    Public Sub setTraceLevelsInScene()
        Try
            ' Str adds a leading space for non-negative numbers, so operation level 3 and init
            ' level 2 produce "[ 3  2]", a space-separated two-value list; the module and object
            ' levels are sent as stored strings without brackets.
            m_myForm.TheScene.setNodeEventIn("SrrControl", "traceLevelSrrControlRequest", _
                                             "[" & Str(m_myForm.m_TLSrrOper) & " " & _
                                             Str(m_myForm.m_TLSrrInit) & "]")
            m_myForm.TheScene.setNodeEventIn("SrrControl", "traceLevelCommControlRequest", _
                                             "[" & Str(m_myForm.m_TLCommOper) & " " & _
                                             Str(m_myForm.m_TLCommInit) & "]")
            m_myForm.TheScene.setNodeEventIn("SrrControl", "traceLevelTrainControlRequest", _
                                             "[" & Str(m_myForm.m_TLTrainOver) & "]")
            m_myForm.TheScene.setNodeEventIn("SrrControl", "traceLevelModulesRequest", _
                                             m_myForm.m_TLModules)
            m_myForm.TheScene.setNodeEventIn("SrrControl", "traceLevelObjectsRequest", _
                                             m_myForm.m_TLObjects)
        Catch ex As Exception

            ' treat exceptions as if train layout has not been loaded
            m_myForm.LblStatus.Text = "could not set trace levels!"
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables all five tracer buttons together.
    ''' </summary>
    Private Sub activateTracerInterface(ByVal flag As Boolean)
        m_myForm.Btn_TraceLevels.Enabled = flag
        m_myForm.Btn_ShowTraceOutput.Enabled = flag
        m_myForm.Btn_ClearTracer.Enabled = flag
        m_myForm.Btn_OpenTraceFile.Enabled = flag
        m_myForm.Btn_CloseTracerFile.Enabled = flag
    End Sub

    ''' <summary>
    ''' Rebuilds both checked lists from scratch. Both lists show every registered module and take
    ''' their check states from the bool arrays, which are refreshed first so they have the same
    ''' length as the registered list.
    ''' </summary>
    Private Sub updateCommStateDisplay()
        updateCommStateBoolArrays()
        m_myForm.Chk_CommStateController.Checked = m_commStateController
        m_myForm.ChkdLst_ModuleActivity.Items.Clear()
        For Ix = 0 To m_commStateRegisteredModules.Count - 1
            m_myForm.ChkdLst_ModuleActivity.Items.Add(m_commStateRegisteredModules(Ix))
            m_myForm.ChkdLst_ModuleActivity.SetItemChecked(Ix, m_commStateBoolActMod(Ix))
        Next

        m_myForm.ChkdLst_MocRoles.Items.Clear()
        For Ix = 0 To m_commStateRegisteredModules.Count - 1
            m_myForm.ChkdLst_MocRoles.Items.Add(m_commStateRegisteredModules(Ix))
            m_myForm.ChkdLst_MocRoles.SetItemChecked(Ix, m_commStateBoolMocRol(Ix))
        Next
    End Sub

    ''' <summary>
    ''' findModule is run twice per registered module, once against the active modules and once
    ''' against the MOC roles.
    ''' </summary>
    Private Sub updateCommStateBoolArrays()
        m_commStateBoolActMod.Clear()
        m_commStateBoolMocRol.Clear()
        For Ix = 0 To m_commStateRegisteredModules.Count - 1
            m_commStateBoolActMod.Add(findModule(m_commStateRegisteredModules(Ix), m_commStateActiveModules))
            m_commStateBoolMocRol.Add(findModule(m_commStateRegisteredModules(Ix), m_commStateMocRoles))
        Next
    End Sub

    ''' <summary>
    ''' Only a request to become controller can be sent; the checkbox shows the real state only once
    ''' the CommStateController event returns it.
    ''' </summary>
    Public Sub updateController()
        If (m_myForm.Chk_CommStateController.Checked) Then
            Try
                m_myForm.TheScene.setNodeEventIn("SrrControl", "controllerRequest", "true")
            Catch ex As Exception
                m_myForm.LblStatus.Text = "Could not send controller request!"
            End Try
        Else
            ' cannot remove the controller in the test frame
            m_myForm.Chk_CommStateController.Checked = m_commStateController
        End If
    End Sub

    ''' <summary>
    ''' Builds a space-separated list of quoted names of the checked modules. For the selected index
    ''' the check state is read inverted. Example: A checked, B selected and unchecked, C unchecked
    ''' gives [ "A" "B"]. If nothing qualifies, ["none"] is sent instead of an empty list.
    ''' </summary>
    Public Sub updateModuleActivity()
        Dim modList As String = "["
        For i As Integer = 0 To m_myForm.ChkdLst_ModuleActivity.Items.Count - 1
            If (i <> m_myForm.ChkdLst_ModuleActivity.SelectedIndex) Then
                If (m_myForm.ChkdLst_ModuleActivity.GetItemChecked(i)) Then
                    modList += " """ + m_myForm.ChkdLst_ModuleActivity.Items(i) + """"
                End If
            Else
                If (Not m_myForm.ChkdLst_ModuleActivity.GetItemChecked(i)) Then
                    modList += " """ + m_myForm.ChkdLst_ModuleActivity.Items(i) + """"
                End If
            End If
        Next
        modList += "]"
        If (modList = "[]") Then
            modList = "[""none""]"
        End If

        Try
            m_myForm.TheScene.setNodeEventIn("SrrControl", "activatedModulesRequest", modList)
        Catch ex As Exception
            m_myForm.LblStatus.Text = "could not send active modules!"
        End Try
    End Sub

    ''' <summary>
    ''' Same construction as updateModuleActivity, applied to the MOC-role list and sent as
    ''' mocRequest, with the same inverted selected item and the ["none"] fallback.
    ''' </summary>
    Public Sub updateMocRoles()
        Dim modList As String = "["
        For i As Integer = 0 To m_myForm.ChkdLst_MocRoles.Items.Count - 1
            If (i <> m_myForm.ChkdLst_MocRoles.SelectedIndex) Then
                If (m_myForm.ChkdLst_MocRoles.GetItemChecked(i)) Then
                    modList += " """ + m_myForm.ChkdLst_MocRoles.Items(i) + """"
                End If
            Else
                If (Not m_myForm.ChkdLst_MocRoles.GetItemChecked(i)) Then
                    modList += " """ + m_myForm.ChkdLst_MocRoles.Items(i) + """"
                End If
            End If
        Next
        modList += "]"
        If (modList = "[]") Then
            modList = "[""none""]"
        End If

        Try
            m_myForm.TheScene.setNodeEventIn("SrrControl", "mocRequest", modList)
        Catch ex As Exception
            m_myForm.LblStatus.Text = "could not send MOC roles!"
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan that stops at the first equal name; returns False for an empty list or when no
    ''' entry matches.
    ''' </summary>
    Private Function findModule(ByVal moduleName As String, ByVal inList As List(Of String)) As Boolean
        Dim Ix As Integer = 0
        Dim notFound As Boolean = True
        While Ix < inList.Count And notFound
            If (moduleName = inList(Ix)) Then
                notFound = False
            End If
            Ix += 1
        End While
        Return Not notFound
    End Function

    ''' <summary>
    ''' Enables or disables the controller checkbox and both comm-state lists together.
    ''' </summary>
    Private Sub activateCommStateInterface(ByVal flag As Boolean)
        m_myForm.Chk_CommStateController.Enabled = flag
        m_myForm.ChkdLst_ModuleActivity.Enabled = flag
        m_myForm.ChkdLst_MocRoles.Enabled = flag
    End Sub

    ''' <summary>
    ''' With True, advising is deferred to ModuleInitTimer instead of happening here; with False the
    ''' module combo is disabled and cleared at once.
    ''' </summary>
    Private Sub initModulesInterface(ByVal activeFlag As Boolean)
        If (activeFlag) Then
            ' the following is done so that the WorldInfo node will have received the
            ' layer node of every module
            m_myForm.ModuleInitTimer.Start()
        Else
            finishInitModulesInterface(False)
        End If
    End Sub

    ''' <summary>Sets observers for the module interface.</summary>
    Public Sub executeInitModuleInterface()
        ' All eight module outputs are advised before init is sent, so any output the script
        ' produces in answer to init reaches callback. Any failure disables and clears the module
        ' combo.
        Try
            getEODynamicModules.advise(Me, DynamicModules)
            getEOEnabled.advise(Me, Enabled)
            getEOModuleName.advise(Me, ModuleName)
            getEOTranslation.advise(Me, Translation)
            getEORotation.advise(Me, Rotation)
            getEOScale.advise(Me, Scale)
            getEOTransformInit.advise(Me, TransformInit)
            getEOSave.advise(Me, SaveTrans)
            m_modulesAdvised = True

            m_myForm.TheScene.setNodeEventIn("ModuleScript", "init", "true")
            finishInitModulesInterface(True)
        Catch ex As Exception
            finishInitModulesInterface(False)
        End Try
    End Sub

    ''' <summary>
    ''' The combo follows the flag, but the transformation controls are always disabled here; only
    ''' the Enabled event or changeSelectedModule turns them on.
    ''' </summary>
    Sub finishInitModulesInterface(ByVal activeFlag As Boolean)
        m_myForm.Cmb_LoadedModules.Enabled = activeFlag
        activateModulesInterface(False)
        If (Not activeFlag) Then
            m_myForm.Cmb_LoadedModules.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' If either advise throws, activeFlag is forced to False so the vehicle controls end up
    ''' disabled and m_vehiclesAdvised stays False.
    ''' </summary>
    Private Sub initVehiclesInterface(ByVal activeFlag As Boolean)
        If (activeFlag) Then
            Try
                getEOSetupPoints.advise(Me, SetupPoints)
                getEOVehicles.advise(Me, Vehicles)
                m_vehiclesAdvised = True
            Catch ex As Exception
                activeFlag = False
            End Try
        End If
        activateVehiclesInterface(activeFlag)
    End Sub

    Private Sub activateVehiclesInterface(ByVal activeFlag As Boolean)
        m_myForm.Cmb_AnnSetupPoints.Enabled = activeFlag
        m_myForm.Cmb_RegVehicles.Enabled = activeFlag
        m_myForm.Chk_FBI.Enabled = activeFlag
        m_myForm.Txt_VehicleObjId.Enabled = activeFlag
        m_myForm.Btn_CreateVehicle.Enabled = activeFlag
    End Sub

    ''' <summary>Prepares for the shutdown.</summary>
    Public Sub shutdown()
        ' Gives the user the chance to save a pending module modification before shutdown, but
        ' only when the module outputs were advised.
        If (m_modulesAdvised) Then
            endModuleChange(False)
        End If
    End Sub

    ''' <summary>
    ''' Switches the transformation text boxes and the edit, commit and cancel buttons together.
    ''' </summary>
    Public Sub activateModulesInterface(ByVal flag As Boolean)
        m_myForm.Txt_tX.Enabled = flag
        m_myForm.Txt_tY.Enabled = flag
        m_myForm.Txt_tZ.Enabled = flag
        m_myForm.Txt_rX.Enabled = flag
        m_myForm.Txt_rY.Enabled = flag
        m_myForm.Txt_rZ.Enabled = flag
        m_myForm.Txt_rA.Enabled = flag
        m_myForm.Txt_scale.Enabled = flag
        m_myForm.Btn_Update.Enabled = flag
        m_myForm.Btn_tX.Enabled = flag
        m_myForm.Btn_tY.Enabled = flag
        m_myForm.Btn_tZ.Enabled = flag
        m_myForm.Btn_rY.Enabled = flag
        m_myForm.Btn_Scale.Enabled = False
        m_myForm.Btn_CancelModule.Enabled = flag
        m_myForm.Btn_CommitModule.Enabled = flag
    End Sub

    ''' <summary>Send "startModify" event to module script node, if moduleIx is valid.</summary>
    ''' <param name="moduleIx">Index of the module to be changed.</param>
    Public Sub startModuleChange(ByVal moduleIx As Integer)
        ' Any modification in progress is finished first (asking the user whether to save it)
        ' before a new module is opened.
        endModuleChange(False)

        ' do not care whether moduleIx is valid - scene will check it
        Try
            ' Str gives " 2" for index 2; a negative or out-of-range index is sent as well.
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "startModify", Str(moduleIx))
        Catch ex As Exception
            m_myForm.LblStatus.Text = "couldn't access scene interface!"
        End Try
    End Sub

    ''' <summary>If last value of enabled node event was "TRUE", send execute event to module
    ''' script node.</summary>
    ''' <param name="committed">True if we know already that changes should be committed.</param>
    Public Sub endModuleChange(ByVal committed As Boolean)
        ' have any updates in modifying been made? 
        ' then check if user wants to commit them.
        If (m_myForm.TheScene.getNodeEventOut("ModuleScript", "enabled") = "TRUE") Then
            ' getNodeEventOut returns the field as text; only an exact "TRUE" counts as a
            ' modification in progress, and otherwise nothing is sent at all.
            If (Not committed) Then
                ' Yes commits by sending execute true; No sends execute false, which discards the
                ' change.
                committed = MsgBox("Do you want to save the new module transformation?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Important Question") = MsgBoxResult.Yes
            End If
            If (committed) Then
                Try
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "execute", "true")
                Catch ex As Exception
                    m_myForm.LblStatus.Text = "couldn't access scene interface!"
                End Try
            Else
                Try
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "execute", "false")
                Catch ex As Exception
                    m_myForm.LblStatus.Text = "couldn't access scene interface!"
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Discards a modification in progress without asking; nothing is sent unless enabled reads
    ''' "TRUE".
    ''' </summary>
    Public Sub cancelModuleChange()
        If (m_myForm.TheScene.getNodeEventOut("ModuleScript", "enabled") = "TRUE") Then
            Try
                m_myForm.TheScene.setNodeEventIn("ModuleScript", "execute", "false")
            Catch ex As Exception
                m_myForm.LblStatus.Text = "couldn't access scene interface!"
            End Try
        End If
    End Sub

    ''' <summary>Tell module script node to display new transformation.</summary>
    Public Sub updateModule()
        ' Clears any button highlight and sends an empty graphicHandling mode before the typed
        ' values are pushed.
        setGraphicHandling("")
        Try
            ' Text box values go out as typed: translation as "x y z", rotation as axis x y z plus
            ' angle, then scale. update is sent last so the script sees all three new values.
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "set_translation", m_myForm.Txt_tX.Text & " " & _
                                             m_myForm.Txt_tY.Text & " " & m_myForm.Txt_tZ.Text)
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "set_rotation", m_myForm.Txt_rX.Text & " " & _
                                             m_myForm.Txt_rY.Text & " " & m_myForm.Txt_rZ.Text & " " & m_myForm.Txt_rA.Text)
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "set_scale", m_myForm.Txt_scale.Text)
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "update", "true")
        Catch ex As Exception
            m_myForm.LblStatus.Text = "couldn't access scene interface!"
        End Try
    End Sub


    ''' <summary>
    ''' Recognized modes are tX, tY, tZ, rY and scale; any other value, including "", leaves every
    ''' button in the standard font but is still sent to the scene.
    ''' </summary>
    Public Sub setGraphicHandling(ByVal mode As String)

        resetTransfButtons()

        ' do graphical feedback
        If (mode = "tX") Then
            m_myForm.Btn_tX.Font = m_boldFont
        ElseIf (mode = "tY") Then
            m_myForm.Btn_tY.Font = m_boldFont
        ElseIf (mode = "tZ") Then
            m_myForm.Btn_tZ.Font = m_boldFont
        ElseIf (mode = "rY") Then
            m_myForm.Btn_rY.Font = m_boldFont
        ElseIf (mode = "scale") Then
            m_myForm.Btn_Scale.Font = m_boldFont
        End If

        Try
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "graphicHandling", mode)
        Catch ex As Exception
            m_myForm.LblStatus.Text = "couldn't access scene interface!"
        End Try
    End Sub

    ''' <summary>
    ''' Used by the constructor and by every setGraphicHandling call, so at most one button is bold
    ''' at a time.
    ''' </summary>
    Private Sub resetTransfButtons()

        ' reset graphical feedback
        m_myForm.Btn_tX.Font = m_stdFont
        m_myForm.Btn_tY.Font = m_stdFont
        m_myForm.Btn_tZ.Font = m_stdFont
        m_myForm.Btn_rY.Font = m_stdFont
        m_myForm.Btn_Scale.Font = m_stdFont
    End Sub


    '##################################################################
    ' Login / logout / actual scene interaction
    '##################################################################


    ''' <summary>Passes the parameter to the host's scene.</summary>
    ''' <param name="credentials">Comma-separated tuple of user nickname and password.</param>
    Public Sub setCredentials(ByVal credentials As String)
        ' The credentials string is passed on unchanged; the status only says a login is being
        ' tried, and the outcome arrives through later scene events.
        Try
            m_myForm.TheScene.setNodeEventIn("SceneInterface", "credentials", credentials)
            m_myForm.LblStatus.Text = "trying login..."
        Catch ex As Exception
            m_myForm.LblStatus.Text = "no SrrTrains layout!"
        End Try
    End Sub

    Public Sub putKey(ByVal key As String)
        ' Nothing is sent until the CarriedKeys output is advised by load.
        If (m_keysAdvised) Then
            Try
                ' The key is wrapped as a one-element list: key abc is sent as ["abc"].
                m_myForm.TheScene.setNodeEventIn("SrrControl", "keysToPut", "[""" & key & """]")
            Catch ex As Exception
                m_myForm.LblStatus.Text = "could not put the key!"
            End Try
        End If
    End Sub

    Public Sub sendConsoleCommand(ByVal command As String, ByVal openWindow As Boolean)
        If (m_consoleAdvised) Then
            Try
                ' The console controls stay disabled until the ConsoleResponse callback calls
                ' enableConsoleInterface.
                m_myForm.disableConsoleInterface()
                If openWindow Then
                    ' The console window is put into its waiting state before it is shown; with
                    ' openWindow False the command is sent without showing it.
                    m_myForm.m_console.setWait()
                    m_myForm.m_console.Show()
                End If
                m_myForm.TheScene.setNodeEventIn("SrrControl", "consoleCommand", command)
            Catch ex As Exception
                m_myForm.LblStatus.Text = "could not send console command!"
            End Try
        End If
    End Sub

    Public Sub changeSelectedModule()
        ' SelectedIndex is -1 when nothing is selected; it is still sent, but the editing controls
        ' are enabled only for an index inside the combo's item range.
        Dim modIndex As Integer = m_myForm.Cmb_LoadedModules.SelectedIndex
        Try
            m_myForm.TheScene.setNodeEventIn("ModuleScript", "display", Str(modIndex))
        Catch ex As Exception
            m_myForm.LblStatus.Text = "could not display module!"
        End Try
        activateModulesInterface(modIndex >= 0 And modIndex < m_myForm.Cmb_LoadedModules.Items.Count)
    End Sub

    Public Sub meSay()
        ' Empty input sends nothing and leaves the box as it is.
        If (m_myForm.TBChatIn.Text = "") Then
            Return
        End If
        Dim outString As String = "["
        ' Each text line becomes one quoted list element, separated by spaces. Example: lines a"b
        ' and c become ["a\"b" "c"].
        For LnCnt As Integer = 0 To m_myForm.TBChatIn.Lines.Length - 1
            If (LnCnt > 0) Then
                outString += " "
            End If
            Dim tmp As String = ""
            For ChCnt As Integer = 1 To m_myForm.TBChatIn.Lines(LnCnt).Length
                Dim ch As Char = Mid(m_myForm.TBChatIn.Lines(LnCnt), ChCnt, 1)
                ' XML and scene format require that quotations marks and backslashes are escaped
                If (ch = """" Or ch = "'" Or ch = "\") Then
                    tmp += "\" & ch
                Else
                    tmp += ch
                End If
            Next
            outString += """" & tmp & """"
        Next
        outString += "]"
        Try
            m_myForm.TheScene.setNodeEventIn("SceneInterface", "meSay", outString)
        Catch ex As Exception
            m_myForm.LblStatus.Text = "could not output chat text!"
        End Try
        ' The input box is cleared even when sending failed.
        m_myForm.TBChatIn.Text = ""
    End Sub


    '##################################################################
    ' Callback function for EventOutObserver
    '##################################################################


    Public Sub callback(ByVal value As ContactComLib.EventOut, ByVal timeStamp As Double, ByVal userData As Object) _
            Implements ContactComLib.EventOutObserver.callback

        ' parameters in userData are as follows:
        ' 1: connIsActive (no value)
        ' 2: multiuser (no value)
        ' 3: commParams (no value)
        ' 4: carriedKeys (MFString value)
        ' 5: consoleResponse (MFString value)
        ' 6: nickname (SFString value)

        If userData.Equals(ConnIsActive) Then
            ' value is converted to the concrete EventOut type expected for this tag; each branch
            ' assumes the scene field has that type.
            Dim EOValue As ContactComLib.EventOutSFBool = value
            ' if result is false, test frame should not proceed
            If (EOValue.getValue()) Then
                ' if result is true, connection has been established
                m_myForm.LblStatus.Text = "Connected..."
                ' The status is repainted before ConnectionTimer starts.
                m_myForm.Refresh()
                ' start login procedure once the timer has elapsed
                m_myForm.ConnectionTimer.Start()
            Else
                m_myForm.LblStatus.Text = "Could not connect to server!"
            End If
        ElseIf userData.Equals(Multiuser) Then
            ' if result is false, test frame should turn off multiuser mode
            Dim EOValue As ContactComLib.EventOutSFBool = value
            If (Not EOValue.getValue()) Then
                ' A false multiuser output unchecks the multiuser checkbox on MainFrm.
                MainFrm.Chk_MultiUserMode.Checked = False
            End If
        ElseIf userData.Equals(CommParam) Then
            ' if result is true, connection is successfully established, and test frame 
            ' should now treat level one variables such as carriedKeys, nickname etc.
            ' if result is false, test frame should display error
            Dim EOValue As ContactComLib.EventOutSFBool = value
            If (EOValue.getValue()) Then
                m_myForm.LblStatus.Text = "Successfully initialized"
                ' Successful initialization enables the tracer and comm-state panels and starts
                ' the deferred module subscription through ModuleInitTimer.
                activateTracerInterface(True)
                activateCommStateInterface(True)
                initModulesInterface(True)

                ' set registered vehicles by ids according to entries in test frame config
                ' store result in vehicleEntries
                Dim vehicleIds As List(Of String) = MainFrm.readVehicleIds()
                ' Each entry is "id;path". Example: ids V1 and V2 give ["V1;pathA" "V2;pathB"],
                ' and an empty configuration gives "[]".
                Dim vehicleEntries As String = ""
                For vehicleNo As Integer = 0 To vehicleIds.Count - 1
                    If (vehicleEntries <> "") Then
                        vehicleEntries += " "
                    End If
                    vehicleEntries += """" & vehicleIds(vehicleNo) & ";" & _
                    MainFrm.readVehicleFilePath(vehicleIds(vehicleNo)) & """"
                Next
                vehicleEntries = "[" + vehicleEntries + "]"
                Try
                    m_myForm.TheScene.setNodeEventIn("TrainManager", "registerVehicles", vehicleEntries)
                Catch ex As Exception
                    m_myForm.LblStatus.Text = "could not send vehicle registration command!"
                End Try

            Else
                m_myForm.LblStatus.Text = "Could not initialize!"
                ' On failure the module and vehicle controls are disabled; tracer and comm state
                ' stay as setIdleScene or the constructor left them.
                initModulesInterface(False)
                activateVehiclesInterface(False)
            End If
        ElseIf userData.Equals(CarriedKeys) Then
            ' set MultiFieldString content
            ' parameter value should be castable to ContactComLib.MultiFieldString
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' The list is replaced, not appended, on every event.
            m_myForm.Listb_Keys.Items.Clear()
            For KeyNo As Integer = 0 To EOValue.getSize() - 1
                m_myForm.Listb_Keys.Items.Add(EOValue.get1Value(KeyNo))
            Next
        ElseIf userData.Equals(ConsoleResponse) Then
            ' put the returned value into the GUI
            ' parameter value should be castable to ContactComLib.MultiFieldString
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' Re-enables the console controls that sendConsoleCommand disabled, then hands the
            ' whole response to the console window.
            m_myForm.enableConsoleInterface()
            m_myForm.m_console.handleConsoleResponse(EOValue)
        ElseIf userData.Equals(Nickname) Then
            Dim EOValue As ContactComLib.EventOutSFString = value
            ' The window title follows the nickname reported by the scene.
            m_myForm.Text = EOValue.getValue() + "'s Scene Instance"
        ElseIf userData.Equals(DynamicModules) Then
            ' set MultiFieldString content
            ' parameter value should be castable to ContactComLib.MultiFieldString
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' The name box is cleared together with the module list, since the previous
            ' selection's name no longer applies.
            m_myForm.Txt_ModuleName.Text = ""
            m_myForm.Cmb_LoadedModules.Items.Clear()
            For modNo As Integer = 0 To EOValue.getSize() - 1
                m_myForm.Cmb_LoadedModules.Items.Add(EOValue.get1Value(modNo))
                ' Each module name is also passed to MainFrm.registerModule, with "" as the second
                ' argument.
                MainFrm.registerModule(EOValue.get1Value(modNo), "")
            Next
        ElseIf userData.Equals(Enabled) Then
            ' parameter values should be castable to ContactComLib.EventOutSFBool
            Dim EOValue As ContactComLib.EventOutSFBool = value
            ' The editing controls follow the script's enabled output, the same field that
            ' endModuleChange checks for "TRUE".
            activateModulesInterface(EOValue.getValue())
        ElseIf userData.Equals(ModuleName) Then
            ' parameter value should be castable to ContactComLib.EventOutSFString
            Dim EOValue As ContactComLib.EventOutSFString = value
            ' This name is the key SaveTrans later uses to store the transformation.
            m_myForm.Txt_ModuleName.Text = EOValue.getValue()
        ElseIf userData.Equals(Translation) Then
            Dim EOValue As ContactComLib.EventOutSFVec3f = value
            ' The vector text is split on single spaces; "1 0 -2" fills tX, tY and tZ with 1, 0
            ' and -2.
            Dim res() As String = EOValue.toString().Split({" "c})
            m_myForm.Txt_tX.Text = res(0)
            m_myForm.Txt_tY.Text = res(1)
            m_myForm.Txt_tZ.Text = res(2)
        ElseIf userData.Equals(Rotation) Then
            Dim EOValue As ContactComLib.EventOutSFRotation = value
            ' A rotation gives four parts: the axis x, y and z, then the angle.
            Dim res() As String = EOValue.toString().Split({" "c})
            m_myForm.Txt_rX.Text = res(0)
            m_myForm.Txt_rY.Text = res(1)
            m_myForm.Txt_rZ.Text = res(2)
            m_myForm.Txt_rA.Text = res(3)
        ElseIf userData.Equals(Scale) Then
            Dim EOValue As ContactComLib.EventOutSFFloat = value
            m_myForm.Txt_scale.Text = EOValue.toString()
        ElseIf userData.Equals(TransformInit) Then
            Dim EOValue As ContactComLib.EventOutSFInt32 = value
            Dim intValue As Integer = EOValue.getValue()
            ' Only an index inside the combo's item range reads a stored transformation; the combo
            ' item at that index names the module.
            If (intValue >= 0 And intValue < m_myForm.Cmb_LoadedModules.Items.Count) Then
                Dim modTransf As Transformation = MainFrm.readModuleTransformation(CStr(m_myForm.Cmb_LoadedModules.Items(intValue)))
                Try
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "set_translation", modTransf.m_tX & " " & _
                             modTransf.m_tY & " " & modTransf.m_tZ)
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "set_rotation", modTransf.m_rX & " " & _
                             modTransf.m_rY & " " & modTransf.m_rZ & " " & modTransf.m_rAngle)
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "set_scale", modTransf.m_scale)
                    ' The stored translation, rotation and scale are sent first, then
                    ' transformInitExecute true to apply them.
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "transformInitExecute", "true")
                Catch ex As Exception
                    m_myForm.LblStatus.Text = "could not send console command!"
                End Try
            Else
                ' avoid infinite loop in case of wrong modIndex
                Try
                    m_myForm.TheScene.setNodeEventIn("ModuleScript", "transformInitExecute", "false")
                Catch ex As Exception
                    m_myForm.LblStatus.Text = "could not send console command!"
                End Try
            End If
        ElseIf userData.Equals(SaveTrans) Then
            ' module script exit input node has set a value; save new transformation to file
            m_myForm.Refresh()
            ' On a true save output, the values currently in the text boxes are stored; a false
            ' output stores nothing.
            Dim EOValue As ContactComLib.EventOutSFBool = value
            If (EOValue.getValue()) Then
                ' The text boxes hold the last Translation, Rotation and Scale event values or the
                ' user's edits, and are copied as text without parsing.
                Dim modTransf As New Transformation
                modTransf.m_tX = m_myForm.Txt_tX.Text
                modTransf.m_tY = m_myForm.Txt_tY.Text
                modTransf.m_tZ = m_myForm.Txt_tZ.Text
                modTransf.m_rX = m_myForm.Txt_rX.Text
                modTransf.m_rY = m_myForm.Txt_rY.Text
                modTransf.m_rZ = m_myForm.Txt_rZ.Text
                modTransf.m_rAngle = m_myForm.Txt_rA.Text
                modTransf.m_scale = m_myForm.Txt_scale.Text

                ' Stored under the name from the last ModuleName event.
                MainFrm.saveModuleTransformation(m_myForm.Txt_ModuleName.Text, modTransf)
            End If
        ElseIf userData.Equals(SetupPoints) Then
            ' set MultiFieldString content
            ' parameter value should be castable to ContactComLib.MultiFieldString
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' The setup-point and vehicle combos are refilled from scratch on each event.
            m_myForm.Cmb_AnnSetupPoints.Items.Clear()
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                m_myForm.Cmb_AnnSetupPoints.Items.Add(EOValue.get1Value(iCnt))
            Next
        ElseIf userData.Equals(Vehicles) Then
            ' set MultiFieldString content
            ' parameter value should be castable to ContactComLib.MultiFieldString
            Dim EOValue As ContactComLib.EventOutMFString = value
            m_myForm.Cmb_RegVehicles.Items.Clear()
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                m_myForm.Cmb_RegVehicles.Items.Add(EOValue.get1Value(iCnt))
            Next
        ElseIf userData.Equals(TracerOutput) Then
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' Each trace line is passed to outputTrace in the order received.
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                m_myForm.outputTrace(EOValue.get1Value(iCnt))
            Next
        ElseIf userData.Equals(TLSrrControl) Then
            Dim EOValue As ContactComLib.EventOutMFInt32 = value
            ' Element 0 is the operation level and element 1 the init level, the same order
            ' setTraceLevelsInScene sends, so a later push returns the scene's own values.
            m_myForm.m_TLSrrOper = EOValue.get1Value(0)
            m_myForm.m_TLSrrInit = EOValue.get1Value(1)
        ElseIf userData.Equals(TLCommControl) Then
            Dim EOValue As ContactComLib.EventOutMFInt32 = value
            m_myForm.m_TLCommOper = EOValue.get1Value(0)
            m_myForm.m_TLCommInit = EOValue.get1Value(1)
        ElseIf userData.Equals(TLTrainControl) Then
            Dim EOValue As ContactComLib.EventOutMFInt32 = value
            m_myForm.m_TLTrainOver = EOValue.get1Value(0)
        ElseIf userData.Equals(TLModules) Then
            Dim EOValue As ContactComLib.EventOutSFString = value
            ' The module and object trace levels are kept as strings and sent back unchanged.
            m_myForm.m_TLModules = EOValue.getValue()
        ElseIf userData.Equals(TLObjects) Then
            Dim EOValue As ContactComLib.EventOutSFString = value
            m_myForm.m_TLObjects = EOValue.getValue()
        ElseIf userData.Equals(CommStateController) Then
            Dim EOValue As ContactComLib.EventOutSFBool = value
            ' Each comm-state event stores its value and then redraws the whole display from all
            ' four fields.
            m_commStateController = EOValue.getValue()
            updateCommStateDisplay()
        ElseIf userData.Equals(CommStateRegisteredModules) Then
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' The registered list sets the rows of both checked lists; the bool arrays are
            ' recomputed against it in updateCommStateDisplay.
            m_commStateRegisteredModules.Clear()
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                m_commStateRegisteredModules.Add(EOValue.get1Value(iCnt))
            Next
            updateCommStateDisplay()
        ElseIf userData.Equals(CommStateActiveModules) Then
            Dim EOValue As ContactComLib.EventOutMFString = value
            m_commStateActiveModules.Clear()
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                m_commStateActiveModules.Add(EOValue.get1Value(iCnt))
            Next
            updateCommStateDisplay()
        ElseIf userData.Equals(CommStateMocRoles) Then
            Dim EOValue As ContactComLib.EventOutMFString = value
            m_commStateMocRoles.Clear()
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                m_commStateMocRoles.Add(EOValue.get1Value(iCnt))
            Next
            updateCommStateDisplay()
        ElseIf userData.Equals(HasSaid) Then
            Dim EOValue As ContactComLib.EventOutMFString = value
            ' Each element gets a CRLF in front of it, so the appended text always starts on a new
            ' line.
            Dim newLine As String = ""
            For iCnt As Integer = 0 To EOValue.getSize() - 1
                newLine += vbCrLf + EOValue.get1Value(iCnt)
            Next
            m_myForm.TBChatOut.AppendText(newLine)
            ' Once the box holds 200 or more lines, only the last 200 are kept under a header
            ' line. Example: with 250 lines, indices 50 to 249 are kept, giving 201 lines.
            If (m_myForm.TBChatOut.Lines.Length >= 200) Then
                Dim tmp As New List(Of String)
                For i As Integer = m_myForm.TBChatOut.Lines.Length - 200 To m_myForm.TBChatOut.Lines.Length - 1
                    tmp.Add(m_myForm.TBChatOut.Lines(i))
                Next
                m_myForm.TBChatOut.Text = "Here follows chat output..."
                For i As Integer = 0 To tmp.Count - 1
                    m_myForm.TBChatOut.AppendText(vbCrLf + tmp(i))
                Next
            End If
            ' Scrolls so the newest chat output is visible.
            m_myForm.TBChatOut.ScrollToCaret()
        End If
    End Sub


    '##################################################################
    ' Getters
    '##################################################################


    Private Function getEOHasSaid() As EventOut
        ' Each getter looks up its node again on every call instead of caching it, so advise and
        ' unAdvise use the node of whichever layout is loaded when they run.
        Dim node As Node = m_myForm.TheScene.getNode("SceneInterface")
        Return node.getEventOut("hasSaid")
    End Function

    Private Function getEOCommStateMocRoles() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("mocRoles")
    End Function

    Private Function getEOCommStateActiveModules() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("activatedModules")
    End Function

    Private Function getEOCommStateRegisteredModules() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("registeredModules")
    End Function

    Private Function getEOCommStateController() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("controller")
    End Function

    Private Function getEOTLObjects() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("traceLevelObjects")
    End Function

    Private Function getEOTLModules() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("traceLevelModules")
    End Function

    Private Function getEOTLTrainControl() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("traceLevelTrainControl")
    End Function

    Private Function getEOTLCommControl() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("traceLevelCommControl")
    End Function

    Private Function getEOTLSrrControl() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("traceLevelSrrControl")
    End Function

    Private Function getEOTracerOutput() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("traceOutput")
    End Function

    Private Function getEOVehicles() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("TrainManager")
        Return node.getEventOut("registeredVehicleIds")
    End Function

    Private Function getEOSetupPoints() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("TrainManager")
        Return node.getEventOut("registeredSetupPointIds")

    End Function

    Private Function getEOSave() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("save")
    End Function

    Private Function getEOTransformInit() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("transformInitRequest")
    End Function

    Private Function getEOScale() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("scale")
    End Function

    Private Function getEORotation() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("rotation")
    End Function

    Private Function getEOTranslation() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("translation")
    End Function

    Private Function getEOModuleName() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("moduleName")
    End Function

    Private Function getEOEnabled() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("enabled")
    End Function

    Private Function getEODynamicModules() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("ModuleScript")
        Return node.getEventOut("dynamicModules")
    End Function

    Private Function getEONickname() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SceneInterface")
        Return node.getEventOut("nickname")
    End Function

    Private Function getEOConsoleResponse() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("consoleResponse")
    End Function

    Private Function getEOCarriedKeys() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("carriedKeys")
    End Function

    Private Function getEOCommParam() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SceneInterface")
        ' The CommParam tag is bound to this srrInitialized output; its true or false value
        ' decides whether the panels are enabled.
        Return node.getEventOut("srrInitialized")
    End Function

    Private Function getEOMultiuser() As EventOut
        Dim node As Node = m_myForm.TheScene.getNode("SrrControl")
        Return node.getEventOut("multiuser")
    End Function

    Private Function getEOIsActive() As EventOut
        ' isActive on the Conn node carries the connection result handled under the ConnIsActive
        ' tag; it is advised only in multiuser mode.
        Dim node As Node = m_myForm.TheScene.getNode("Conn")
        Return node.getEventOut("isActive")
    End Function

End Class
