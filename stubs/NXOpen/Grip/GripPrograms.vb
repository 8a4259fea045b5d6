' Stand-in for the GRIP programs ArcText runs through Session.ExecuteGrip (written from what their callers write
' and read; not the vendor's programs): each is chosen by its file name, reads the exchange files and arguments
' its caller wrote, works on the part the stand-in holds and writes the answer file in the layout its caller
' parses. The exchange folder is the one ArcTextForNXCAM.txt names (under %UGII_BASE_DIR%\ValroNo\ArcText\Temp).

Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports NXOpen.Geom

Namespace Global.NXOpen.Grip

    Public Module GripPrograms

        Private ReadOnly Programs As New Dictionary(Of String, Action(Of Object))(StringComparer.OrdinalIgnoreCase) From {
            {"FaceNormal", AddressOf FacePrograms.FaceNormal},
            {"autonormalangle", AddressOf FacePrograms.FaceNormal},
            {"face_normal", AddressOf FacePrograms.FaceNormalOfObjects},
            {"GetFacePoints", AddressOf FacePrograms.GetFacePoints},
            {"facepoint", AddressOf FacePrograms.FacePoint},
            {"FaceNormalLine", AddressOf FacePrograms.FaceNormalLine},
            {"ArcText_NC", AddressOf CamPrograms.ArcTextNC},
            {"ArcText_NC_S", AddressOf CamPrograms.ArcTextNCSingle},
            {"arctext_manu", AddressOf CamPrograms.ArcTextManual},
            {"drill_Point", AddressOf CamPrograms.DrillPoint},
            {"drill_hzk", AddressOf CamPrograms.DrillHzk},
            {"Fillet3", AddressOf CurvePrograms.Fillet3},
            {"creatalsfontforvb", AddressOf CurvePrograms.AlsFont},
            {"createfontdataforvb_a", AddressOf CurvePrograms.FontData},
            {"createfontdataforvb_b", AddressOf CurvePrograms.FontData},
            {"createfontdataforvb_c", AddressOf CurvePrograms.FontData},
            {"createfontdataforvb_d", AddressOf CurvePrograms.FontData},
            {"Creat_Tool", AddressOf CurvePrograms.CreateTools}}

        ''' <summary>Runs the replacement of the program the path names; throws as NX does when there is none.</summary>
        Public Sub Run(ByVal program As String, ByVal args As Object)
            Dim name = Path.GetFileNameWithoutExtension(If(program, "").Replace("\"c, "/"c).Split("/"c).Last())
            Dim p As Action(Of Object) = Nothing
            If Not Programs.TryGetValue(name, p) Then Throw New NXException("GRIP 程序文件不存在: " & program)
            p(args)
        End Sub

        ''' <summary>The exchange folder: the first line of ArcTextForNXCAM.txt (a folder of this installation), else that file's folder.</summary>
        Public Function ExchangeFolder() As String
            Dim baseDir = If(Environment.GetEnvironmentVariable("UGII_BASE_DIR"), "")
            Dim dflt = Local(baseDir & "\ValroNo\ArcText\Temp")
            Dim f = Path.Combine(dflt, "ArcTextForNXCAM.txt")
            If File.Exists(f) Then
                Dim l = File.ReadAllLines(f, Encoding.Default).FirstOrDefault()
                ' A folder of this installation (under UGII_BASE_DIR) that is there; else the file's own folder.
                If Not String.IsNullOrWhiteSpace(l) Then
                    Dim named = Local(l.Trim().TrimEnd("\"c))
                    If Directory.Exists(named) AndAlso baseDir <> "" AndAlso Path.GetFullPath(named).StartsWith(Path.GetFullPath(Local(baseDir)), StringComparison.Ordinal) Then Return named
                End If
            End If
            Return dflt
        End Function

        ''' <summary>A Windows path as this machine spells it.</summary>
        Public Function Local(ByVal p As String) As String
            Return p.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Public Function ExFile(ByVal name As String) As String
            Return Path.Combine(ExchangeFolder(), name)
        End Function

        ''' <summary>The lines of an exchange file (system code page, as the callers write them).</summary>
        Public Function ReadLines(ByVal name As String) As String()
            Return File.ReadAllLines(ExFile(name), Encoding.Default)
        End Function

        Public Sub WriteLines(ByVal name As String, ByVal lines As IEnumerable(Of String))
            File.WriteAllLines(ExFile(name), lines, Encoding.Default)
        End Sub

        ''' <summary>Names up to the END_OF_NAME line.</summary>
        Public Function Names(ByVal file As String) As List(Of String)
            Return ReadLines(file).TakeWhile(Function(l) l.Trim() <> "END_OF_NAME").Where(Function(l) l.Trim() <> "").Select(Function(l) l.Trim()).ToList()
        End Function

        ''' <summary>The live objects of the work part with the name (case ignored).</summary>
        Public Function Named(ByVal name As String) As List(Of NXObject)
            Return WorkPart().Objects().Where(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase)).ToList()
        End Function

        Public Function Num(ByVal s As String) As Double
            Return Val(If(s, "").Trim())
        End Function

        Public Function Txt(ByVal d As Double) As String
            Return Math.Round(d, 9).ToString(Globalization.CultureInfo.InvariantCulture)
        End Function

        ' ---- the work coordinate system, in which GRIP reads and writes coordinates ----
        Public Function Wcs() As Frame
            Return WorkPart().WcsCsys().Frame
        End Function
        Public Function WcsToAbs(ByVal p As V3) As V3
            Return Wcs().ToAbs(p)
        End Function
        Public Function AbsToWcs(ByVal p As V3) As V3
            Return Wcs().ToLocal(p)
        End Function
    End Module

End Namespace
