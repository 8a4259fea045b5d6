' Stand-in for Siemens NX CAM: a plain tool path for an operation (rapid, engage, cut along its curves or down
' at its points, retract) and its CLSF text. Not the real product.

Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports NXOpen.Geom

Namespace Global.NXOpen.CAM

    Friend Module ToolPaths

        Private Function Builder(ByVal op As Operation) As String
            Return If(TypeOf op Is PlanarMilling, "PlanarMillingBuilder", "SurfaceContourBuilder")
        End Function

        ''' <summary>The tool axis: the Z of the machine coordinate system above the operation, else absolute Z.</summary>
        Public Function Axis(ByVal op As Operation) As V3
            Dim g As CAMObject = op.ParentIn(CAMSetup.View.Geometry)
            While g IsNot Nothing
                Dim cs = TryCast(g.ParamValue("MillOrientGeomBuilder.Mcs"), CartesianCoordinateSystem)
                If cs IsNot Nothing Then Return cs.Frame.Z
                g = g.ParentIn(CAMSetup.View.Geometry)
            End While
            Return New V3(0, 0, 1)
        End Function

        ''' <summary>The cut depth below the drive geometry: the text depth, less the part stock.</summary>
        Public Function Depth(ByVal op As Operation) As Double
            Dim b = Builder(op)
            Dim d = op.ParamNumber(b & ".CutParameters.TextDepth.Value", 0) - op.ParamNumber(b & ".CutParameters.PartStock.Value", 0)
            Dim g As Double
            If d = 0 AndAlso op.GripValues.TryGetValue("Depth", g) Then d = g
            Return d
        End Function

        Public Function Feed(ByVal op As Operation, ByVal which As String, ByVal dflt As Double) As Double
            Dim v = op.ParamNumber(Builder(op) & ".FeedsBuilder." & which & ".Value", 0)
            Dim g As Double
            If v <= 0 AndAlso op.GripValues.TryGetValue(which.Replace("Builder", ""), g) Then v = g
            Return If(v > 0, v, dflt)
        End Function

        Public Sub Generate(ByVal op As Operation)
            op.Path.Clear()
            Dim a = Axis(op)
            Dim dep = Depth(op)
            Dim clear = 10.0
            If op.GripValues.ContainsKey("Clearance") AndAlso op.GripValues("Clearance") > 0 Then clear = op.GripValues("Clearance")
            Dim cut = Feed(op, "FeedCutBuilder", 250), eng = Feed(op, "FeedEngageBuilder", cut), ret = Feed(op, "FeedRetractBuilder", cut)
            Dim geo = op.GeometryTags.Select(Function(t) TryCast(TaggedObject.Find(t), NXObject)).Where(Function(o) o IsNot Nothing).ToList()
            Dim curves As New List(Of CurveGeom)
            For Each o In geo
                If TypeOf o Is Curve AndAlso DirectCast(o, Curve).Geom IsNot Nothing Then curves.Add(DirectCast(o, Curve).Geom)
                If TypeOf o Is Edge AndAlso DirectCast(o, Edge).Geom IsNot Nothing Then curves.Add(DirectCast(o, Edge).Geom)
            Next
            Dim drilling = op.Subtype.ToUpperInvariant().Contains("DRILL")
            Dim arcs = If(drilling, geo.OfType(Of Arc)().Where(Function(x) TypeOf x.Geom Is ArcGeom).ToList(), New List(Of Arc))
            If drilling Then curves.Clear()
            For Each ch In SectionChain.Build(curves, 0.01)
                Dim pts As New List(Of V3)
                For Each c In ch.Curves
                    Dim s = c.SamplePoints(0.01, 2)
                    If pts.Count > 0 Then s.RemoveAt(0)
                    pts.AddRange(s)
                Next
                Add(op, 0, 0, pts(0) + clear * a, a)
                Add(op, 1, eng, pts(0) - dep * a, a)
                For i = 1 To pts.Count - 1
                    Add(op, 2, cut, pts(i) - dep * a, a)
                Next
                Add(op, 3, ret, pts(pts.Count - 1) + clear * a, a)
            Next
            ' Points and the centres of circles: down to the depth and back (drilling).
            Dim holes = geo.OfType(Of Point)().Select(Function(x) x.Pos).Concat(arcs.Select(Function(x) DirectCast(x.Geom, ArcGeom).Center))
            For Each pt In holes
                Add(op, 0, 0, pt + clear * a, a)
                Add(op, 1, eng, pt - dep * a, a)
                Add(op, 3, ret, pt + clear * a, a)
            Next
        End Sub

        Private Sub Add(ByVal op As Operation, ByVal kind As Integer, ByVal feed As Double, ByVal p As V3, ByVal a As V3)
            op.Path.Add(New ToolPathMove With {.Kind = kind, .Feed = feed, .P = op.Placement.Apply(p), .A = op.Placement.ApplyVec(a).Unit()})
        End Sub

        Private Function N(ByVal d As Double) As String
            Return d.ToString("0.0000", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' CLSF_STANDARD text: TOOL PATH/name,TOOL,tool; TLDATA; MSYS; then RAPID and GOTO/x,y,z,i,j,k moves with a
        ''' FEDRAT/MMPM,f line wherever the feed changes; END-OF-PATH.
        ''' </summary>
        Public Sub WriteClsf(ByVal op As Operation, ByVal sw As TextWriter)
            Dim tool = op.ParentIn(CAMSetup.View.MachineTool)
            Dim toolName = If(tool Is Nothing, "NONE", tool.Name)
            sw.WriteLine("TOOL PATH/" & op.Name & ",TOOL," & toolName)
            Dim dia = If(tool Is Nothing, 0, tool.ParamNumber("MillToolBuilder.TlDiameterBuilder.Value", tool.ParamNumber("DrillStdToolBuilder.TlDiameterBuilder.Value", 0)))
            Dim rad = If(tool Is Nothing, 0, tool.ParamNumber("MillToolBuilder.TlCor1RadBuilder.Value", 0))
            Dim len = If(tool Is Nothing, 0, tool.ParamNumber("MillToolBuilder.TlHeightBuilder.Value", 0))
            sw.WriteLine("TLDATA/MILL," & N(dia) & "," & N(rad) & "," & N(len) & ",0.0000,0.0000")
            sw.WriteLine("MSYS/0.0000,0.0000,0.0000,1.0000000,0.0000000,0.0000000,0.0000000,1.0000000,0.0000000")
            sw.WriteLine("PAINT/PATH")
            sw.WriteLine("PAINT/SPEED,10")
            Dim lastFeed = -1.0
            For Each m In op.Path
                If m.Kind = 0 Then
                    sw.WriteLine("PAINT/COLOR,186")
                    sw.WriteLine("RAPID")
                    lastFeed = -1
                ElseIf m.Feed <> lastFeed Then
                    sw.WriteLine("PAINT/COLOR," & If(m.Kind = 2, "42", "37"))
                    sw.WriteLine("FEDRAT/MMPM," & N(m.Feed))
                    lastFeed = m.Feed
                End If
                sw.WriteLine("GOTO/" & N(m.P.X) & "," & N(m.P.Y) & "," & N(m.P.Z) & "," & m.A.X.ToString("0.0000000", CultureInfo.InvariantCulture) & "," & m.A.Y.ToString("0.0000000", CultureInfo.InvariantCulture) & "," & m.A.Z.ToString("0.0000000", CultureInfo.InvariantCulture))
            Next
            sw.WriteLine("PAINT/SPEED,10")
            sw.WriteLine("PAINT/TOOL,NOMORE")
            sw.WriteLine("END-OF-PATH")
        End Sub
    End Module

End Namespace
