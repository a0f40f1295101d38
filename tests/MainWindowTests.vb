''' <summary>Jobs 5 to 8: the main window.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub TheMainFileIsBrowsedAndTheSceneWindowLoadsIt()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       Dim layout As String = WriteScene(folder.PathOf("browsed.x3d"), "SceneInterface")
                       Ui.AnswerFile(main.DialogMainFilePath, layout)
                       Ui.Click(main.Btn_BrowseMainFile)
                       ' Browsing only fills the box; no layout save has run.
                       Assert.Equal(layout, main.TxtMainFileUrl.Text)
                       Ui.Click(main.Btn_NewScene)
                       ' The new scene window's player url equals the box text, although no layout
                       ' save ran before it opened.
                       Assert.Equal(layout, CType(main.Listb_SceneWindows.Items(0), PlayFrm).TheScene.url)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ASceneWindowIsListedWhileOpenAndUnlistedWhenClosed()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       Dim first As PlayFrm = OpenScene(main, folder)
                       Dim second As PlayFrm = OpenScene(main, folder)
                       ' Windows are listed in the order they were opened.
                       Assert.Equal({first, second}, main.Listb_SceneWindows.Items.Cast(Of PlayFrm))
                       Assert.True(first.Visible)
                       Ui.Click(first.Btn_MainWindow)
                       first.Close()
                       ' Closing one window takes only that window off the list; the other keeps
                       ' its place.
                       Assert.Equal({second}, main.Listb_SceneWindows.Items.Cast(Of PlayFrm))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ALayoutConfigIsLoadedIntoTheBoxesAutoLoadedSavedAndOfferedOnExit()
        Using folder As New TestFolder()
            WriteScene(folder.PathOf("layout.x3d"), "SceneInterface")
            ' The main file is given relative to the layout file, and auto-load is on.
            File.WriteAllText(folder.PathOf("layout.srr"), "<LanvalioTrainsConfig><LayoutConfig><MainFile><RelativePath>layout.x3d</RelativePath></MainFile>" &
                              "<AutoLoad>true</AutoLoad><MUinfo><Address>trains.local</Address><Port>4711</Port></MUinfo></LayoutConfig></LanvalioTrainsConfig>")
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       Ui.AnswerFile(main.DialogLoadLayout, folder.PathOf("layout.srr"))
                       Ui.Click(main.Btn_LoadLayout)
                       ' The relative layout.x3d comes back joined to the layout file's folder.
                       Assert.Equal(folder.Path & "\layout.x3d", main.TxtMainFileUrl.Text)
                       Assert.Equal("trains.local", main.Txt_Address.Text)
                       Assert.Equal("4711", main.Txt_Port.Text)
                       Assert.True(main.Chk_AutoLoad.Checked)
                       ' Auto-load opened exactly one scene window, and it shows the same main
                       ' file.
                       Dim scene As PlayFrm = main.Listb_SceneWindows.Items.Cast(Of PlayFrm).Single()
                       Assert.Equal(main.TxtMainFileUrl.Text, scene.TheScene.url)

                       main.Txt_Port.Text = "4712"
                       Ui.Click(main.Btn_SaveLayout)
                       ' Save writes into the file the layout was loaded from.
                       Assert.Contains("<Port>4712</Port>", File.ReadAllText(folder.PathOf("layout.srr")))
                       Ui.AnswerFile(main.DialogSaveLayout, folder.PathOf("copy.srr"))
                       Ui.Click(main.Btn_SaveLayoutAs)
                       ' Save As keeps the main file path relative in the new file.
                       Assert.Contains("<RelativePath>layout.x3d</RelativePath>", File.ReadAllText(folder.PathOf("copy.srr")))

                       ' Registering a module changes the layout config, so closing asks to save
                       ' it.
                       main.registerModule("station", "")
                       ' Deleting the registration file lets the check below see that closing
                       ' writes it again.
                       File.Delete(folder.PathOf("RegistrationConfig.cfg"))
                       Ui.Answer(DialogResult.Yes)
                       main.Close()
                       Assert.Equal("Do you want to save the changed layout config?", Ui.Asked.Last())
                       ' Closing the main window also closed the auto-loaded scene window.
                       Assert.True(scene.IsDisposed)
                       ' The exit save lands in copy.srr, the file of the last Save As, not in
                       ' layout.srr.
                       Assert.Contains("<ModuleName>station</ModuleName>", File.ReadAllText(folder.PathOf("copy.srr")))
                       Assert.True(File.Exists(folder.PathOf("RegistrationConfig.cfg")))
                   End Sub)
        End Using
    End Sub

    ''' <summary>A main file with its module group and module script, and one module in it.</summary>
    Private Shared Function writeMainFile(ByVal folder As TestFolder) As String
        Directory.CreateDirectory(folder.PathOf("main"))
        ' These are the eight MFNode fields of the module script; a new module gets one USE per
        ' field, in this order.
        Dim fields As String = String.Concat({"transforms", "transformsR", "modules", "switches", "planesTx", "planesTy", "planesTz", "cylsRy"}.Select(
                                                 Function(name) "<field accessType=""initializeOnly"" name=""" & name & """ type=""MFNode""/>"))
        ' One module, "old", already sits in the module group.
        File.WriteAllText(folder.PathOf("main/main.x3d"), "<X3D profile=""Immersive"" version=""3.1""><Scene>" &
                          "<Group DEF=""ModuleGroup""><Group DEF=""old""><ExternProtoDeclare name=""oldScenario"" url=""../old/old.srr""/></Group></Group>" &
                          "<Script DEF=""ModuleScript"">" & fields & "</Script></Scene></X3D>")
        Return folder.PathOf("main/main.x3d")
    End Function

    Private Shared Function writePart(ByVal folder As TestFolder, ByVal name As String, ByVal extension As String) As String
        ' Each part sits in its own folder under lib; the tests expect the copy as a sibling of
        ' the main folder, named after the part.
        Directory.CreateDirectory(folder.PathOf("lib/" & name))
        File.WriteAllText(folder.PathOf("lib/" & name & "/" & name & extension), "<X3D/>")
        Return folder.PathOf("lib/" & name & "/" & name & extension)
    End Function

    <Fact>
    Public Sub AModuleIsAddedToTheMainFileAndTheLayoutConfigAndAKnownNameIsRefused()
        Using program As New TestFolder(atProgram:=True), folder As New TestFolder()
            Dim mainFile As String = writeMainFile(folder)
            Dim part As String = writePart(folder, "station", ".srr")
            Ui.Run(Sub()
                       Dim forms = ObtaLin.My.MyProject.Forms
                       Dim main As MainFrm = OpenMainWindow(folder)
                       ' This module is known only to the layout config, so loading the main file
                       ' removes it.
                       main.registerModule("gone", "")
                       main.TxtMainFileUrl.Text = mainFile
                       Ui.AnswerFile(main.DialogPartFile, part)
                       ' Fills in the module check dialog with a new name and confirms it.
                       Ui.Answer(Sub(dialog)
                                     forms.DlgModuleCheck.Txt_ModuleName.Text = "station"
                                     forms.DlgModuleCheck.OK_Button.PerformClick()
                                 End Sub)
                       ' Answers the copy question that comes up while the module is added.
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(main.Btn_AddModule)
                       Assert.Equal(part, forms.DlgModuleCheck.Txt_ModuleLocation.Text)
                       ' The copy message is found at index 2 of what was asked.
                       Assert.StartsWith("Copying directory from", Ui.Asked(2))

                       Dim saved As New Xml.XmlDocument
                       saved.Load(mainFile)
                       ' The module's url leads from the main folder up one level to the copied
                       ' part.
                       Assert.Equal("../station/station.srr", saved.SelectSingleNode("X3D/Scene/Group[@DEF='ModuleGroup']/Group[@DEF='station']/ExternProtoDeclare/@url").Value)
                       ' The eight USE names are the module name followed by one suffix per script
                       ' field, in field order.
                       Assert.Equal({"stationTransform", "stationTransformR", "stationModule", "stationSwitch", "stationTXSensor", "stationTYSensor", "stationTZSensor", "stationRYSensor"},
                                    saved.SelectNodes("X3D/Scene/Script[@DEF='ModuleScript']/field/*/@USE").Cast(Of Xml.XmlNode).Select(Function(use) use.Value))
                       Assert.True(File.Exists(folder.PathOf("station/station.srr")))
                       Assert.NotNull(main.readModuleTransformation("station"))
                       ' A module found in the main file gains a transformation in the layout
                       ' config.
                       Assert.NotNull(main.readModuleTransformation("old"))
                       ' The module known only to the layout is gone after the main file load.
                       Assert.Null(main.readModuleTransformation("gone"))

                       Ui.AnswerFile(main.DialogPartFile, part)
                       Ui.Answer(Sub(dialog)
                                     forms.DlgModuleCheck.Txt_ModuleName.Text = "station"
                                     forms.DlgModuleCheck.OK_Button.PerformClick()
                                     ' OK on a known name is refused and the dialog stays open, so
                                     ' Cancel ends it and nothing is added.
                                     forms.DlgModuleCheck.Cancel_Button.PerformClick()
                                 End Sub)
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(main.Btn_AddModule)
                       Assert.Equal("Module already exists, use different module name", Ui.Asked(5))
                       saved.Load(mainFile)
                       ' After the refused name, the main file still has a single station group.
                       Assert.Equal(1, saved.SelectNodes("//Group[@DEF='station']").Count)
                   End Sub)
            ' a main file without its module group, loaded after one with it, takes no module
            Dim reloaded As New MainFile
            reloaded.Load(mainFile)
            reloaded.Load(WriteScene(folder.PathOf("plain.x3d"), "Other"))
            Assert.False(reloaded.isRegisterable())
            ' The module list is Nothing, not an empty list.
            Assert.Null(reloaded.getModuleNames())
        End Using
    End Sub

    <Fact>
    Public Sub AVehicleIsAddedAndAKnownIdIsRefused()
        Using folder As New TestFolder()
            Dim mainFile As String = writeMainFile(folder)
            Dim part As String = writePart(folder, "loco", ".x3d")
            Ui.Run(Sub()
                       Dim forms = ObtaLin.My.MyProject.Forms
                       Dim main As MainFrm = OpenMainWindow(folder)
                       main.TxtMainFileUrl.Text = mainFile
                       Ui.AnswerFile(main.DialogPartFile, part)
                       Ui.Answer(Sub(dialog)
                                     forms.DlgVehicleCheck.Txt_VehicleId.Text = "loco"
                                     forms.DlgVehicleCheck.OK_Button.PerformClick()
                                 End Sub)
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(main.Btn_AddVehicle)
                       ' The stored path is the chosen part's original path, not the path of the
                       ' copy.
                       Assert.Equal({"loco"}, main.readVehicleIds())
                       Assert.Equal(part, main.readVehicleFilePath("loco"))
                       ' The part is copied into a loco folder beside the main folder.
                       Assert.True(File.Exists(folder.PathOf("loco/loco.x3d")))

                       Ui.AnswerFile(main.DialogPartFile, part)
                       Ui.Answer(Sub(dialog)
                                     ' The id is not typed again, because the default dialog
                                     ' instance still holds loco from the first add.
                                     forms.DlgVehicleCheck.OK_Button.PerformClick()
                                     forms.DlgVehicleCheck.Cancel_Button.PerformClick()
                                 End Sub)
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(main.Btn_AddVehicle)
                       ' The refusal is found at index 5 of what was asked, and the vehicle list
                       ' is unchanged.
                       Assert.Equal("Vehicle already exists, use different vehicle ID", Ui.Asked(5))
                       Assert.Equal({"loco"}, main.readVehicleIds())
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AStaticPartsFolderIsCopied()
        Using folder As New TestFolder()
            Dim mainFile As String = writeMainFile(folder)
            Dim part As String = writePart(folder, "tree", ".x3d")
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       main.TxtMainFileUrl.Text = mainFile
                       Ui.AnswerFile(main.DialogPartFile, part)
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(main.Btn_AddStatic)
                       ' A static part needs only the file and one OK answer, and its folder is
                       ' copied beside the main folder too.
                       Assert.True(File.Exists(folder.PathOf("tree/tree.x3d")))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AModuleTransformationIsSavedAndReadBack()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       main.registerModule("station", "")
                       ' A new module's transformation starts with scale 1.
                       Assert.Equal("1", main.readModuleTransformation("station").m_scale)
                       ' Fields left out of the With keep Transformation's defaults.
                       main.saveModuleTransformation("station", New Transformation With {.m_tX = "5", .m_rAngle = "3.14"})
                       Assert.Equal("5", main.readModuleTransformation("station").m_tX)
                       ' Values travel as text, so 3.14 comes back exactly as written.
                       Assert.Equal("3.14", main.readModuleTransformation("station").m_rAngle)
                   End Sub)
        End Using
    End Sub

End Class
