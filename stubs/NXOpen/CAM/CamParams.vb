' Stand-in for Siemens NX CAM: the parameters a CAM object keeps are the values set on its builders. They are
' written into the part text as "param <Builder>.<path> <value>" lines and read back the same way, and the
' curves of the sections and collectors held in them are the object's geometry. Not the real product.

Option Strict Off
Option Explicit On

Imports System.Reflection

Namespace Global.NXOpen.CAM

    Friend Module CamParams

        Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly

        ''' <summary>The value fields of o's class and its bases below TaggedObject/Builder.</summary>
        Private Function Fields(ByVal t As Type) As List(Of FieldInfo)
            Dim res As New List(Of FieldInfo)
            While t IsNot Nothing AndAlso t IsNot GetType(TaggedObject) AndAlso t IsNot GetType(Builder) AndAlso t IsNot GetType(NXObject) AndAlso t IsNot GetType(DisplayableObject) AndAlso t IsNot GetType(Object)
                res.AddRange(t.GetFields(Flags).Where(Function(f) Not f.IsInitOnly OrElse f.FieldType.IsGenericType))
                t = t.BaseType
            End While
            ' The collector every tagged object can hold (geometry sets and boundaries keep their geometry there).
            Dim sc = GetType(TaggedObject).GetField("_ScCollector", Flags)
            If sc IsNot Nothing Then res.Add(sc)
            Return res
        End Function

        Private Function Key(ByVal f As FieldInfo) As String
            Return f.Name.TrimStart("_"c)
        End Function

        Private Function IsScalar(ByVal t As Type) As Boolean
            Return t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Double) OrElse t Is GetType(Decimal)
        End Function

        ''' <summary>Lines "param path value" (and "ref path tag", "geom path tags") for every value set in the builder graph.</summary>
        Public Sub Write(ByVal root As Object, ByVal prefix As String, ByVal w As PartTextWriter)
            WriteNode(root, prefix, w, New HashSet(Of Object))
        End Sub

        Private Sub WriteNode(ByVal o As Object, ByVal path As String, ByVal w As PartTextWriter, ByVal seen As HashSet(Of Object))
            If o Is Nothing OrElse seen.Contains(o) Then Return
            seen.Add(o)
            If TypeOf o Is Section Then
                Dim objs = DirectCast(o, Section).GetObjects()
                If objs.Count > 0 Then w.WriteLine("paramgeom", path, objs.Select(Function(x) x.Tag).ToArray())
                Return
            End If
            If TypeOf o Is ScCollector Then
                Dim objs = DirectCast(o, ScCollector).GetObjects()
                If objs.Length > 0 Then w.WriteLine("paramgeom", path, objs.Select(Function(x) x.Tag).ToArray())
                Return
            End If
            For Each f In Fields(o.GetType())
                Dim v = f.GetValue(o)
                If v Is Nothing Then Continue For
                Dim p = path & "." & Key(f)
                Dim ft = v.GetType()
                If IsScalar(ft) Then
                    If Not IsDefault(v) Then w.WriteLine("param", p, v)
                ElseIf TypeOf v Is Point3d Then
                    Dim q = DirectCast(v, Point3d)
                    If q.X <> 0 OrElse q.Y <> 0 OrElse q.Z <> 0 Then w.WriteLine("paramxyz", p, q.X, q.Y, q.Z)
                ElseIf TypeOf v Is Vector3d Then
                    Dim q = DirectCast(v, Vector3d)
                    If q.X <> 0 OrElse q.Y <> 0 OrElse q.Z <> 0 Then w.WriteLine("paramxyz", p, q.X, q.Y, q.Z)
                ElseIf TypeOf v Is Double() Then
                    If DirectCast(v, Double()).Length > 0 Then w.WriteLine("paramarr", p, DirectCast(v, Double()))
                ElseIf TypeOf v Is NXObject AndAlso DirectCast(v, NXObject).OwningPart IsNot Nothing Then
                    w.WriteLine("paramref", p, DirectCast(v, NXObject).Tag)
                ElseIf TypeOf v Is TaggedObject Then
                    WriteNode(v, p, w, seen)
                ElseIf TypeOf v Is IList AndAlso f.Name = "Items" Then
                    Dim l = DirectCast(v, IList)
                    For i = 0 To l.Count - 1
                        If l(i) Is Nothing Then Continue For
                        w.WriteLine("paramnew", p & "[" & i & "]", l(i).GetType().FullName)
                        WriteNode(l(i), p & "[" & i & "]", w, seen)
                    Next
                End If
            Next
        End Sub

        Private Function IsDefault(ByVal v As Object) As Boolean
            If TypeOf v Is String Then Return CStr(v) = ""
            If TypeOf v Is Boolean Then Return Not CBool(v)
            If v.GetType().IsEnum Then Return Convert.ToInt64(v) = 0
            Return Convert.ToDouble(v) = 0
        End Function

        ''' <summary>Reads one line written by Write into the graph under root (path without the root's own name).</summary>
        Public Sub Read(ByVal root As Object, ByVal kind As String, ByVal path As String(), ByVal values As String(), ByVal r As PartTextReader)
            Dim o = root
            For i = 0 To path.Length - 2
                o = Child(o, path(i), True)
                If o Is Nothing Then Return
            Next
            Dim last = path(path.Length - 1)
            Select Case kind
                Case "paramnew"
                    Dim parts = Split(last)
                    Dim l = TryCast(Field(o, parts.Key)?.GetValue(o), IList)
                    If l Is Nothing Then Return
                    Dim t = GetType(TaggedObject).Assembly.GetType(values(0))
                    While l.Count <= parts.Value : l.Add(Nothing) : End While
                    If t IsNot Nothing Then l(parts.Value) = Activator.CreateInstance(t, True)
                    Return
                Case "paramgeom"
                    Dim target = Child(o, last, True)
                    Dim items = values.Select(Function(v) TaggedObject.Find(r.ToTag(v))).Where(Function(x) x IsNot Nothing).ToArray()
                    If TypeOf target Is Section Then
                        DirectCast(target, Section).AddToSection(New SelectionIntentRule() {New CurveDumbRule(items)})
                    ElseIf TypeOf target Is ScCollector Then
                        DirectCast(target, ScCollector).ReplaceRules(New SelectionIntentRule() {New CurveDumbRule(items)})
                    End If
                    Return
            End Select
            Dim f = Field(o, last)
            If f Is Nothing Then Return
            Select Case kind
                Case "param"
                    Dim ft = f.FieldType
                    Dim s = PartText.Text(values(0))
                    If ft.IsEnum Then
                        f.SetValue(o, [Enum].ToObject(ft, CLng(s)))
                    ElseIf ft Is GetType(Boolean) Then
                        f.SetValue(o, s = "1")
                    ElseIf ft Is GetType(String) Then
                        f.SetValue(o, s)
                    ElseIf ft Is GetType(Object) Then
                        f.SetValue(o, s)
                    Else
                        f.SetValue(o, Convert.ChangeType(Double.Parse(s, Globalization.CultureInfo.InvariantCulture), ft))
                    End If
                Case "paramxyz"
                    Dim n = PartText.Numbers(values, 0, 3)
                    If f.FieldType Is GetType(Point3d) Then f.SetValue(o, New Point3d(n(0), n(1), n(2)))
                    If f.FieldType Is GetType(Vector3d) Then f.SetValue(o, New Vector3d(n(0), n(1), n(2)))
                Case "paramarr"
                    f.SetValue(o, PartText.Numbers(values, 0, values.Length))
                Case "paramref"
                    f.SetValue(o, TaggedObject.Find(r.ToTag(values(0))))
            End Select
        End Sub

        Private Function Split(ByVal seg As String) As KeyValuePair(Of String, Integer)
            Dim i = seg.IndexOf("["c)
            If i < 0 Then Return New KeyValuePair(Of String, Integer)(seg, -1)
            Return New KeyValuePair(Of String, Integer)(seg.Substring(0, i), CInt(seg.Substring(i + 1, seg.Length - i - 2)))
        End Function

        Private Function Field(ByVal o As Object, ByVal name As String) As FieldInfo
            Return Fields(o.GetType()).FirstOrDefault(Function(f) Key(f) = name)
        End Function

        ''' <summary>The object at one path step (created when make is set and the field is empty).</summary>
        Public Function Child(ByVal o As Object, ByVal seg As String, ByVal make As Boolean) As Object
            Dim kv = Split(seg)
            Dim f = Field(o, kv.Key)
            If f Is Nothing Then Return Nothing
            Dim v = f.GetValue(o)
            If kv.Value >= 0 Then
                Dim l = TryCast(v, IList)
                If l Is Nothing OrElse kv.Value >= l.Count Then Return Nothing
                Return l(kv.Value)
            End If
            If v Is Nothing AndAlso make AndAlso Not f.FieldType.IsAbstract AndAlso GetType(TaggedObject).IsAssignableFrom(f.FieldType) Then
                v = Activator.CreateInstance(f.FieldType, True)
                f.SetValue(o, v)
            End If
            Return v
        End Function

        ''' <summary>A value in the graph by a dotted path (Nothing where a step is missing); nothing is created.</summary>
        Public Function Lookup(ByVal root As Object, ByVal path As String) As Object
            Dim o = root
            For Each seg In path.Split("."c)
                If o Is Nothing Then Return Nothing
                o = Child(o, seg, False)
            Next
            Return o
        End Function

        ''' <summary>The curves, edges and points held by the sections and collectors in the graph.</summary>
        Public Function Geometry(ByVal root As Object) As List(Of NXObject)
            Dim res As New List(Of NXObject)
            Collect(root, res, New HashSet(Of Object))
            Return res
        End Function
        Private Sub Collect(ByVal o As Object, ByVal res As List(Of NXObject), ByVal seen As HashSet(Of Object))
            If o Is Nothing OrElse seen.Contains(o) Then Return
            seen.Add(o)
            If TypeOf o Is Section Then
                res.AddRange(DirectCast(o, Section).GetObjects().Where(Function(x) Not res.Contains(x)))
                Return
            End If
            If TypeOf o Is ScCollector Then
                res.AddRange(DirectCast(o, ScCollector).GetObjects().Where(Function(x) Not res.Contains(x)))
                Return
            End If
            For Each f In Fields(o.GetType())
                Dim v = f.GetValue(o)
                If TypeOf v Is NXObject AndAlso DirectCast(v, NXObject).OwningPart IsNot Nothing Then Continue For
                If TypeOf v Is TaggedObject Then
                    Collect(v, res, seen)
                ElseIf TypeOf v Is IList AndAlso f.Name = "Items" Then
                    For Each x In DirectCast(v, IList) : Collect(x, res, seen) : Next
                End If
            Next
        End Sub
    End Module

End Namespace
