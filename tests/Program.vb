''' <summary>
''' A folder for a test, holding the files shipped beside the program. With atProgram it is the
''' program's own folder as the program sees it (Application.StartupPath, the test host's folder
''' here), which SplashScreen and MainFile.createModule read; Dispose takes away what the test
''' put there.
''' </summary>
Public Class TestFolder
    Implements IDisposable

    Public Shared ReadOnly Shipped As String() = {"SrrTrains-0.01.xsd", "DynModule.srr", "IdleScene.x3d"}
    Private Shared ReadOnly Made As String() = {"OverallConfig.cfg", "RegistrationConfig.cfg"}

    Public ReadOnly Path As String
    Private ReadOnly m_atProgram As Boolean
    Private ReadOnly m_copied As New List(Of String)

    Public Sub New(Optional ByVal atProgram As Boolean = False)
        m_atProgram = atProgram
        Path = If(atProgram, Application.StartupPath, IO.Path.Combine(IO.Path.GetTempPath(), "obtalin-" & Guid.NewGuid().ToString("N")))
        Directory.CreateDirectory(Path)
        removeMade()
        For Each name In Shipped
            If Not File.Exists(IO.Path.Combine(Path, name)) Then
                File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), IO.Path.Combine(Path, name))
                m_copied.Add(IO.Path.Combine(Path, name))
            End If
        Next
    End Sub

    Public Function PathOf(ByVal name As String) As String
        Return IO.Path.Combine(Path, name)
    End Function

    Private Sub removeMade()
        For Each name In Made
            File.Delete(IO.Path.Combine(Path, name))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_atProgram Then
            removeMade()
            m_copied.ForEach(Sub(copied) File.Delete(copied))
        Else
            Directory.Delete(Path, True)
        End If
    End Sub

End Class

''' <summary>
''' Opens the program's windows as the program does, and writes the files they read.
''' </summary>
Public Module Program

    ''' <summary>The main window as SplashScreen opens it, with the configs made in folder.</summary>
    Public Function OpenMainWindow(ByVal folder As TestFolder) As MainFrm
        Dim overall As New OverallConfig(folder.Path, "OverallConfig.cfg", "SrrTrains-0.01.xsd")
        Dim main As MainFrm = ObtaLin.My.MyProject.Forms.MainFrm
        main.SetOverallConfig(overall)
        main.SetRegistrationConfig(New RegistrationConfig(folder.Path, "RegistrationConfig.cfg", overall.getSchemaFile()))
        main.Show()
        Return main
    End Function

    ''' <summary>An X3D file whose nodes carry these DEF names.</summary>
    Public Function WriteScene(ByVal fileName As String, ByVal ParamArray nodes As String()) As String
        File.WriteAllText(fileName, "<X3D profile=""Immersive"" version=""3.1""><Scene>" &
                          String.Concat(nodes.Select(Function(node) "<Script DEF=""" & node & """/>")) & "</Scene></X3D>")
        Return fileName
    End Function

    ''' <summary>A scene window that the main window opens on a layout with all its nodes.</summary>
    Public Function OpenScene(ByVal main As MainFrm, ByVal folder As TestFolder, Optional ByVal multiUser As Boolean = False) As PlayFrm
        main.TxtMainFileUrl.Text = WriteScene(folder.PathOf("layout.x3d"), "SceneInterface", "SrrControl", "ModuleScript", "TrainManager", "Conn")
        main.Chk_MultiUserMode.Checked = multiUser
        Ui.Click(main.Btn_NewScene)
        Return main.Listb_SceneWindows.Items(main.Listb_SceneWindows.Items.Count - 1)
    End Function

    ''' <summary>What the program sent to the scene, as "node.event=value".</summary>
    Public Function Sent(ByVal scene As PlayFrm) As List(Of String)
        Return scene.TheScene.eventsIn.Select(Function(e) e(0) & "." & e(1) & "=" & e(2)).ToList()
    End Function

    ''' <summary>Plays the scene's part: the node's field sends the value.</summary>
    Public Sub Send(ByVal scene As PlayFrm, ByVal node As String, ByVal field As String, ByVal type As String, ByVal value As String)
        scene.TheScene.sendEventOut(node, field, type, value)
    End Sub

End Module
