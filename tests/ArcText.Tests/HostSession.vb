Imports NXOpen

''' <summary>
''' What the host program (stubs/Host) does before NX calls the plug-in: the data folder, a temp folder and a part.
''' The module fields the plug-in derives from UGII_BASE_DIR when it is first touched are set as a fresh NX process
''' would have them, whichever test touched the modules first.
''' </summary>
Public Module HostSession
    Public Function OpenPartAsTheHostDoes(ByVal name As String) As Part
        Dim root As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(root.FullName, "ArcText.sln"))
            root = root.Parent
        End While
        Dim baseDir As String = Path.Combine(root.FullName, "src", "BaseDir")
        Environment.SetEnvironmentVariable("UGII_BASE_DIR", baseDir)
        Dim temp As String = Path.Combine(Path.GetTempPath(), "ArcTextTests")
        Directory.CreateDirectory(temp)
        Environment.SetEnvironmentVariable("temp", temp)
        SetDerivedPaths(baseDir)
        Return Session.GetSession().Parts.NewPart(Path.Combine(temp, name))
    End Function

    Private Sub SetDerivedPaths(ByVal baseDir As String)
        Module_NX_CAM.TheVBtoGripPathFile = baseDir & "\ValroNo\ArcText\Temp\ArcTextForNXCAM.txt"
        Module_NX_CAM.TheVBtoGripPathName = baseDir & "\ValroNo\ArcText\Temp"
        Module_NX_CAM.TheSystemTempFilePath = Module_NX_CAM.TheVBtoGripPathName
        Module_NX_CAM.TheSystemTempPath = Module_NX_CAM.TheVBtoGripPathName
        Module_NX_CAM.IniFilePath = Module_NX_CAM.TheVBtoGripPathName
        Module_NX_CAM.ArcText_Temp_Dir = Module_NX_CAM.TheVBtoGripPathName
    End Sub
End Module
