' Stand-in for Siemens NX CAM: the CAM objects of a part (program, geometry, tool and method groups and the
' operations). Each keeps its kind, template type and subtype, its parents in the four navigator views, its
' ordered members, the builders that hold its parameters, its drive geometry and its tool path. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.CAM

    Partial Public Class [CAMObject]
        Inherits Global.NXOpen.NXObject

        ''' <summary>Stand-in only: PROGRAM, GEOMETRY, TOOL, METHOD (groups) or OPERATION.</summary>
        Public Property Kind As String = "OPERATION"
        Public Property TemplateType As String = ""
        Public Property Subtype As String = ""
        ''' <summary>Parents by view (CAMSetup.View); a group has one, in its own view.</summary>
        Friend ReadOnly ParentTags As New Dictionary(Of CAMSetup.View, Tag)
        ''' <summary>The builders holding the parameters, by builder class.</summary>
        Friend ReadOnly Builders As New Dictionary(Of Type, Builder)
        ''' <summary>Stand-in only: the curves, edges, faces or points the object works on.</summary>
        Public ReadOnly Property GeometryTags As New List(Of Tag)
        ''' <summary>Stand-in only: the numbered parameters UF_PARAM sets (spindle speed ...).</summary>
        Public ReadOnly Property UfParams As New Dictionary(Of Integer, Double)
        ''' <summary>Stand-in only: values a GRIP program set on the object (Depth, Clearance, FeedCut, FeedEngage, FeedRetract ...).</summary>
        Public ReadOnly Property GripValues As New Dictionary(Of String, Double)

        Public Const OperationUFType As Integer = 100
        Public Const GroupUFType As Integer = 121

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return If(Kind = "OPERATION", OperationUFType, GroupUFType)
            End Get
        End Property
        Protected Friend Overrides ReadOnly Property UFSubtype As Integer
            Get
                Select Case Kind
                    Case "OPERATION"
                        Select Case Subtype.ToUpperInvariant()
                            Case "FIXED-CONTOUR" : Return 210
                            Case "VARIABLE-CONTOUR" : Return 211
                            Case "PLANAR_MILL" : Return 110
                            Case "PLANAR_PROFILE" : Return 111
                            Case "DRILLING", "SPOT_DRILLING" : Return 450
                            Case Else : Return 100
                        End Select
                    Case "PROGRAM" : Return 160
                    ' A workpiece (part geometry) is 10; an MCS, which names no part geometry, 30.
                    Case "GEOMETRY" : Return If(TypeOf Me Is FeatureGeometry, 10, 30)
                    Case "TOOL" : Return 162
                    Case Else : Return 163
                End Select
            End Get
        End Property

        ''' <summary>Stand-in only: the view a group lives in.</summary>
        Friend ReadOnly Property HomeView As CAMSetup.View
            Get
                Select Case Kind
                    Case "PROGRAM" : Return CAMSetup.View.ProgramOrder
                    Case "GEOMETRY" : Return CAMSetup.View.Geometry
                    Case "TOOL" : Return CAMSetup.View.MachineTool
                    Case Else : Return CAMSetup.View.MachineMethod
                End Select
            End Get
        End Property

        ''' <summary>Stand-in only: the parent in a view (Nothing when none).</summary>
        Friend Function ParentIn(ByVal v As CAMSetup.View) As NCGroup
            Dim t As Tag
            If Not ParentTags.TryGetValue(v, t) Then Return Nothing
            Return TryCast(TaggedObject.Find(t), NCGroup)
        End Function

        ''' <summary>Stand-in only: the builder of class T holding the object's parameters (made when first asked).</summary>
        Friend Function BuilderOf(Of T As {Builder, New})() As T
            Dim b As Builder = Nothing
            If Not Builders.TryGetValue(GetType(T), b) Then
                b = New T()
                b.OwnerPart = TryCast(OwningPart, Part)
                Builders(GetType(T)) = b
            End If
            b.Target = Me
            b.Destroyed = False
            CamDrives.Opened(b, Me)
            Return DirectCast(b, T)
        End Function

        ''' <summary>Stand-in only: a parameter by "Builder.path" (Nothing when it was never set).</summary>
        Public Function ParamValue(ByVal path As String) As Object
            Dim i = path.IndexOf("."c)
            Dim b = Builders.Values.FirstOrDefault(Function(x) x.GetType().Name = path.Substring(0, i))
            If b Is Nothing Then Return Nothing
            Return CamParams.Lookup(b, path.Substring(i + 1))
        End Function
        ''' <summary>Stand-in only: a numeric parameter, or dflt when it was never set.</summary>
        Public Function ParamNumber(ByVal path As String, ByVal dflt As Double) As Double
            Dim v = ParamValue(path)
            If v Is Nothing Then Return dflt
            Try
                Return Convert.ToDouble(v)
            Catch ex As Exception
                Return dflt
            End Try
        End Function

        ''' <summary>Called when one of the object's builders is committed: its drive geometry (boundary or flow curves), else the committed builder's section curves, become its geometry.</summary>
        Friend Sub BuilderCommitted(ByVal b As Builder)
            CamDrives.Committed(b)
            Dim g = CamDrives.Drive(Me)
            If g.Count = 0 Then g = CamParams.Geometry(b)
            If g.Count > 0 Then
                GeometryTags.Clear()
                GeometryTags.AddRange(g.Select(Function(o) o.Tag))
            End If
        End Sub

        Protected Friend Overrides Sub OnDelete()
            MyBase.OnDelete()
            Dim p = TryCast(OwningPart, Part)
            If p Is Nothing Then Return
            For Each o In p.ObjectsOf(Of CAMObject)()
                If o IsNot Me AndAlso o.ParentTags.Values.Contains(Tag) Then p.DeleteObject(o)
            Next
        End Sub

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("cam", Kind, TemplateType, Subtype)
            For Each kv In ParentTags.OrderBy(Function(x) CInt(x.Key))
                w.WriteLine("camparent", kv.Key.ToString(), kv.Value)
            Next
            If GeometryTags.Count > 0 Then w.WriteLine("camgeometry", GeometryTags.ToArray())
            For Each kv In UfParams
                w.WriteLine("ufparam", kv.Key, kv.Value)
            Next
            For Each kv In GripValues
                w.WriteLine("gripvalue", kv.Key, kv.Value)
            Next
            For Each b In Builders.Values
                CamParams.Write(b, b.GetType().Name, w)
            Next
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Select Case key
                Case "cam"
                    Kind = values(0) : TemplateType = PartText.Text(values(1)) : Subtype = PartText.Text(values(2))
                Case "camparent"
                    ParentTags(CType([Enum].Parse(GetType(CAMSetup.View), values(0)), CAMSetup.View)) = r.ToTag(values(1))
                Case "gripvalue"
                    GripValues(PartText.Text(values(0))) = PartText.Number(values(1))
                Case "ufparam"
                    UfParams(CInt(values(0))) = PartText.Number(values(1))
                Case "camgeometry"
                    GeometryTags.Clear() : GeometryTags.AddRange(values.Select(Function(v) r.ToTag(v)))
                Case "param", "paramxyz", "paramarr", "paramref", "paramgeom", "paramnew"
                    Dim path = values(0).Split("."c)
                    Dim t = GetType(CAMObject).Assembly.GetType("NXOpen.CAM." & path(0))
                    If t Is Nothing Then Return True
                    Dim b As Builder = Nothing
                    If Not Builders.TryGetValue(t, b) Then
                        b = DirectCast(Activator.CreateInstance(t, True), Builder)
                        b.OwnerPart = TryCast(OwningPart, Part)
                        Builders(t) = b
                    End If
                    CamParams.Read(b, key, path.Skip(1).ToArray(), values.Skip(1).ToArray(), r)
                Case Else
                    Return MyBase.ReadGeometry(key, values, r)
            End Select
            Return True
        End Function

        Protected Friend Overrides Sub ResetCommon()
            MyBase.ResetCommon()
        End Sub
    End Class

    ''' <summary>A group: its members, in order, are the objects whose parent in its view it is.</summary>
    Partial Public Class [NCGroup]
        Inherits Global.NXOpen.CAM.CAMObject

        ''' <summary>Stand-in only: the members' order (tags); objects whose parent is this group and that are missing here come last.</summary>
        Friend ReadOnly MemberOrder As New List(Of Tag)

        Public Function [GetMembers]() As Global.NXOpen.CAM.CAMObject()
            Dim p = TryCast(OwningPart, Part)
            If p Is Nothing Then Return New CAMObject() {}
            Dim v = HomeView
            Dim mine = p.ObjectsOf(Of CAMObject)().Where(Function(o) o IsNot Me AndAlso o.ParentTags.ContainsKey(v) AndAlso o.ParentTags(v) = Tag).ToList()
            Return mine.OrderBy(Function(o)
                                    Dim i = MemberOrder.IndexOf(o.Tag)
                                    Return If(i < 0, Integer.MaxValue, i)
                                End Function).ToArray()
        End Function

        Public Function [GetParent]() As Global.NXOpen.CAM.NCGroup
            Return ParentIn(HomeView)
        End Function

        ''' <summary>Stand-in only: puts o into this group (its parent in this group's view), after or before anchor, or at the end.</summary>
        Friend Sub Accept(ByVal o As CAMObject, Optional ByVal anchor As Tag = Tag.Null, Optional ByVal before As Boolean = False)
            If o Is Me Then Throw New NXException("组不能成为自己的成员")
            Dim v = HomeView
            If o.Kind <> "OPERATION" AndAlso o.HomeView <> v Then Throw New NXException(o.Name & " 不能放入 " & Name)
            Dim anc As CAMObject = Me
            While anc IsNot Nothing
                If anc Is o Then Throw New NXException("组不能放入自己的子组")
                anc = anc.ParentIn(v)
            End While
            Dim old = o.ParentIn(v)
            If old IsNot Nothing Then old.MemberOrder.Remove(o.Tag)
            o.ParentTags(v) = Tag
            ' The order: current members first, then o at its place.
            Dim order = GetMembers().Select(Function(m) m.Tag).Where(Function(t) t <> o.Tag).ToList()
            Dim i = order.IndexOf(anchor)
            If i < 0 Then
                order.Add(o.Tag)
            ElseIf before Then
                order.Insert(i, o.Tag)
            Else
                order.Insert(i + 1, o.Tag)
            End If
            MemberOrder.Clear()
            MemberOrder.AddRange(order)
        End Sub

        ''' <summary>Stand-in only: whether o may be put into this group.</summary>
        Friend Function CanAccept(ByVal o As CAMObject, ByRef reason As String) As Boolean
            reason = ""
            If o Is Nothing OrElse o Is Me Then reason = "对象无效" : Return False
            If o.Kind <> "OPERATION" AndAlso o.HomeView <> HomeView Then reason = "类型不符" : Return False
            If Kind = "TOOL" AndAlso o.Kind = "TOOL" Then reason = "刀具不能包含刀具" : Return False
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            MyBase.WriteGeometry(w)
            Dim ms = GetMembers()
            If ms.Length > 0 Then w.WriteLine("cammembers", ms.Select(Function(m) m.Tag).ToArray())
        End Sub
        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key = "cammembers" Then
                MemberOrder.Clear() : MemberOrder.AddRange(values.Select(Function(v) r.ToTag(v)))
                Return True
            End If
            Return MyBase.ReadGeometry(key, values, r)
        End Function
    End Class

    Partial Public Class [OrientGeometry]
        Inherits Global.NXOpen.CAM.NCGroup
    End Class
    Partial Public Class [FeatureGeometry]
        Inherits Global.NXOpen.CAM.NCGroup
    End Class
    Partial Public Class [Method]
        Inherits Global.NXOpen.CAM.NCGroup
    End Class

    Partial Public Class [Tool]
        Inherits Global.NXOpen.CAM.NCGroup
        Public Sub [GetTypeAndSubtype](ByRef type As Global.NXOpen.CAM.Tool.Types, ByRef subtype As Global.NXOpen.CAM.Tool.Subtypes)
            Dim s = Me.Subtype.ToUpperInvariant()
            If s.Contains("DRILL") OrElse s.Contains("SPOT") OrElse s.Contains("TAP") Then
                type = Types.Drill : subtype = Subtypes.Drill
            Else
                type = Types.Mill : subtype = If(s.Contains("CHAMFER"), Subtypes.Chamfer, Subtypes.Mill5)
            End If
        End Sub
        Public Enum [Subtypes]
            [Mill5] = 0
            [Drill] = 1
            [Chamfer] = 2
        End Enum
        Public Enum [Types]
            [Drill] = 0
            [Mill] = 1
        End Enum
    End Class

    ''' <summary>An operation: its parents in the four views, its parameters, geometry and tool path.</summary>
    Partial Public Class [Operation]
        Inherits Global.NXOpen.CAM.CAMObject

        ''' <summary>Stand-in only: the generated tool path, one move per entry.</summary>
        Friend ReadOnly Path As New List(Of ToolPathMove)
        Public Property [IsDivided] As Boolean
        ''' <summary>Stand-in only: where the operation's path is moved to (operation transforms), applied to the path it makes.</summary>
        Public Property Placement As New Xf

        Public Function [GetParent](ByVal view As Global.NXOpen.CAM.CAMSetup.View) As Global.NXOpen.CAM.NCGroup
            Return ParentIn(view)
        End Function
        Public Function [CreateToolPathEditorBuilder]() As Global.NXOpen.CAM.ToolPathEditorBuilder
            Return BuilderOf(Of ToolPathEditorBuilder)()
        End Function

        ''' <summary>Stand-in only: whether a tool path has been generated.</summary>
        Public ReadOnly Property HasToolPath As Boolean
            Get
                Return Path.Count > 0
            End Get
        End Property

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            MyBase.WriteGeometry(w)
            If Placement.A.Where(Function(v, i) v <> If(i Mod 4 = 0, 1, 0)).Any() OrElse Placement.T.Length() > 0 Then
                w.WriteLine("camplacement", Placement.A, Placement.T.ToArr())
            End If
            If Path.Count > 0 Then w.WriteLine("campath", Path.Count, Path.SelectMany(Function(m) New Double() {m.Kind, m.Feed, m.P.X, m.P.Y, m.P.Z, m.A.X, m.A.Y, m.A.Z}).ToArray())
        End Sub
        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key = "camplacement" Then
                Dim d = PartText.Numbers(values, 0, 12)
                Placement = New Xf With {.A = d.Take(9).ToArray(), .T = New V3(d(9), d(10), d(11))}
                Return True
            End If
            If key = "campath" Then
                Path.Clear()
                Dim n = CInt(values(0))
                Dim d = PartText.Numbers(values, 1, n * 8)
                For i = 0 To n - 1
                    Path.Add(New ToolPathMove With {.Kind = CInt(d(8 * i)), .Feed = d(8 * i + 1), .P = New V3(d(8 * i + 2), d(8 * i + 3), d(8 * i + 4)), .A = New V3(d(8 * i + 5), d(8 * i + 6), d(8 * i + 7))})
                Next
                Return True
            End If
            Return MyBase.ReadGeometry(key, values, r)
        End Function
    End Class

    Partial Public Class [PlanarMilling]
        Inherits Global.NXOpen.CAM.Operation
    End Class
    Partial Public Class [SurfaceContour]
        Inherits Global.NXOpen.CAM.Operation
    End Class

    ''' <summary>Stand-in only: one tool path move: Kind 0 rapid, 1 engage, 2 cut, 3 retract; point, tool axis and feed.</summary>
    Public Class ToolPathMove
        Public Kind As Integer
        Public Feed As Double
        Public P As V3
        Public A As New V3(0, 0, 1)
    End Class

End Namespace
