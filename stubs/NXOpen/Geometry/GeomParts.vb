' Stand-in for NX: how the UF geometry calls reach the work part and its objects.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Geom

    Friend Module GeomParts

        Public Function WorkPart() As Part
            Dim p = Session.GetSession().Parts.Work
            If p Is Nothing Then Throw New GeomException("没有工作部件")
            Return p
        End Function

        ''' <summary>The part a collection belongs to, else the work part.</summary>
        Public Function PartFor(owner As Part) As Part
            Return If(owner, WorkPart())
        End Function

        ''' <summary>Puts a new object into the work part and returns it.</summary>
        Public Function AddToWork(Of T As NXObject)(o As T) As T
            WorkPart().AddObject(o)
            Return o
        End Function

        ''' <summary>The live object of a tag as T, or an NXException like NX's invalid-tag error.</summary>
        Public Function Live(Of T As Class)(tag As Tag, what As String) As T
            Dim o = TryCast(TaggedObject.Find(tag), T)
            If o Is Nothing Then Throw New GeomException(what & " 无效: " & CInt(tag))
            Return o
        End Function

        ''' <summary>The geometry of a curve or an edge.</summary>
        Public Function CurveOf(tag As Tag) As CurveGeom
            Dim o = TaggedObject.Find(tag)
            If TypeOf o Is Curve AndAlso DirectCast(o, Curve).Geom IsNot Nothing Then Return DirectCast(o, Curve).Geom
            If TypeOf o Is Edge AndAlso DirectCast(o, Edge).Geom IsNot Nothing Then Return DirectCast(o, Edge).Geom
            Throw New GeomException("不是曲线: " & CInt(tag))
        End Function

        ''' <summary>A new curve object for a geometry: Line, Arc or Spline by its kind.</summary>
        Public Function NewCurve(g As CurveGeom) As Curve
            If TypeOf g Is LineGeom Then Return New Line With {.Geom = g}
            If TypeOf g Is ArcGeom Then Return New Arc With {.Geom = g}
            Return New Spline With {.Geom = g}
        End Function

        ''' <summary>A copy of an object in the same part: its common lines (name, display, attributes) and geometry, under a new tag.</summary>
        Public Function CopyObject(o As NXObject) As NXObject
            Dim sw As New IO.StringWriter(Globalization.CultureInfo.InvariantCulture)
            Dim w As New PartTextWriter(sw)
            o.WriteCommon(w)
            o.WriteGeometry(w)
            Dim c = PartText.CreateObject(PartText.TypeName(o))
            Dim p = If(TryCast(o.OwningPart, Part), WorkPart())
            p.AddObject(c)
            Dim lines = sw.ToString().Split({ControlChars.CrLf, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).
                Select(Function(l) l.Split(" "c)).Where(Function(l) l(0) <> "handle").ToList()
            PartText.ApplyLines(c, lines, New PartTextReader())
            Return c
        End Function

        Public Function P3(p As V3) As Point3d
            Return New Point3d(p.X, p.Y, p.Z)
        End Function
        Public Function ToV3(p As Point3d) As V3
            Return New V3(p.X, p.Y, p.Z)
        End Function
        Public Function ToV3(p As Vector3d) As V3
            Return New V3(p.X, p.Y, p.Z)
        End Function
    End Module

End Namespace
