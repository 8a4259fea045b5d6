' Stand-in for the CAM GRIP programs of ArcText (ArcText_NC, ArcText_NC_S, arctext_manu, drill_Point, drill_hzk),
' written from their callers: they read BoundaryName.txt / NXCAMSetup.txt / OperInfo.txt (or NXCAMDrillSetup.txt
' and DrillPtArcName.txt), give the operations their drive curves or holes and the values the files carry, and
' the automatic one makes the operations and lists them in OperNameToVB.txt. Not the vendor's programs.

Option Strict Off
Option Explicit On

Imports NXOpen.CAM
Imports NXOpen.Geom

Namespace Global.NXOpen.Grip

    Friend Module CamPrograms

        ''' <summary>NXCAMSetup.txt, line by line (see NX_CamCreate_Sub).</summary>
        Private Function Setup() As String()
            Return ReadLines("NXCAMSetup.txt")
        End Function
        Private Function SetupNum(ByVal s As String(), ByVal i As Integer) As Double
            Return If(i < s.Length, Num(s(i)), 0)
        End Function

        ''' <summary>OperInfo.txt "Key/value" lines.</summary>
        Private Function OperInfo() As Dictionary(Of String, String)
            Dim res As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If Not IO.File.Exists(ExFile("OperInfo.txt")) Then Return res
            For Each l In ReadLines("OperInfo.txt")
                Dim i = l.IndexOf("/"c)
                If i > 0 Then res(l.Substring(0, i)) = l.Substring(i + 1)
            Next
            Return res
        End Function

        ''' <summary>The curve of the part with the name.</summary>
        Private Function CurveNamed(ByVal name As String) As Curve
            Return Named(name).OfType(Of Curve)().FirstOrDefault()
        End Function

        ''' <summary>Feeds and distances of NXCAMSetup.txt onto the operation.</summary>
        Private Sub SetValues(ByVal op As CAMObject, ByVal s As String())
            If SetupNum(s, 31) > 0 Then op.GripValues("Clearance") = SetupNum(s, 31)
            Dim feeds As FeedsBuilder = If(TypeOf op Is PlanarMilling, CType(op.BuilderOf(Of PlanarMillingBuilder)().FeedsBuilder, FeedsBuilder), op.BuilderOf(Of SurfaceContourBuilder)().FeedsBuilder)
            ' A feed of 0 or less leaves the template's feed (NX keeps the inherited one).
            If SetupNum(s, 34) > 0 Then feeds.FeedEngageBuilder.Value = SetupNum(s, 34)
            If SetupNum(s, 35) > 0 Then feeds.FeedRetractBuilder.Value = SetupNum(s, 35)
            If SetupNum(s, 36) > 0 Then feeds.FeedCutBuilder.Value = SetupNum(s, 36)
            If SetupNum(s, 58) > 0 Then feeds.FeedFirstCutBuilder.Value = SetupNum(s, 58)
            If SetupNum(s, 59) > 0 Then feeds.FeedStepoverBuilder.Value = SetupNum(s, 59)
        End Sub

        ''' <summary>The template type of the boundary kind in line 4 (loaded from the template folder when not yet).</summary>
        Private Function TemplateType(ByVal s As String()) As String
            Dim type = If(SetupNum(s, 4) = 1, "BoundaryClose", "BoundaryOpen")
            Try
                CamTemplates.Add(Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\MACH\resource\template_part\metric\" & type & ".prt")
            Catch ex As Exception
            End Try
            Return type
        End Function

        ''' <summary>
        ''' ArcText_NC: the boundary curves come in blocks, each ended by a curve whose name holds "LB". Each block
        ''' becomes an operation named ProgramNameBase_OperationName (the block's first curve's attribute; else
        ''' ProgramNameBase_n, n from 1), made from the template operation of OperInfo.txt or from the boundary
        ''' template, with the block's curves as its drive curves. The names go to OperNameToVB.txt.
        ''' </summary>
        Public Sub ArcTextNC(ByVal args As Object)
            Dim s = Setup()
            Dim baseName = If(s.Length > 1, s(1).Trim(), "")
            Dim info = OperInfo()
            Dim part = WorkPart()
            Dim curveNames = GripPrograms.Names("BoundaryName.txt")
            Dim blocks As New List(Of List(Of Curve))
            Dim cur As New List(Of Curve)
            For Each n In curveNames
                Dim c = CurveNamed(n)
                If c Is Nothing Then Continue For
                cur.Add(c)
                If n.Contains("LB") Then blocks.Add(cur) : cur = New List(Of Curve)
            Next
            If cur.Count > 0 Then blocks.Add(cur)
            Dim type = TemplateType(s)
            Dim subtype = If(SetupNum(s, 12) = 0, "FIXED-CONTOUR", "VARIABLE-CONTOUR")
            Dim setupObj = part.CAMSetup
            Dim prog = TryCast(setupObj.CAMGroupCollection.FindObject(If(info.ContainsKey("ThisProgGroup"), info("ThisProgGroup"), "")), NCGroup)
            If prog Is Nothing Then prog = setupObj.GetRoot(CAMSetup.View.ProgramOrder)
            Dim template = If(info.ContainsKey("TemplateOperationName") AndAlso SetupNum(s, 41) <> 0, setupObj.CAMOperationCollection.FindObject(info("TemplateOperationName")), Nothing)
            Dim made As New List(Of String)
            Dim k = 0
            For Each b In blocks
                k += 1
                Dim opName As String
                If b(0).HasUserAttribute("OperationName", NXObject.AttributeType.String, -1) Then
                    Dim a = b(0).GetUserAttribute("OperationName", NXObject.AttributeType.String, -1).StringValue
                    opName = If(baseName <> "", baseName & "_" & a, a)
                Else
                    opName = baseName & "_" & k.ToString()
                End If
                Dim existing = setupObj.CAMOperationCollection.FindObject(opName)
                If existing IsNot Nothing Then part.DeleteObject(existing)
                Dim op As Operation
                If template IsNot Nothing Then
                    op = DirectCast(setupObj.CopyObjects(CAMSetup.View.ProgramOrder, New CAMObject() {template}, template, CAMSetup.Paste.After)(0), Operation)
                    op.SetName(opName)
                    prog.Accept(op)
                Else
                    op = setupObj.CAMOperationCollection.Create(prog, Nothing, Nothing, Nothing, type, subtype, OperationCollection.UseDefaultName.False, opName)
                End If
                op.GeometryTags.Clear()
                op.GeometryTags.AddRange(b.Select(Function(c) c.Tag))
                SetValues(op, s)
                made.Add(opName)
            Next
            WriteLines("OperNameToVB.txt", made)
        End Sub

        ''' <summary>ArcText_NC_S: BoundaryName.txt holds, per curve, five lines: its name, its operation's name and the tool axis (three values); each operation gets its curve.</summary>
        Public Sub ArcTextNCSingle(ByVal args As Object)
            Dim s = Setup()
            Dim lines = ReadLines("BoundaryName.txt").Select(Function(l) l.Trim()).ToList()
            Dim part = WorkPart()
            Dim i = 0
            While i + 1 < lines.Count AndAlso lines(i) <> "END_OF_NAME"
                Dim c = CurveNamed(lines(i))
                Dim op = part.CAMSetup.CAMOperationCollection.FindObject(lines(i + 1))
                If c IsNot Nothing AndAlso op IsNot Nothing Then
                    op.GeometryTags.Clear()
                    op.GeometryTags.Add(c.Tag)
                    SetValues(op, s)
                    Dim axis = If(i + 4 < lines.Count, Wcs().VecToAbs(New V3(Num(lines(i + 2)), Num(lines(i + 3)), Num(lines(i + 4)))).Unit(), New V3())
                    If axis.Length() > 0 Then op.GripValues("AxisX") = axis.X : op.GripValues("AxisY") = axis.Y : op.GripValues("AxisZ") = axis.Z
                End If
                i += 5
            End While
        End Sub

        ''' <summary>arctext_manu: the operation named ProgramNameBase gets every curve BoundaryName.txt names as its drive curves.</summary>
        Public Sub ArcTextManual(ByVal args As Object)
            Dim s = Setup()
            Dim part = WorkPart()
            Dim op = part.CAMSetup.CAMOperationCollection.FindObject(If(s.Length > 1, s(1).Trim(), ""))
            If op Is Nothing Then Throw New NXException("操作不存在: " & If(s.Length > 1, s(1), ""))
            Dim curves = Names("BoundaryName.txt").Select(Function(n) CurveNamed(n)).Where(Function(c) c IsNot Nothing).ToList()
            op.GeometryTags.Clear()
            op.GeometryTags.AddRange(curves.Select(Function(c) c.Tag))
            SetValues(op, s)
        End Sub

        ''' <summary>
        ''' drill_Point: the operation NXCAMDrillSetup.txt names drills at the arcs DrillPtArcName.txt names, to the tip
        ''' depth, with its feeds and clearance. The file (CreatCamDrillPointInfoFileForGrip), a value a line: 0 operation,
        ''' 1 hole count, 2 kind, 3 clearance, 4 retract, 5 step, 6 dwell, 7 tip depth, 8 rapid height, 9 engage feed,
        ''' 10 cut feed, 11 retract feed, 12 tool axis kind (0 +ZM, 1 the vector in 13-15, work coordinates, 2 normal to
        ''' each arc), 16 spindle speed.
        ''' </summary>
        Public Sub DrillPoint(ByVal args As Object)
            Dim s = ReadLines("NXCAMDrillSetup.txt")
            Dim part = WorkPart()
            Dim op = part.CAMSetup.CAMOperationCollection.FindObject(s(0).Trim())
            If op Is Nothing Then Throw New NXException("操作不存在: " & s(0))
            Dim arcs = Names("DrillPtArcName.txt").SelectMany(Function(n) Named(n).OfType(Of Curve)()).ToList()
            op.GeometryTags.Clear()
            op.GeometryTags.AddRange(arcs.Select(Function(c) c.Tag))
            op.GripValues("Depth") = Num(s(7))
            op.GripValues("Clearance") = Num(s(3))
            op.GripValues("FeedEngage") = Num(s(9))
            op.GripValues("FeedCut") = Num(s(10))
            op.GripValues("FeedRetract") = Num(s(11))
            op.UfParams(4005) = Num(s(16))
            Dim axis = Wcs().VecToAbs(New V3(Num(s(13)), Num(s(14)), Num(s(15)))).Unit()
            If Num(s(12)) = 1 AndAlso axis.Length() > 0 Then op.GripValues("AxisX") = axis.X : op.GripValues("AxisY") = axis.Y : op.GripValues("AxisZ") = axis.Z
            If Num(s(12)) = 2 Then op.GripValues("AxisOfArcs") = 1
        End Sub

        ''' <summary>
        ''' drill_hzk: the operation NXCAMDrillSetup.txt names drills at the arcs DrillPtArcName.txt names, from the top
        ''' plane down to the floor plane along the tool axis, the clearance distance above the top, at the cut feed.
        ''' The file (CreatCamHzkDrillInfoFileForGrip), a value a line: 0 operation, 1 hole count, 2 kind, 3-5 top
        ''' point, 6-8 floor point, 9-11 clearance point, 12 chip breaking, 13 step, 14 retract, 15 dwell, 16-18 tool
        ''' axis, 19 clearance distance, 20 tip diameter, 21 cut feed, 22 spindle speed, 23 spindle direction; points
        ''' and axis in the work coordinate system.
        ''' </summary>
        Public Sub DrillHzk(ByVal args As Object)
            Dim s = ReadLines("NXCAMDrillSetup.txt")
            Dim part = WorkPart()
            Dim op = part.CAMSetup.CAMOperationCollection.FindObject(s(0).Trim())
            If op Is Nothing Then Throw New NXException("操作不存在: " & s(0))
            If IO.File.Exists(ExFile("DrillPtArcName.txt")) Then
                Dim arcs = Names("DrillPtArcName.txt").SelectMany(Function(n) Named(n).OfType(Of Curve)()).ToList()
                op.GeometryTags.Clear()
                op.GeometryTags.AddRange(arcs.Select(Function(c) c.Tag))
            End If
            Dim top = WcsToAbs(New V3(Num(s(3)), Num(s(4)), Num(s(5)))), floor = WcsToAbs(New V3(Num(s(6)), Num(s(7)), Num(s(8))))
            Dim axis = Wcs().VecToAbs(New V3(Num(s(16)), Num(s(17)), Num(s(18)))).Unit()
            If axis.Length() = 0 Then axis = (top - floor).Unit()
            op.GripValues("Depth") = (top - floor).Dot(axis)
            op.GripValues("Clearance") = Num(s(19))
            If Num(s(21)) > 0 Then op.GripValues("FeedCut") = Num(s(21))
            op.GripValues("TopX") = top.X : op.GripValues("TopY") = top.Y : op.GripValues("TopZ") = top.Z
            op.GripValues("AxisX") = axis.X : op.GripValues("AxisY") = axis.Y : op.GripValues("AxisZ") = axis.Z
        End Sub
    End Module

End Namespace
