''' <summary>The settings files, built as the program builds them.</summary>
Public Class SettingsTests

    ''' <summary>
    ''' Builds an OverallConfig in the test folder, as the program does on start, only to ask it for
    ''' the schema file that the registration and layout configs below are checked against.
    ''' </summary>
    Private Shared Function schemaOf(ByVal folder As TestFolder) As String
        Return New OverallConfig(folder.Path, "OverallConfig.cfg", "SrrTrains-0.01.xsd").getSchemaFile()
    End Function

    <Fact>
    Public Sub Md5GivesTheHexDigestOfTheText()
        ' DigestStrToHexStr gives the digest as 32 lowercase hex characters, two per byte of the
        ' 16-byte MD5 digest; this is the well-known MD5 value of "abc".
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", New SrrCommon.MD5().DigestStrToHexStr("abc"))
    End Sub

    <Fact>
    Public Sub TheRegistrationConfigMadeOnFirstStartIsLoadedAgain()
        Using folder As New TestFolder()
            Dim schema As String = schemaOf(folder)
            Dim first As New RegistrationConfig(folder.Path, "RegistrationConfig.cfg", schema)
            ' On first start there is no stored registration, and the package reported is "Demo".
            Assert.Equal("Demo", first.getRegistrationInfo().getPackage())
            ' a registration stored by an earlier start, with a key that does not fit
            Dim stored As String = File.ReadAllText(folder.PathOf("RegistrationConfig.cfg")).Replace("<RegistrationConfig />",
                "<RegistrationConfig><RegistrationInfo><ID1>Max</ID1><ID2>Street 1</ID2><Package>All</Package><Key>00</Key></RegistrationInfo></RegistrationConfig>")
            ' The Replace depends on the first start having written an empty RegistrationConfig
            ' element; if that text is absent, nothing is replaced and the checks below fail.
            File.WriteAllText(folder.PathOf("RegistrationConfig.cfg"), stored)
            ' A second instance reads the same file again, so what it reports comes from disk and
            ' not from the first instance.
            Dim again As New RegistrationConfig(folder.Path, "RegistrationConfig.cfg", schema)
            Assert.Equal("Max", again.getRegistrationInfo().getID1())
            Assert.Equal("00", again.getRegistrationInfo().getKey())
            ' The stored ID1 and key are read back as written, but the package is reported as
            ' "Demo" and not the stored "All", because the key does not fit.
            Assert.Equal("Demo", again.getRegistrationInfo().getPackage())
            Assert.False(again.isRegistered())
        End Using
    End Sub

    <Fact>
    Public Sub TheFirstStartFlagIsKeptAcrossARestart()
        Using folder As New TestFolder()
            Dim first As New OverallConfig(folder.Path, "OverallConfig.cfg", "SrrTrains-0.01.xsd")
            Assert.False(first.getDependenciesChecked())
            ' Building a second instance before the flag is set must not set it; only
            ' setDependenciesChecked does, and it writes the flag to disk, because a fresh
            ' instance reads it as true.
            Assert.False(New OverallConfig(folder.Path, "OverallConfig.cfg", "SrrTrains-0.01.xsd").getDependenciesChecked())
            first.setDependenciesChecked()
            Dim again As New OverallConfig(folder.Path, "OverallConfig.cfg", "SrrTrains-0.01.xsd")
            Assert.True(again.getDependenciesChecked())
            ' The idle scene path is the config's folder joined with a backslash and
            ' "IdleScene.x3d".
            Assert.Equal(folder.Path & "\IdleScene.x3d", again.getIdleScenePath())
        End Using
    End Sub

    <Fact>
    Public Sub ALayoutConfigIsSavedAndLoadedBack()
        Using folder As New TestFolder()
            Dim schema As String = schemaOf(folder)
            ' A LayoutConfig starts with only the schema and no file; SaveAs gives it one, and a
            ' later Save writes back to that file.
            Dim layout As New LayoutConfig(schema)
            layout.setMainFilePath(folder.PathOf("main.x3d"))
            layout.setAutoLoad(True)
            layout.setMU("trains.local", "4711")
            layout.addModule("station", "../station/station.srr")
            ' A module may have an empty path; it is still saved and listed by name.
            layout.addModule("bridge", "")
            ' The rotation axis is left unset here, yet it loads back as 0 1 0.
            Dim moved As New Transformation With {.m_tX = "1", .m_tY = "2", .m_tZ = "3", .m_rAngle = "1.57", .m_scale = "2"}
            layout.setTransform("station", moved)
            layout.addVehicle("loco", "/vehicles/loco/loco.x3d")
            layout.SaveAs(folder.PathOf("layout.srr"))
            ' A main file inside the config's own folder is stored as a path relative to that
            ' folder.
            Assert.Contains("<RelativePath>main.x3d</RelativePath>", File.ReadAllText(folder.PathOf("layout.srr")))
            ' Saving clears the changed flag.
            Assert.False(layout.isChanged())

            Dim loaded As New LayoutConfig(schema)
            Assert.True(loaded.Load(folder.PathOf("layout.srr")))
            ' On load the relative path is rebuilt as the config's folder, a backslash and the
            ' stored name.
            Assert.Equal(folder.Path & "\main.x3d", loaded.getMainFilePath())
            Assert.True(loaded.getAutoLoad())
            Assert.Equal("trains.local", loaded.getAddress())
            Assert.Equal("4711", loaded.getPort())
            ' Module names come back in the order they were added.
            Assert.Equal({"station", "bridge"}, loaded.getModuleNames())
            Dim station As Transformation = loaded.getTransform("station")
            Assert.Equal({"1", "2", "3", "0", "1", "0", "1.57", "2"}, {station.m_tX, station.m_tY, station.m_tZ, station.m_rX, station.m_rY, station.m_rZ, station.m_rAngle, station.m_scale})
            ' "bridge" was never given a transform, so it loads with translation 0 0 0 and scale
            ' 1.
            Assert.Equal("0 0 0 1", String.Join(" ", loaded.getTransform("bridge").m_tX, loaded.getTransform("bridge").m_tY, loaded.getTransform("bridge").m_tZ, loaded.getTransform("bridge").m_scale))
            Assert.Equal({"loco"}, loaded.getVehicleIds())
            Assert.Equal("/vehicles/loco/loco.x3d", loaded.getVehicleFilePath("loco"))

            ' a main file outside the config's folder is kept absolute
            loaded.setMainFilePath("/elsewhere/main.x3d")
            ' Save with no path writes to the file last loaded, here layout.srr.
            loaded.Save()
            Assert.Contains("<AbsolutePath>/elsewhere/main.x3d</AbsolutePath>", File.ReadAllText(folder.PathOf("layout.srr")))
            ' The first instance reloads the file and now sees the absolute path written by the
            ' other instance.
            Assert.True(layout.Load(folder.PathOf("layout.srr")))
            Assert.Equal("/elsewhere/main.x3d", layout.getMainFilePath())

            ' a config with no server and a freehand vehicle without a file
            File.WriteAllText(folder.PathOf("empty.srr"), "<LanvalioTrainsConfig><LayoutConfig><MUinfo><Address /><Port /></MUinfo>" &
                              "<Vehicles><Vehicle><VehicleId>freehand</VehicleId><FilePath><Url /></FilePath></Vehicle></Vehicles></LayoutConfig></LanvalioTrainsConfig>")
            ' A hand-written config with empty server elements, an empty vehicle Url and no main
            ' file still loads.
            Assert.True(loaded.Load(folder.PathOf("empty.srr")))
            ' Empty elements read back as empty strings, not as Nothing.
            Assert.Equal({"", "", ""}, {loaded.getAddress(), loaded.getPort(), loaded.getVehicleFilePath("freehand")})
            loaded.setMU("trains.local", "4711")
            loaded.Save()
            ' After loading empty values, setMU followed by Save writes the new address.
            Assert.Contains("<Address>trains.local</Address>", File.ReadAllText(folder.PathOf("empty.srr")))
        End Using
    End Sub

    <Fact>
    Public Sub ALayoutConfigWithARepeatedNameOrThatTheSchemaRefusesIsNotLoaded()
        Using folder As New TestFolder()
            Dim schema As String = schemaOf(folder)
            Dim layout As New LayoutConfig(schema)
            layout.addModule("station", "a.srr")
            layout.addVehicle("loco", "b.x3d")
            layout.SaveAs(folder.PathOf("layout.srr"))
            Dim saved As String = File.ReadAllText(folder.PathOf("layout.srr"))
            ' Cuts out the first whole Module element; 9 is the length of "</Module>", so if
            ' "<Module>" starts at 100 and "</Module>" at 150, the length is 150 + 9 - 100 = 59,
            ' which ends just after the closing tag.
            Dim moduleNode As String = saved.Substring(saved.IndexOf("<Module>"), saved.IndexOf("</Module>") + 9 - saved.IndexOf("<Module>"))
            ' The same cut for the first Vehicle element, with 10 being the length of
            ' "</Vehicle>".
            Dim vehicleNode As String = saved.Substring(saved.IndexOf("<Vehicle>"), saved.IndexOf("</Vehicle>") + 10 - saved.IndexOf("<Vehicle>"))

            ' Writing the module twice repeats its name; Load then throws with this message
            ' instead of returning False.
            File.WriteAllText(folder.PathOf("modules.srr"), saved.Replace(moduleNode, moduleNode & moduleNode))
            Assert.Equal("Multiple Occurrence of Module Name in Config File",
                         Assert.Throws(Of Exception)(Function() New LayoutConfig(schema).Load(folder.PathOf("modules.srr"))).Message)
            File.WriteAllText(folder.PathOf("vehicles.srr"), saved.Replace(vehicleNode, vehicleNode & vehicleNode))
            Assert.Equal("Multiple Occurrence of Vehicle ID in Config File",
                         Assert.Throws(Of Exception)(Function() New LayoutConfig(schema).Load(folder.PathOf("vehicles.srr"))).Message)

            ' Renaming ModuleName makes the schema refuse the file, and Load returns False without
            ' throwing.
            File.WriteAllText(folder.PathOf("refused.srr"), saved.Replace("<ModuleName>", "<Name>").Replace("</ModuleName>", "</Name>"))
            Assert.False(layout.Load(folder.PathOf("refused.srr")))
            ' A document in a different namespace is refused the same way.
            File.WriteAllText(folder.PathOf("other.srr"), "<Other xmlns=""urn:other""/>")
            Assert.False(layout.Load(folder.PathOf("other.srr")))
            ' The failed loads leave the instance holding what it had before them.
            Assert.Equal({"station"}, layout.getModuleNames())
        End Using
    End Sub

End Class
