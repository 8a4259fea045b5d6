' Stand-in for the NX host program: does NX's part in starting ArcText and no more. It opens a part in the
' NX stand-in (the stand-in's plain text part file named on the command line, else a new empty part), sets
' UGII_BASE_DIR (default: a copy of this checkout's src/BaseDir data folder under the temp folder) and TEMP, calls gate.Main as NX
' does, runs the message loop until FormMain closes, then writes the part's objects in the same plain
' format to standard output and beside the part file (<name>.out<ext>).

Option Strict Off

Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms

Module Program

    <STAThread>
    Function Main(ByVal args As String()) As Integer
        Console.OutputEncoding = New UTF8Encoding(False)
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        AddHandler Application.ThreadException, Sub(s, e) Console.Error.WriteLine(e.Exception.ToString())

        ' Unless UGII_BASE_DIR is set, the data ships from src/BaseDir into an installation folder of its own, once,
        ' so that what the program saves there (last settings, templates) stays from one start to the next and the
        ' checkout is left as it is.
        If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("UGII_BASE_DIR")) Then
            Dim installed As String = Path.Combine(Path.GetTempPath(), "ArcTextNX", "BaseDir")
            If Not Directory.Exists(installed) Then CopyFolder(Path.Combine(RepoRoot(), "src", "BaseDir"), installed)
            Environment.SetEnvironmentVariable("UGII_BASE_DIR", installed)
        End If
        ' The code reads %temp%; on Linux the names differ by case, so all three are set.
        Dim temp As String = Environment.GetEnvironmentVariable("TEMP")
        If String.IsNullOrEmpty(temp) OrElse Not Writable(temp) Then
            temp = Path.Combine(Path.GetTempPath(), "ArcTextHost")
            Directory.CreateDirectory(temp)
        End If
        For Each name As String In {"TEMP", "TMP", "temp"}
            Environment.SetEnvironmentVariable(name, temp)
        Next

        Dim parts As NXOpen.PartCollection = NXOpen.Session.GetSession().Parts
        Dim part As NXOpen.Part
        Dim partPath As String
        If args.Length > 0 Then
            partPath = Path.GetFullPath(args(0))
            If Not File.Exists(partPath) Then
                Console.Error.WriteLine("部件文件不存在: " & partPath)
                Return 1
            End If
            part = parts.OpenPartFile(partPath)
        Else
            partPath = Path.Combine(temp, "part1.prt")
            part = parts.NewPart(partPath)
        End If

        ' The CAD stand-ins are "installed": their classes registered under the CLSIDs the code asks for.
        CadStandIn.ComRegistration.Register(GetType(AutoCAD.AcadApplication), GetType(ZWCAD.ZcadApplication))
        ' NX finds the plug-in's Main by name in the loaded DLL (gate is a Friend module).
        Dim gate As Type = GetType(ArcText.FormMain).Assembly.GetType("ArcText.gate", True)
        gate.GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing).Invoke(Nothing, Nothing)
        Dim mainForm As Form = Application.OpenForms.OfType(Of ArcText.FormMain)().FirstOrDefault()
        If mainForm IsNot Nothing Then Application.Run(mainForm)
        ' What stays open (a tool window, or one a closed dialog owns) is disposed now, while the fonts live: at exit
        ' Mono finalizes every object in no order, and a form's finalizer lays out its owner, whose fonts may be gone.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next

        Dim text As String = NXOpen.PartText.ToText(part)
        Console.Out.Write(text)
        Console.Out.Flush()
        Dim outPath As String = Path.Combine(Path.GetDirectoryName(partPath), Path.GetFileNameWithoutExtension(partPath) & ".out" & Path.GetExtension(partPath))
        File.WriteAllText(outPath, text, New UTF8Encoding(False))
        Console.Error.WriteLine("部件已写入: " & outPath)
        Return 0
    End Function

    ' cp keeps the data folder as it is: inifile is a link to iniFile, one folder as on Windows, where the code
    ' names it in both spellings (Mono's path mapping would put a copied file under whichever spelling it meets).
    Public Sub CopyFolder(ByVal source As String, ByVal target As String)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Diagnostics.Process.Start("cp", "-a """ & source & """ """ & target & """").WaitForExit()
    End Sub

    ' The checkout's root: the first folder above the program that holds ArcText.sln.
    Private Function RepoRoot() As String
        Dim d As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing
            If File.Exists(Path.Combine(d.FullName, "ArcText.sln")) Then Return d.FullName
            d = d.Parent
        End While
        Return Environment.CurrentDirectory
    End Function

    Private Function Writable(ByVal folder As String) As Boolean
        Try
            Directory.CreateDirectory(folder)
            Dim probe As String = Path.Combine(folder, "arctext_host_probe.tmp")
            File.WriteAllText(probe, "")
            File.Delete(probe)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
