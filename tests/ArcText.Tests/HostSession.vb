Imports NXOpen

''' <summary>
''' What the host program (stubs/Host) does before NX calls the plug-in: the data folder, a temp folder and a part.
''' Each test is a session of its own: what an earlier test left open is closed first, the data folder is as
''' installed, and the module fields the plug-in derives from UGII_BASE_DIR when it is first touched, and its link to
''' a CAD program, are as a fresh NX process has them, whichever test touched the modules first.
''' </summary>
Public Module HostSession
    ''' <summary>The temp folder of this test run, one per process so that runs side by side keep apart.</summary>
    Public ReadOnly TempFolder As String = Path.Combine(Path.GetTempPath(), "ArcTextTests-" & Process.GetCurrentProcess().Id)

    Public Function OpenPartAsTheHostDoes(ByVal name As String) As Part
        ' A window left open by an earlier test (a failing test stops before its own close) would count for the
        ' single-instance check and take this test's answers: the user closes it first.
        If System.Windows.Forms.Application.OpenForms.Count > 0 Then CloseProgram()
        ' The fonts an earlier test left are deleted now, while no window draws text (see the README).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        StandInDialogs.Clear()
        ' Mono's file dialog opens in the folder it used last, else in the desktop folder, and refuses a typed path while
        ' that folder is missing: a fresh machine has no desktop folder, and the last folder may be an earlier run's
        ' temporary folder, deleted since.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Dim root As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(root.FullName, "ArcText.sln"))
            root = root.Parent
        End While
        Dim temp As String = TempFolder
        Dim baseDir As String = Path.Combine(temp, "BaseDir")
        ' The data folder as installed from src/BaseDir (the checkout stays as it is): the settings, templates and
        ' source file that an earlier test's session saved on closing are not this session's.
        If Directory.Exists(baseDir) Then Directory.Delete(baseDir, True)
        CopyFolder(Path.Combine(root.FullName, "src", "BaseDir"), baseDir)
        Environment.SetEnvironmentVariable("UGII_BASE_DIR", baseDir)
        Environment.SetEnvironmentVariable("temp", temp)
        Environment.SetEnvironmentVariable("TEMP", temp)
        SetDerivedPaths(baseDir)
        ' No CAD program runs yet in this session, so the plug-in holds no link to one (an earlier test's drawing
        ' would take this test's entities).
        Comput.AcadApp = Nothing : Comput.AcadDoc = Nothing : Comput.MoSpace = Nothing : Comput.AcadStart_ID = False
        Comput.ZWCADApp = Nothing : Comput.ZWCADDoc = Nothing : Comput.MoSpace_ZW = Nothing : Comput.ZWCADStart_ID = False
        Return Session.GetSession().Parts.NewPart(Path.Combine(temp, name))
    End Function

    ''' <summary>
    ''' Ends the program as the user does: every open window is closed, so the forms' closing handlers reset what
    ''' they hold for the next start; a question on closing is answered No, as one who leaves does (the changes are
    ''' not saved and the window closes), other message boxes are closed, and what stays open is disposed.
    ''' </summary>
    Public Sub CloseProgram()
        StandInDialogs.Clear()
        RunAnswering(Sub()
                         For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Reverse().ToArray()
                             If Not f.IsDisposed Then f.Close()
                         Next
                     End Sub, Choice:="No")
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToArray()
            f.Dispose()
        Next
    End Sub

    ' As the host copies it: inifile stays a link to iniFile.
    Private Sub CopyFolder(ByVal source As String, ByVal target As String)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Diagnostics.Process.Start("cp", "-a """ & source & """ """ & target & """").WaitForExit()
    End Sub

    Private Sub SetDerivedPaths(ByVal baseDir As String)
        Module_NX_CAM.TheVBtoGripPathFile = baseDir & "\ValroNo\ArcText\Temp\ArcTextForNXCAM.txt"
        Module_NX_CAM.TheVBtoGripPathName = baseDir & "\ValroNo\ArcText\Temp"
        Module_NX_CAM.TheSystemTempFilePath = Module_NX_CAM.TheVBtoGripPathName
        Module_NX_CAM.TheSystemTempPath = Module_NX_CAM.TheVBtoGripPathName
        Module_NX_CAM.IniFilePath = Module_NX_CAM.TheVBtoGripPathName
        Module_NX_CAM.ArcText_Temp_Dir = Module_NX_CAM.TheVBtoGripPathName
        ModuleCreateInsideLib.TheInsideFontLibFilePath = Module_NX_CAM.TheVBtoGripPathName
        ModuleCreateInsideLib.TheInsideTempFontLibFileName = Module_NX_CAM.TheVBtoGripPathName & "\InsideTempFontOnline.flb"
        ' The other paths the modules build from UGII_BASE_DIR when first touched (the data files of the HZK,
        ' Excel and CAM dialogs, the font library kept in the part) are put under this base folder too, in every module.
        gate.The_UGII_BASE_DIR_Path = baseDir
        For Each m As Type In GetType(gate).Assembly.GetTypes().Where(Function(t) t.IsDefined(GetType(Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute), False))
            For Each f In m.GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public).Where(Function(x) x.FieldType Is GetType(String))
                Dim v As String = CStr(f.GetValue(Nothing))
                Dim at As Integer = If(v Is Nothing, -1, Math.Max(v.IndexOf("\GALROTEC_Soft"), v.IndexOf("\ValroNo")))
                If at >= 0 Then f.SetValue(Nothing, baseDir & v.Substring(at))
            Next
        Next
    End Sub
End Module
