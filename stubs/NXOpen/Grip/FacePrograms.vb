' Stand-in for the face GRIP programs of ArcText (FaceNormal / autonormalangle, GetFacePoints, facepoint,
' face_normal, FaceNormalLine), written from their callers: a point given in the WCS is carried along the WCS Z
' axis onto the faces the caller named (FaceNameForNormalLine.txt) and the point on the face, its normal, or a
' normal line is handed back. Not the vendor's programs.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.Grip

    Friend Module FacePrograms

        ''' <summary>The faces the caller named in FaceNameForNormalLine.txt (a body named there gives its faces); all faces of the part when the file is missing or names none that is left.</summary>
        Private Function NamedFaces() As List(Of Face)
            Dim res As New List(Of Face)
            If IO.File.Exists(ExFile("FaceNameForNormalLine.txt")) Then
                For Each n In Names("FaceNameForNormalLine.txt")
                    For Each o In Named(n)
                        If TypeOf o Is Face Then res.Add(DirectCast(o, Face))
                        If TypeOf o Is Body Then res.AddRange(DirectCast(o, Body).GetFaces())
                    Next
                Next
            End If
            ' No file, or names of faces that are gone: every face of the part.
            If res.Count = 0 Then res.AddRange(WorkPart().ObjectsOf(Of Face)())
            If res.Count = 0 Then Throw New NXException("没有找到要投影的曲面")
            Return res
        End Function

        ''' <summary>The point (absolute) carried along the WCS Z axis onto the faces, and the face's unit normal there; Nothing when no face is met.</summary>
        Private Function OnFace(ByVal wcsPoint As V3, ByVal faces As List(Of Face), ByRef normal As V3) As V3?
            Dim p = WcsToAbs(wcsPoint)
            Dim surfs = faces.Select(Function(f) f.Surf).ToList()
            Dim sf = -1, su = 0.0, sv = 0.0
            Dim q = Ops.ProjectPoint(p, surfs, Wcs().Z, sf, su, sv)
            If Not q.HasValue Then
                q = Ops.ProjectPoint(p, surfs, Nothing, sf, su, sv)
                If Not q.HasValue Then Return Nothing
            End If
            normal = surfs(sf).Normal(su, sv)
            Return q
        End Function

        ''' <summary>NormalFacePointName.txt: the points, three lines each (in the WCS), up to a line of underscores.</summary>
        Private Function InputPoints(ByRef extra As List(Of String)) As List(Of V3)
            Dim lines = ReadLines("NormalFacePointName.txt")
            Dim res As New List(Of V3)
            Dim i = 0
            extra = New List(Of String)
            While i + 2 < lines.Length AndAlso Not lines(i).Contains("___")
                res.Add(New V3(Num(lines(i)), Num(lines(i + 1)), Num(lines(i + 2))))
                i += 3
            End While
            extra.AddRange(lines.Skip(i))
            Return res
        End Function

        ''' <summary>FaceNormal / autonormalangle: the unit face normal (in the WCS) under the first point, three lines of NormalFaceValue.txt.</summary>
        Public Sub FaceNormal(ByVal args As Object)
            Dim extra As List(Of String) = Nothing
            Dim pts = InputPoints(extra)
            If pts.Count = 0 Then Throw New NXException("NormalFacePointName.txt 中没有点")
            Dim n As V3
            Dim q = OnFace(pts(0), NamedFaces(), n)
            If Not q.HasValue Then Throw New NXException("点不在曲面上方")
            Dim w = Wcs().VecToLocal(n)
            WriteLines("NormalFaceValue.txt", {Txt(w.X), Txt(w.Y), Txt(w.Z)})
        End Sub

        ''' <summary>GetFacePoints: each point carried onto the faces, written back (in the WCS) three lines each, closed by a line of underscores.</summary>
        Public Sub GetFacePoints(ByVal args As Object)
            Dim extra As List(Of String) = Nothing
            Dim faces = NamedFaces()
            Dim res As New List(Of String)
            For Each p In InputPoints(extra)
                Dim n As V3
                Dim q = OnFace(p, faces, n)
                If Not q.HasValue Then Continue For
                Dim w = AbsToWcs(q.Value)
                res.Add(Txt(w.X)) : res.Add(Txt(w.Y)) : res.Add(Txt(w.Z))
            Next
            res.Add("_____")
            WriteLines("NormalFaceValue.txt", res)
        End Sub

        ''' <summary>Hands a point and a second point along the normal back as the part's melbeto_temp_grip_* attributes (WCS values).</summary>
        Private Sub Answer(ByVal args As Object, ByVal faces As List(Of Face))
            Dim a = TryCast(args, Object())
            Dim p = New V3(CDbl(a(0)), CDbl(a(1)), CDbl(a(2)))
            Dim n As V3
            Dim q = OnFace(p, faces, n)
            Dim part = WorkPart()
            Dim found = q.HasValue
            Dim pt = If(found, AbsToWcs(q.Value), p)
            ' The normal is turned to the side the WCS Z points to.
            Dim nw = If(found, Wcs().VecToLocal(n), New V3(0, 0, 1))
            If nw.Z < 0 Then nw = -nw
            Dim tip = pt + nw
            Dim sets = {("melbeto_temp_grip_ptx", pt.X), ("melbeto_temp_grip_pty", pt.Y), ("melbeto_temp_grip_ptz", pt.Z),
                        ("melbeto_temp_grip_vctx", tip.X), ("melbeto_temp_grip_vcty", tip.Y), ("melbeto_temp_grip_vctz", tip.Z)}
            For Each s In sets
                part.SetUserAttribute(New NXObject.AttributeInformation With {.Title = s.Item1, .Type = NXObject.AttributeType.String, .StringValue = Txt(s.Item2)}, Update.Option.Now)
            Next
            part.SetUserAttribute(New NXObject.AttributeInformation With {.Title = "melbeto_temp_grip_ptnum", .Type = NXObject.AttributeType.String, .StringValue = If(found, "1", "0")}, Update.Option.Now)
        End Sub

        ''' <summary>facepoint: the point carried onto the part's faces and a point one unit along the normal.</summary>
        Public Sub FacePoint(ByVal args As Object)
            Answer(args, WorkPart().ObjectsOf(Of Face)().ToList())
        End Sub

        ''' <summary>face_normal: as facepoint, on the faces the caller named.</summary>
        Public Sub FaceNormalOfObjects(ByVal args As Object)
            Answer(args, NamedFaces())
        End Sub

        ''' <summary>FaceNormalLine: a line from the point carried onto the named faces, along the face normal (to the WCS Z side), of the length on the fourth line.</summary>
        Public Sub FaceNormalLine(ByVal args As Object)
            Dim extra As List(Of String) = Nothing
            Dim lines = ReadLines("NormalFacePointName.txt")
            If lines.Length < 3 Then Throw New NXException("NormalFacePointName.txt 不完整")
            Dim p = New V3(Num(lines(0)), Num(lines(1)), Num(lines(2)))
            Dim len = If(lines.Length > 3, Num(lines(3)), 10)
            Dim n As V3
            Dim q = OnFace(p, NamedFaces(), n)
            If Not q.HasValue Then Throw New NXException("点不在曲面上方")
            If n.Dot(Wcs().Z) < 0 Then n = -n
            Dim ln = New Line With {.Geom = New LineGeom(q.Value, q.Value + len * n)}
            WorkPart().AddObject(ln)
            ln.SetName("FACE_NORMAL_LINE")
        End Sub
    End Module

End Namespace
