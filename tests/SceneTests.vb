''' <summary>
''' Jobs 9 to 21: a scene window that the main window opens on the X3D player stand-in. Each test
''' plays the scene's part with the stand-in's event call and reads what the program sent.
''' </summary>
Public Class SceneTests

    ''' <summary>
    ''' The five trace-level events a new scene gets before anything else; both the single-user and
    ''' the multi-user opening tests expect them at the start of Sent. The values are compared as
    ''' exact strings, so the inner spacing of "[ 1  1]" matters.
    ''' </summary>
    Private Shared ReadOnly TraceLevels As String() = {"SrrControl.traceLevelSrrControlRequest=[ 1  1]", "SrrControl.traceLevelCommControlRequest=[ 1  1]",
                                                       "SrrControl.traceLevelTrainControlRequest=[ 1]", "SrrControl.traceLevelModulesRequest=*=1,1",
                                                       "SrrControl.traceLevelObjectsRequest=*-*=1"}

    ''' <summary>The scene reports its initialization; the module interface starts after its timer.</summary>
    Private Shared Sub initialize(ByVal scene As PlayFrm)
        ' Reporting a successful initialization is not enough by itself: the wait only ends once
        ' the program has sent ModuleScript.init=true. Tests that need the module controls call
        ' this first.
        Send(scene, "SceneInterface", "srrInitialized", "SFBool", "TRUE")
        ' Waits until the program has sent ModuleScript.init=true, which it does only after its
        ' timer fires.
        Ui.WaitFor(Function() Sent(scene).Contains("ModuleScript.init=true"), "module interface")
    End Sub

    ''' <summary>Runs the test on a scene window that a main window opens on a layout with all its nodes.</summary>
    Private Shared Sub withScene(ByVal test As Action(Of MainFrm, PlayFrm), Optional ByVal multiUser As Boolean = False)
        ' Without atProgram the folder is a fresh temporary one, and Dispose deletes it with
        ' everything in it. The configs and layout.x3d therefore never carry over from one test to
        ' the next. The Using wraps Ui.Run, so the folder outlives everything the test does.
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       ' OpenScene writes layout.x3d with all five layout nodes, including Conn.
                       ' It returns the newest entry of the main window's scene list.
                       test(main, OpenScene(main, folder, multiUser))
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Gives the most recent event the program sent. Enumerable.Last throws if nothing was sent
    ''' yet, so callers use it only after an action that sends something.
    ''' </summary>
    Private Shared Function lastSent(ByVal scene As PlayFrm) As String
        Return Sent(scene).Last()
    End Function

    <Fact>
    Public Sub ASingleUserSceneIsLoadedAndToldToInitialize()
        withScene(Sub(main, scene)
                      ' The scene's url is exactly the path WriteScene returned for layout.x3d,
                      ' unchanged by the program.
                      Assert.Equal(main.TxtMainFileUrl.Text, scene.TheScene.url)
                      Assert.Equal("initializing...", scene.LblStatus.Text)
                      ' In single-user mode the trace levels are followed only by singleInit, with
                      ' no Conn events.
                      Assert.Equal(TraceLevels.Concat({"SceneInterface.singleInit=true"}), Sent(scene))
                  End Sub)
    End Sub

    <Fact>
    Public Sub AMultiUserSceneGetsTheServerBeforeItsConnectionIsEnabled()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       ' The server's address and port are read from these main-window boxes at
                       ' the moment the scene opens.
                       main.Txt_Address.Text = "trains.local"
                       main.Txt_Port.Text = "4711"
                       Dim scene As PlayFrm = OpenScene(main, folder, multiUser:=True)
                       ' The order is the point of the test: Conn is disabled first, then gets the
                       ' address and the port, and only then is enabled again.
                       Assert.Equal(TraceLevels.Concat({"Conn.enabled=false", "Conn.address=trains.local", "Conn.port=4711", "Conn.enabled=true"}), Sent(scene))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ASceneWithoutTheLayoutsNodesSaysSo()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       ' This scene has only a Floor node and none of the layout nodes. Items(0)
                       ' is the scene opened in this test.
                       main.TxtMainFileUrl.Text = WriteScene(folder.PathOf("plain.x3d"), "Floor")
                       Ui.Click(main.Btn_NewScene)
                       Dim scene As PlayFrm = main.Listb_SceneWindows.Items(0)
                       Assert.Equal("no SrrTrains layout!", scene.LblStatus.Text)
                       ' Not even the trace levels are sent to a scene that lacks the layout
                       ' nodes.
                       Assert.Empty(Sent(scene))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TheDemoShowsOnlyTheTabsWithoutAFeature()
        withScene(Sub(main, scene)
                      ' The tab order is compared as well as the names, so only these four pages
                      ' remain and in this order.
                      Assert.Equal({"Keys", "Modules", "Models", "Interface"}, scene.TabControlOverall.TabPages.Cast(Of TabPage).Select(Function(page) page.Text))
                  End Sub)
    End Sub

    <Fact>
    Public Sub AConnectedSceneAsksForTheLoginAndSendsTheCredentials()
        withScene(Sub(main, scene)
                      ' The answer is registered before the isActive event, because that event is
                      ' what leads to the login dialog. The handler fills both boxes and presses
                      ' OK.
                      Ui.Answer(Sub(dialog)
                                    Dim login As DlgLogin = dialog
                                    login.UsernameTextBox.Text = "anna"
                                    login.PasswordTextBox.Text = "secret"
                                    login.OK.PerformClick()
                                End Sub)
                      Send(scene, "Conn", "isActive", "SFBool", "TRUE")
                      ' The "Connected..." status appears at once. The login only follows later,
                      ' which is why the next line waits instead of asserting.
                      Assert.Equal("Connected...", scene.LblStatus.Text)
                      Ui.WaitFor(Function() scene.LblStatus.Text = "trying login...", "login")
                      ' Exactly one dialog was shown, and it was the login dialog.
                      Assert.Equal("Login to MU Scene", Ui.Asked.Single())
                      ' The credentials go out as one MFString of two quoted entries, username
                      ' first.
                      Assert.Equal("SceneInterface.credentials=[""anna"" ""secret""]", lastSent(scene))
                  End Sub, multiUser:=True)
    End Sub

    <Fact>
    Public Sub ACancelledLoginPutsTheIdleSceneIn()
        withScene(Sub(main, scene)
                      ' Initializing first enables the module and trace controls, so the later
                      ' asserts show that cancelling disables them again.
                      initialize(scene)
                      ' A key is listed before the cancel, so the empty key list afterwards shows
                      ' that the list was cleared.
                      Send(scene, "SrrControl", "carriedKeys", "MFString", """red key""")
                      Ui.Answer(Sub(dialog) CType(dialog, DlgLogin).Cancel.PerformClick())
                      Send(scene, "Conn", "isActive", "SFBool", "TRUE")
                      Ui.WaitFor(Function() scene.Text = "Idle Scene Instance", "idle scene")
                      ' After a cancelled login the connection is switched off, and that is the
                      ' last event sent.
                      Assert.Equal("Conn.enabled=false", lastSent(scene))
                      ' The idle scene's path comes from the overall config. It points at the
                      ' IdleScene.x3d file the test folder holds.
                      Assert.Equal(main.GetOverallConfig().getIdleScenePath(), scene.TheScene.url)
                      Assert.Empty(scene.Listb_Keys.Items)
                      Assert.False(scene.Cmb_LoadedModules.Enabled)
                      Assert.False(scene.Btn_TraceLevels.Enabled)
                      Assert.False(scene.Chk_CommStateController.Enabled)
                  End Sub, multiUser:=True)
    End Sub

    <Fact>
    Public Sub AnUnreachableServerIsShownAndASingleUserSceneTurnsMultiUserModeOff()
        withScene(Sub(main, scene)
                      ' FALSE means the connection failed, as opposed to the TRUE in the login
                      ' tests.
                      Send(scene, "Conn", "isActive", "SFBool", "FALSE")
                      Assert.Equal("Could not connect to server!", scene.LblStatus.Text)
                      ' The failure alone leaves the main window's multi-user box checked. Only
                      ' the scene's own multiuser FALSE clears it.
                      Assert.True(main.Chk_MultiUserMode.Checked)
                      Send(scene, "SrrControl", "multiuser", "SFBool", "FALSE")
                      Assert.False(main.Chk_MultiUserMode.Checked)
                  End Sub, multiUser:=True)
    End Sub

    <Fact>
    Public Sub AnInitializedSceneUnlocksItsControlsAndGetsTheLayoutsVehicles()
        Using folder As New TestFolder()
            ' This layout has no Conn node, so the scene opens single-user.
            Dim layout As String = WriteScene(folder.PathOf("layout.x3d"), "SceneInterface", "SrrControl", "ModuleScript", "TrainManager")
            ' The layout config names layout.x3d as its main file by absolute path and sets
            ' AutoLoad. It lists two vehicles, each an id and a url.
            File.WriteAllText(folder.PathOf("layout.srr"), "<LanvalioTrainsConfig><LayoutConfig><MainFile><AbsolutePath>" & layout & "</AbsolutePath></MainFile><AutoLoad>true</AutoLoad>" &
                              "<Vehicles><Vehicle><VehicleId>loco</VehicleId><FilePath><Url>/v/loco.x3d</Url></FilePath></Vehicle>" &
                              "<Vehicle><VehicleId>wagon</VehicleId><FilePath><Url>/v/wagon.x3d</Url></FilePath></Vehicle></Vehicles></LayoutConfig></LanvalioTrainsConfig>")
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       ' The load dialog is answered with layout.srr before the button that opens
                       ' it is clicked.
                       Ui.AnswerFile(main.DialogLoadLayout, folder.PathOf("layout.srr"))
                       Ui.Click(main.Btn_LoadLayout)
                       Dim scene As PlayFrm = main.Listb_SceneWindows.Items(0)
                       ' Before initialization the trace-level button is still locked.
                       Assert.False(scene.Btn_TraceLevels.Enabled)
                       initialize(scene)
                       Assert.Equal("Successfully initialized", scene.LblStatus.Text)
                       ' Each vehicle goes out as "id;url", in the order of the config. For
                       ' example, loco and /v/loco.x3d become "loco;/v/loco.x3d".
                       Assert.Contains("TrainManager.registerVehicles=[""loco;/v/loco.x3d"" ""wagon;/v/wagon.x3d""]", Sent(scene))
                       Assert.True(scene.Btn_TraceLevels.Enabled)
                       Assert.True(scene.ChkdLst_ModuleActivity.Enabled)
                       Assert.True(scene.Cmb_LoadedModules.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AFailedInitializationLocksTheModuleAndVehicleControls()
        withScene(Sub(main, scene)
                      ' Vehicle creation is available right after opening, before any
                      ' initialization report.
                      Assert.True(scene.Btn_CreateVehicle.Enabled)
                      ' FALSE here reports a failed initialization. It is not the TRUE that the
                      ' initialize helper sends.
                      Send(scene, "SceneInterface", "srrInitialized", "SFBool", "FALSE")
                      Assert.Equal("Could not initialize!", scene.LblStatus.Text)
                      Assert.False(scene.Cmb_LoadedModules.Enabled)
                      Assert.False(scene.Btn_CreateVehicle.Enabled)
                      Assert.False(scene.Btn_TraceLevels.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub CarriedKeysAreListedAndADoubleClickedKeyIsPutBack()
        withScene(Sub(main, scene)
                      ' MFString values are quoted strings separated by spaces. The program splits
                      ' them into one list item per string, without the quotes.
                      Send(scene, "SrrControl", "carriedKeys", "MFString", """red key"" ""blue key""")
                      Assert.Equal({"red key", "blue key"}, scene.Listb_Keys.Items.Cast(Of String))
                      scene.Listb_Keys.SelectedIndex = 1
                      ' The protected OnDoubleClick is raised by name, because a real double-click
                      ' cannot be made in the test.
                      Ui.Raise(scene.Listb_Keys, "OnDoubleClick")
                      ' Only the selected key, index 1, is put back, still as a one-entry
                      ' MFString.
                      Assert.Equal("SrrControl.keysToPut=[""blue key""]", lastSent(scene))
                  End Sub)
    End Sub

    <Fact>
    Public Sub TheConsoleFindsModulesObjectsAndParametersAndReadsAndSetsThem()
        withScene(Sub(main, scene)
                      Ui.Click(scene.Btn_ConsoleModules)
                      ' Asking for modules sends a bare "options", with no name after it.
                      Assert.Equal("SrrControl.consoleCommand=options", lastSent(scene))
                      ' The module box stays locked until the response arrives.
                      Assert.False(scene.Cmb_ConsoleModules.Enabled)
                      Send(scene, "SrrControl", "consoleResponse", "MFString", """station"" ""yard"" ""station-count=3""")
                      Assert.True(scene.Cmb_ConsoleModules.Enabled)
                      ' "*" is listed first. The "station-count=3" entry of the response is not
                      ' listed.
                      Assert.Equal({"*", "station", "yard"}, scene.Cmb_ConsoleModules.Items.Cast(Of String))

                      scene.Cmb_ConsoleModules.Text = "station"
                      Ui.Click(scene.Btn_ConsoleObjects)
                      ' The chosen module name is appended to the options command.
                      Assert.Equal("SrrControl.consoleCommand=options station", lastSent(scene))
                      Send(scene, "SrrControl", "consoleResponse", "MFString", """signal-station"" ""switch-station""")
                      ' The scene answers "object-module", and the box shows "module-object" with
                      ' "*-module" first. For example, "signal-station" is shown as
                      ' "station-signal".
                      Assert.Equal({"*-station", "station-signal", "station-switch"}, scene.Cmb_ConsoleObjects.Items.Cast(Of String))

                      scene.Cmb_ConsoleObjects.Text = "station-signal"
                      Ui.Click(scene.Btn_ConsoleParameters)
                      ' Going the other way, the shown "station-signal" is sent back as
                      ' "signal-station".
                      Assert.Equal("SrrControl.consoleCommand=options signal-station", lastSent(scene))
                      Send(scene, "SrrControl", "consoleResponse", "MFString", """aspect-signal-station""")
                      ' Parameters are reversed in the same way. "aspect-signal-station" from the
                      ' scene is shown as "station-signal-aspect", after "*-station-signal".
                      Assert.Equal({"*-station-signal", "station-signal-aspect"}, scene.Cmb_ConsoleParameters.Items.Cast(Of String))

                      scene.Cmb_ConsoleParameters.Text = "station-signal-aspect"
                      Ui.Click(scene.Btn_ConsoleOptions)
                      Assert.Equal("SrrControl.consoleCommand=options aspect-signal-station", lastSent(scene))
                      ' Asking for options opens the console window, which shows a waiting text
                      ' until the response comes.
                      Assert.True(scene.m_console.Visible)
                      Assert.Equal("please wait for console response...", scene.m_console.Txt_ConsoleResponse.Text)
                      Send(scene, "SrrControl", "consoleResponse", "MFString", """aspect: SFInt32""")
                      ' Each response entry becomes one line of the console, ending in CRLF.
                      Assert.Equal("aspect: SFInt32" & vbCrLf, scene.m_console.Txt_ConsoleResponse.Text)

                      Ui.Click(scene.Btn_ConsoleRead)
                      ' Read sends the same reversed parameter name as options,
                      ' "aspect-signal-station".
                      Assert.Equal("SrrControl.consoleCommand=read aspect-signal-station", lastSent(scene))
                      Send(scene, "SrrControl", "consoleResponse", "MFString", """aspect=1""")
                      ' A new response replaces the console text rather than adding to it.
                      Assert.Equal("aspect=1" & vbCrLf, scene.m_console.Txt_ConsoleResponse.Text)
                      scene.Txt_ConsoleValue.Text = "2"
                      Ui.Click(scene.Btn_ConsoleSet)
                      ' Set appends "=" and the value box to the reversed name.
                      Assert.Equal("SrrControl.consoleCommand=set aspect-signal-station=2", lastSent(scene))
                  End Sub)
    End Sub

    <Fact>
    Public Sub TheConsoleRefusesAWrongModuleOrObjectName()
        withScene(Sub(main, scene)
                      Dim sentBefore As Integer = Sent(scene).Count
                      ' Each wrong name is refused before anything is sent. A name with "-" gets
                      ' its own message; a "*" or an empty name gets "module name expected".
                      For Each wrongName In {"station-signal", "st*tion", ""}
                          ' One OK answer is registered per refusal, to dismiss that refusal's
                          ' message.
                          Ui.Answer(DialogResult.OK)
                          scene.Cmb_ConsoleModules.Text = wrongName
                          Ui.Click(scene.Btn_ConsoleObjects)
                      Next
                      Assert.Equal({"a module name should not contain a ""-"" character", "module name expected", "module name expected"}, Ui.Asked)
                      ' An object name without "-" is refused the same way, by the parameters
                      ' button.
                      scene.Cmb_ConsoleObjects.Text = "station"
                      Ui.Click(scene.Btn_ConsoleParameters)
                      ' Nothing at all was sent by any of the four refused clicks.
                      Assert.Equal(sentBefore, Sent(scene).Count)
                  End Sub)
    End Sub

    <Fact>
    Public Sub TraceLevelsAreSetInTheDialogAndKeptFromTheScene()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       ' The dialog is reached through the program's default form instances,
                       ' captured here for use inside the answer handler.
                       Dim forms = ObtaLin.My.MyProject.Forms
                       Dim scene As PlayFrm = OpenScene(OpenMainWindow(folder), folder)
                       ' The trace-level button is only enabled after initialization.
                       initialize(scene)
                       Dim shown As String = ""
                       Ui.Answer(Sub(dialog)
                                     shown = forms.DlgTraceLevels.Txt_TLSrrOper.Text & "|" & forms.DlgTraceLevels.Txt_TLObjects.Text
                                     forms.DlgTraceLevels.Txt_TLSrrOper.Text = "3"
                                     forms.DlgTraceLevels.Txt_TLModules.Text = "*=2,2"
                                     forms.DlgTraceLevels.OK_Button.PerformClick()
                                 End Sub)
                       Ui.Click(scene.Btn_TraceLevels)
                       ' The dialog opens with the values from the start of the scene. " 1" is the
                       ' first entry of "[ 1  1]", leading space included.
                       Assert.Equal(" 1|*-*=1", shown)
                       ' Only the two changed boxes differ. The first SrrControl entry becomes 3,
                       ' the modules become "*=2,2", and the other three go out as before.
                       Assert.Equal({"SrrControl.traceLevelSrrControlRequest=[ 3  1]", "SrrControl.traceLevelCommControlRequest=[ 1  1]",
                                     "SrrControl.traceLevelTrainControlRequest=[ 1]", "SrrControl.traceLevelModulesRequest=*=2,2",
                                     "SrrControl.traceLevelObjectsRequest=*-*=1"}, Sent(scene).Skip(Sent(scene).Count - 5))

                       ' From here the scene reports its own levels, and the window keeps them.
                       Send(scene, "SrrControl", "traceLevelSrrControl", "MFInt32", "4 5")
                       Send(scene, "SrrControl", "traceLevelCommControl", "MFInt32", "6 7")
                       Send(scene, "SrrControl", "traceLevelTrainControl", "MFInt32", "8")
                       Send(scene, "SrrControl", "traceLevelModules", "SFString", "*=3,3")
                       Send(scene, "SrrControl", "traceLevelObjects", "SFString", "*-*=3")
                       ' Each MFInt32 pair fills two fields in order: 4 and 5 go to the SrrControl
                       ' oper and init levels, and 6 and 7 to the Comm ones. The single 8 goes to
                       ' the train level.
                       Assert.Equal({4, 5, 6, 7, 8}, {scene.m_TLSrrOper, scene.m_TLSrrInit, scene.m_TLCommOper, scene.m_TLCommInit, scene.m_TLTrainOver})
                       ' The two SFString levels are kept as given.
                       Assert.Equal("*=3,3 *-*=3", scene.m_TLModules & " " & scene.m_TLObjects)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TraceOutputIsShownWrittenToAFileAndCleared()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim scene As PlayFrm = OpenScene(OpenMainWindow(folder), folder)
                       initialize(scene)
                       Ui.Click(scene.Btn_ShowTraceOutput)
                       ' The trace output window opens on demand, and every later traceOutput line
                       ' is shown in it.
                       Assert.True(scene.m_tracerOutput.Visible)
                       Send(scene, "SrrControl", "traceOutput", "MFString", """first line"" ""second line""")
                       ' Each MFString entry is added on its own line, after CRLF.
                       Assert.EndsWith(vbCrLf & "first line" & vbCrLf & "second line", scene.m_tracerOutput.Txt_TracerOutput.Text)

                       ' The save dialog is answered with trace.log before the button that opens
                       ' it is clicked.
                       Ui.AnswerFile(scene.DialogStartWriteTraceOutput, folder.PathOf("trace.log"))
                       Ui.Click(scene.Btn_OpenTraceFile)
                       Send(scene, "SrrControl", "traceOutput", "MFString", """third line""")
                       Ui.Click(scene.Btn_CloseTracerFile)
                       ' The file starts with a header and then the output already shown, followed
                       ' by lines that arrive while it is open. The trailing "" shows that the
                       ' file ends with a line break; splitting on both CRLF and LF accepts either
                       ' ending.
                       Assert.Equal({"Tracer Output follows......", "first line", "second line", "third line", ""}, File.ReadAllText(folder.PathOf("trace.log")).Split({vbCrLf, vbLf}, StringSplitOptions.None))
                       ' a file opened again while it is open starts afresh, once the user lets it be replaced
                       For Each opening In {1, 2}
                           ' The same path is chosen twice in a row, so the second opening finds
                           ' the file already open.
                           Ui.AnswerFile(scene.DialogStartWriteTraceOutput, folder.PathOf("trace.log"))
                           ' Yes lets the existing file be replaced.
                           Ui.Answer(DialogResult.Yes)
                           Ui.Click(scene.Btn_OpenTraceFile)
                       Next
                       Send(scene, "SrrControl", "traceOutput", "MFString", """fourth line""")
                       Ui.Click(scene.Btn_CloseTracerFile)
                       ' The replaced file holds only what came after the reopening, with no
                       ' header and no earlier output.
                       Assert.Equal({"fourth line", ""}, File.ReadAllText(folder.PathOf("trace.log")).Split({vbCrLf, vbLf}, StringSplitOptions.None))

                       Ui.Click(scene.Btn_ClearTracer)
                       ' Clearing resets the window to its own short header.
                       Assert.Equal("Tracer output follows...", scene.m_tracerOutput.Txt_TracerOutput.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CommStateEventsRedrawTheListsAndTheRequestsAreSent()
        withScene(Sub(main, scene)
                      initialize(scene)
                      ' The registered modules fill the activity list. The activated ones and the
                      ' MOC roles set the checks.
                      Send(scene, "SrrControl", "registeredModules", "MFString", """station"" ""yard""")
                      Send(scene, "SrrControl", "activatedModules", "MFString", """station""")
                      Send(scene, "SrrControl", "mocRoles", "MFString", """yard""")
                      Send(scene, "SrrControl", "controller", "SFBool", "FALSE")
                      Assert.Equal({"station", "yard"}, scene.ChkdLst_ModuleActivity.Items.Cast(Of String))
                      Assert.Equal({"station"}, scene.ChkdLst_ModuleActivity.CheckedItems.Cast(Of String))
                      Assert.Equal({"yard"}, scene.ChkdLst_MocRoles.CheckedItems.Cast(Of String))
                      ' A FALSE controller event leaves the controller box unchecked.
                      Assert.False(scene.Chk_CommStateController.Checked)

                      Ui.Click(scene.Chk_CommStateController)
                      ' The click only sends a request. The box is checked after the scene answers
                      ' with controller TRUE.
                      Assert.Equal("SrrControl.controllerRequest=true", lastSent(scene))
                      Send(scene, "SrrControl", "controller", "SFBool", "TRUE")
                      Assert.True(scene.Chk_CommStateController.Checked)

                      ' the clicked item counts with the check it is about to get
                      scene.ChkdLst_ModuleActivity.SelectedIndex = 1
                      ' Index 1 is the unchecked "yard", so the request lists "station" and
                      ' "yard". The list opens with a space after "[".
                      Ui.Click(scene.ChkdLst_ModuleActivity)
                      Assert.Equal("SrrControl.activatedModulesRequest=[ ""station"" ""yard""]", lastSent(scene))
                      scene.ChkdLst_MocRoles.SelectedIndex = 1
                      Ui.Click(scene.ChkdLst_MocRoles)
                      ' After this click the request carries the single word "none" instead of a
                      ' list of roles.
                      Assert.Equal("SrrControl.mocRequest=[""none""]", lastSent(scene))
                  End Sub)
    End Sub

    <Fact>
    Public Sub ChatLinesAreSentEscapedAndTheOutputKeepsTheLast200Lines()
        withScene(Sub(main, scene)
                      scene.TBChatIn.Text = "say ""hi""" & vbCrLf & "it's me"
                      Ui.Click(scene.BtnSayIt)
                      ' Each input line is a separate MFString entry. Double quotes are escaped as
                      ' \" and apostrophes as \'.
                      Assert.Equal("SceneInterface.meSay=[""say \""hi\"""" ""it\'s me""]", lastSent(scene))
                      ' The input box is emptied once the lines are sent.
                      Assert.Equal("", scene.TBChatIn.Text)

                      ' Said lines are added to the output after CRLF.
                      Send(scene, "SceneInterface", "hasSaid", "MFString", """anna: hello""")
                      Assert.EndsWith(vbCrLf & "anna: hello", scene.TBChatOut.Text)
                      Send(scene, "SceneInterface", "hasSaid", "MFString", String.Join(" ", Enumerable.Range(1, 205).Select(Function(i) """line " & i & """")))
                      Assert.Equal(201, scene.TBChatOut.Lines.Length)
                      Assert.Equal({"Here follows chat output...", "line 6"}, scene.TBChatOut.Lines.Take(2))
                      Assert.Equal("line 205", scene.TBChatOut.Lines.Last())
                  End Sub)
    End Sub

    <Fact>
    Public Sub ChosenModulesStartAChangeAndAPendingChangeIsOfferedForSaving()
        withScene(Sub(main, scene)
                      initialize(scene)
                      Send(scene, "ModuleScript", "dynamicModules", "MFString", """station"" ""yard""")
                      Assert.Equal({"station", "yard"}, scene.Cmb_LoadedModules.Items.Cast(Of String))
                      ' The main window holds a transformation for each module the scene reports.
                      Assert.NotNull(main.readModuleTransformation("yard"))

                      scene.Cmb_LoadedModules.SelectedIndex = 1
                      ' Choosing a module sends its index with a leading space.
                      Assert.Equal("ModuleScript.startModify= 1", lastSent(scene))
                      ' The scene confirming the change leaves it pending, so the next choice asks
                      ' about saving.
                      Send(scene, "ModuleScript", "enabled", "SFBool", "TRUE")
                      Ui.Answer(DialogResult.Yes)
                      scene.Cmb_LoadedModules.SelectedIndex = 0
                      Assert.Equal("Do you want to save the new module transformation?", Ui.Asked.Single())
                      ' Yes commits the pending change with execute=true before the new module's
                      ' change starts.
                      Assert.Equal({"ModuleScript.execute=true", "ModuleScript.startModify= 0"}, Sent(scene).Skip(Sent(scene).Count - 2))
                  End Sub)
    End Sub

    <Fact>
    Public Sub TheHandlingButtonsUpdateCommitAndCancelASentModuleChange()
        withScene(Sub(main, scene)
                      initialize(scene)
                      ' Update stays locked until the scene enables the module change.
                      Assert.False(scene.Btn_Update.Enabled)
                      Ui.Click(scene.Btn_CancelModule)
                      ' With no change under way, Cancel asks the interface to start again instead
                      ' of cancelling.
                      Assert.Equal("ModuleScript.init=true", lastSent(scene))
                      Send(scene, "ModuleScript", "enabled", "SFBool", "TRUE")
                      Assert.True(scene.Btn_Update.Enabled)
                      ' Scale stays locked even while a change is enabled.
                      Assert.False(scene.Btn_Scale.Enabled)

                      Ui.Click(scene.Btn_tY)
                      Assert.Equal("ModuleScript.graphicHandling=tY", lastSent(scene))
                      ' Only the clicked handling button is underlined, marking it as the current
                      ' handling.
                      Assert.True(scene.Btn_tY.Font.Underline)
                      Assert.False(scene.Btn_tX.Font.Underline)

                      scene.Txt_tX.Text = "1" : scene.Txt_tY.Text = "2" : scene.Txt_tZ.Text = "3"
                      scene.Txt_rX.Text = "0" : scene.Txt_rY.Text = "1" : scene.Txt_rZ.Text = "0" : scene.Txt_rA.Text = "1.57"
                      scene.Txt_scale.Text = "2"
                      Ui.Click(scene.Btn_Update)
                      ' Update first clears the handling with an empty value. It then sends the
                      ' boxes as translation, rotation (axis then angle) and scale, and ends with
                      ' update=true.
                      Assert.Equal({"ModuleScript.graphicHandling=", "ModuleScript.set_translation=1 2 3", "ModuleScript.set_rotation=0 1 0 1.57",
                                    "ModuleScript.set_scale=2", "ModuleScript.update=true"}, Sent(scene).Skip(Sent(scene).Count - 5))
                      ' Clearing the handling also removes the underline.
                      Assert.False(scene.Btn_tY.Font.Underline)

                      Ui.Click(scene.Btn_CommitModule)
                      Assert.Equal("ModuleScript.execute=true", lastSent(scene))
                      Ui.Click(scene.Btn_CancelModule)
                      ' Once a change is under way, Cancel discards it with execute=false, unlike
                      ' the init=true at the start.
                      Assert.Equal("ModuleScript.execute=false", lastSent(scene))
                  End Sub)
    End Sub

    <Fact>
    Public Sub TransformationEventsFillTheBoxesSaveIntoTheLayoutConfigAndAreSentBack()
        withScene(Sub(main, scene)
                      initialize(scene)
                      Send(scene, "ModuleScript", "dynamicModules", "MFString", """station"" ""yard""")
                      ' Index 1 is "yard", which has no saved transformation yet. The defaults are
                      ' sent: no translation, no rotation about Y, scale 1.
                      Send(scene, "ModuleScript", "transformInitRequest", "SFInt32", "1")
                      Assert.Equal({"ModuleScript.set_translation=0 0 0", "ModuleScript.set_rotation=0 1 0 0", "ModuleScript.set_scale=1",
                                    "ModuleScript.transformInitExecute=true"}, Sent(scene).Skip(Sent(scene).Count - 4))
                      Send(scene, "ModuleScript", "transformInitRequest", "SFInt32", "2")
                      ' Index 2 is past the two reported modules, so the request is refused with
                      ' false.
                      Assert.Equal("ModuleScript.transformInitExecute=false", lastSent(scene))

                      Send(scene, "ModuleScript", "moduleName", "SFString", "yard")
                      Send(scene, "ModuleScript", "translation", "SFVec3f", "4 5 6")
                      Send(scene, "ModuleScript", "rotation", "SFRotation", "0 1 0 0.5")
                      Send(scene, "ModuleScript", "scale", "SFFloat", "1.5")
                      ' The vector and the rotation are split into one box per number.
                      Assert.Equal({"yard", "4", "5", "6", "0", "1", "0", "0.5", "1.5"}, {scene.Txt_ModuleName.Text, scene.Txt_tX.Text, scene.Txt_tY.Text, scene.Txt_tZ.Text,
                                   scene.Txt_rX.Text, scene.Txt_rY.Text, scene.Txt_rZ.Text, scene.Txt_rA.Text, scene.Txt_scale.Text})
                      Send(scene, "ModuleScript", "save", "SFBool", "TRUE")
                      ' Save stores the boxes into the main window's record for the named module;
                      ' the angle is kept as text.
                      Assert.Equal("0.5", main.readModuleTransformation("yard").m_rAngle)

                      Send(scene, "ModuleScript", "transformInitRequest", "SFInt32", "1")
                      ' Asking for index 1 again now sends the saved values in place of the
                      ' defaults.
                      Assert.Equal({"ModuleScript.set_translation=4 5 6", "ModuleScript.set_rotation=0 1 0 0.5", "ModuleScript.set_scale=1.5",
                                    "ModuleScript.transformInitExecute=true"}, Sent(scene).Skip(Sent(scene).Count - 4))
                  End Sub)
    End Sub

    <Fact>
    Public Sub AVehicleIsCreatedAtASetupPointWithAndWithoutItsObjectId()
        withScene(Sub(main, scene)
                      Send(scene, "TrainManager", "registeredSetupPointIds", "MFString", """sp1"" ""sp2""")
                      Send(scene, "TrainManager", "registeredVehicleIds", "MFString", """loco""")
                      ' Setup points and vehicles each fill their own box, in the order the scene
                      ' sent them.
                      Assert.Equal({"sp1", "sp2"}, scene.Cmb_AnnSetupPoints.Items.Cast(Of String))
                      scene.Cmb_RegVehicles.SelectedIndex = 0
                      scene.Cmb_AnnSetupPoints.SelectedIndex = 1
                      Ui.Click(scene.Btn_CreateVehicle)
                      ' With the box checked, the request is vehicle, setup point and "true", with
                      ' no object id.
                      Assert.Equal("TrainManager.createVehicle=[""loco"" ""sp2"" ""true""]", lastSent(scene))
                      scene.Chk_FBI.Checked = False
                      scene.Txt_VehicleObjId.Text = "7"
                      Ui.Click(scene.Btn_CreateVehicle)
                      ' Unchecking adds the object id as a fourth entry after "false".
                      Assert.Equal("TrainManager.createVehicle=[""loco"" ""sp2"" ""false"" ""7""]", lastSent(scene))
                  End Sub)
    End Sub

    <Fact>
    Public Sub TheNicknameNamesTheWindow()
        withScene(Sub(main, scene)
                      Assert.Equal("Scene Instance", scene.Text)
                      Send(scene, "SceneInterface", "nickname", "SFString", "anna")
                      ' The nickname is put in front of the window title with "'s".
                      Assert.Equal("anna's Scene Instance", scene.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ClosingASceneWindowClosesItsWindowsUnlistsItAndOffersAPendingChange()
        withScene(Sub(main, scene)
                      initialize(scene)
                      ' The console and trace windows are opened so that closing the scene can be
                      ' seen to close them as well.
                      Ui.Click(scene.Btn_ConsoleOptions)
                      Ui.Click(scene.Btn_ShowTraceOutput)
                      ' A pending module change makes closing ask about saving it.
                      Send(scene, "ModuleScript", "enabled", "SFBool", "TRUE")
                      Ui.Answer(DialogResult.No)
                      scene.Close()
                      Assert.Equal("Do you want to save the new module transformation?", Ui.Asked.Single())
                      ' No discards the pending change with execute=false.
                      Assert.Equal("ModuleScript.execute=false", lastSent(scene))
                      Assert.False(scene.m_console.Visible)
                      Assert.False(scene.m_tracerOutput.Visible)
                      ' The closed scene is taken off the main window's list, which leaves it
                      ' empty.
                      Assert.Empty(main.Listb_SceneWindows.Items)
                  End Sub)
    End Sub

End Class
