' Stand-in for Siemens NX (NXOpen.Features): the text feature. Commit draws the string's outlines from the named
' Windows font (System.Drawing GraphicsPath: lines and cubic Béziers become lines and cubic splines), scaled so
' the font's ascent is the frame height and widened by WScale %, placed in the frame's coordinate system at its
' anchor; the frame's length is the text's width. Not the real product.

Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports NXOpen.Geom
Imports NXOpen.GeometricUtilities

Namespace Global.NXOpen.Features

    Partial Public Class [TextBuilder]
        Private FontName As String = "Arial"

        Public Sub [SelectFont](ByVal fontName As String, ByVal script As ScriptOptions)
            If Not String.IsNullOrEmpty(fontName) Then Me.FontName = fontName
            Me.Script = script
        End Sub

        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            If String.IsNullOrEmpty(TextString) Then Throw New NXException("文字为空")
            Dim h = Value(PlanarFrame.Height.RightHandSide)
            If h <= 0 Then h = 10
            Dim ws = If(PlanarFrame.WScale > 0, PlanarFrame.WScale / 100, 1)
            Dim style As FontStyle = FontStyle.Regular
            If FontStyle = FontStyleOptions.Bold Then style = Drawing.FontStyle.Bold
            If FontStyle = FontStyleOptions.Italic Then style = Drawing.FontStyle.Italic
            Dim fam As FontFamily
            Try
                fam = New FontFamily(FontName)
            Catch ex As ArgumentException
                fam = FontFamily.GenericSansSerif
            End Try
            If Not fam.IsStyleAvailable(style) Then style = Drawing.FontStyle.Regular
            Const em As Single = 100
            Dim loops As New List(Of List(Of CurveGeom))
            Dim width As Double
            Using path As New GraphicsPath()
                path.AddString(TextString, fam, CInt(style), em, New PointF(0, 0), StringFormat.GenericTypographic)
                Dim ascent = em * fam.GetCellAscent(style) / fam.GetEmHeight(style)
                Dim s = h / ascent
                ' Font units: y down from the top of the line; here y up from the base line, x widened.
                Dim toLocal As Func(Of PointF, V3) = Function(q) New V3(q.X * s * ws, (ascent - q.Y) * s, 0)
                loops = Outlines(path, toLocal)
                Dim b = path.GetBounds()
                width = If(b.Width > 0, (b.Right) * s * ws, 0)
            End Using
            PlanarFrame.Length.Value = width
            ' The anchor of the frame [0, width] x [0, h] goes to the frame's origin.
            Dim ax = 0.5, ay = 0.5
            Select Case PlanarFrame.AnchorLocation
                Case RectangularFrameBuilder.AnchorLocationType.TopLeft : ax = 0 : ay = 1
                Case RectangularFrameBuilder.AnchorLocationType.TopCenter : ax = 0.5 : ay = 1
                Case RectangularFrameBuilder.AnchorLocationType.TopRight : ax = 1 : ay = 1
                Case RectangularFrameBuilder.AnchorLocationType.MidLeft : ax = 0 : ay = 0.5
                Case RectangularFrameBuilder.AnchorLocationType.MidRight : ax = 1 : ay = 0.5
                Case RectangularFrameBuilder.AnchorLocationType.BottomLeft : ax = 0 : ay = 0
                Case RectangularFrameBuilder.AnchorLocationType.BottomCenter : ax = 0.5 : ay = 0
                Case RectangularFrameBuilder.AnchorLocationType.BottomRight : ax = 1 : ay = 0
            End Select
            Dim frame As Frame
            If PlanarFrame.CoordinateSystem IsNot Nothing Then
                frame = PlanarFrame.CoordinateSystem.Frame.Clone()
            ElseIf SectionPlane IsNot Nothing Then
                frame = Frame.FromZ(ToV3(SectionPlane.Origin), ToV3(SectionPlane.Normal))
            Else
                frame = New Frame()
            End If
            Dim shift = Xf.Translation(New V3(-ax * width, -ay * h, 0))
            Dim place = Xf.FrameToFrame(New Frame(), frame)
            Dim made As New List(Of NXObject)
            For Each lp In loops
                For Each c In lp
                    made.AddRange(AddCurves(p, {c.Transformed(shift).Transformed(place)}))
                Next
            Next
            Dim f = NewFeature(Of Text)("TEXT", Nothing, made)
            CommitResult = f
            CommittedList.Add(f)
        End Sub

        ''' <summary>The closed outlines of a path: a line per straight piece, a cubic spline per Bézier.</summary>
        Private Shared Function Outlines(ByVal path As GraphicsPath, ByVal toLocal As Func(Of PointF, V3)) As List(Of List(Of CurveGeom))
            Dim res As New List(Of List(Of CurveGeom))
            If path.PointCount = 0 Then Return res
            Dim pts = path.PathPoints, types = path.PathTypes
            Dim mask = CByte(PathPointType.PathTypeMask), closeFlag = CByte(PathPointType.CloseSubpath)
            Dim cur As List(Of CurveGeom) = Nothing
            Dim start, last As V3
            Dim i = 0
            While i < pts.Length
                Dim kind = types(i) And mask
                Dim ends As Integer
                If kind = CByte(PathPointType.Start) OrElse cur Is Nothing Then
                    cur = New List(Of CurveGeom)
                    res.Add(cur)
                    start = toLocal(pts(i)) : last = start
                    ends = i
                ElseIf kind = CByte(PathPointType.Bezier3) AndAlso i + 2 < pts.Length Then
                    Dim q1 = toLocal(pts(i)), q2 = toLocal(pts(i + 1)), q3 = toLocal(pts(i + 2))
                    cur.Add(New NurbsGeom(3, {0, 0, 0, 0, 1, 1, 1, 1}, {last, q1, q2, q3}))
                    last = q3
                    ends = i + 2
                Else
                    Dim q = toLocal(pts(i))
                    If q.Dist(last) > 0.0000001 Then cur.Add(New LineGeom(last, q))
                    last = q
                    ends = i
                End If
                If (types(ends) And closeFlag) <> 0 Then
                    If last.Dist(start) > 0.0000001 Then cur.Add(New LineGeom(last, start))
                    last = start
                End If
                i = ends + 1
            End While
            res.RemoveAll(Function(l) l.Count = 0)
            Return res
        End Function
    End Class

End Namespace
