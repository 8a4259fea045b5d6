' Stand-in for Siemens NX CAM: the part's CAM setup (the four navigator roots, tool path generation, CLSF
' output, copy and move), the group and operation collections, and the template types that OptAddType loads
' from template parts (the stand-in's part text). Not the real product.

Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports NXOpen.Geom

Namespace Global.NXOpen.CAM

    Partial Public Class [CAMSetup]
        Inherits Global.NXOpen.NXObject

        Private Function ThePart() As Part
            Return If(OwnerPart, Global.NXOpen.Geom.WorkPart())
        End Function

        Private _CAMGroupCollection As NCGroupCollection
        Public ReadOnly Property [CAMGroupCollection] As NCGroupCollection
            Get
                If _CAMGroupCollection Is Nothing Then _CAMGroupCollection = New NCGroupCollection With {.OwnerPart = ThePart()}
                Return _CAMGroupCollection
            End Get
        End Property
        Private _CAMOperationCollection As OperationCollection
        Public ReadOnly Property [CAMOperationCollection] As OperationCollection
            Get
                If _CAMOperationCollection Is Nothing Then _CAMOperationCollection = New OperationCollection With {.OwnerPart = ThePart()}
                Return _CAMOperationCollection
            End Get
        End Property

        Private Shared ReadOnly RootNames As New Dictionary(Of View, String) From {
            {View.ProgramOrder, "NC_PROGRAM"}, {View.Geometry, "GEOMETRY"}, {View.MachineTool, "GENERIC_MACHINE"}, {View.MachineMethod, "METHOD"}}
        Private Shared ReadOnly KindOf As New Dictionary(Of View, String) From {
            {View.ProgramOrder, "PROGRAM"}, {View.Geometry, "GEOMETRY"}, {View.MachineTool, "TOOL"}, {View.MachineMethod, "METHOD"}}

        ''' <summary>The root group of a navigator view; the roots (and NX's first groups) are made when the part first needs them.</summary>
        Public Function [GetRoot](ByVal view As Global.NXOpen.CAM.CAMSetup.View) As Global.NXOpen.CAM.NCGroup
            Dim p = ThePart()
            Dim r = p.ObjectsOf(Of NCGroup)().FirstOrDefault(Function(g) g.Subtype = "ROOT" AndAlso g.Kind = KindOf(view))
            If r IsNot Nothing Then Return r
            EnsureRoots(p)
            Return p.ObjectsOf(Of NCGroup)().First(Function(g) g.Subtype = "ROOT" AndAlso g.Kind = KindOf(view))
        End Function

        Private Sub EnsureRoots(ByVal p As Part)
            For Each v In RootNames.Keys
                If p.ObjectsOf(Of NCGroup)().Any(Function(x) x.Subtype = "ROOT" AndAlso x.Kind = KindOf(v)) Then Continue For
                Dim g = NCGroupCollection.NewGroup(KindOf(v), "cam_general", "ROOT")
                g.SetName(RootNames(v))
                p.AddObject(g)
            Next
            ' NX's general setup starts with a program, a machine coordinate system with its workpiece and the
            ' empty method.
            Dim gc = CAMGroupCollection
            gc.Make(GetRoot(View.ProgramOrder), "PROGRAM", "cam_general", "PROGRAM", "PROGRAM")
            Dim mcs = gc.Make(GetRoot(View.Geometry), "GEOMETRY", "cam_general", "MCS", "MCS_MILL")
            gc.Make(mcs, "GEOMETRY", "cam_general", "WORKPIECE", "WORKPIECE")
            gc.Make(GetRoot(View.MachineMethod), "METHOD", "cam_general", "METHOD", "NONE")
        End Sub

        ''' <summary>The operations a list names (groups stand for the operations below them).</summary>
        Private Shared Function OperationsOf(ByVal objs As Object) As List(Of Operation)
            Dim res As New List(Of Operation)
            If objs Is Nothing Then Return res
            Dim items As IEnumerable = If(TypeOf objs Is IEnumerable, DirectCast(objs, IEnumerable), New Object() {objs})
            For Each o In items
                If TypeOf o Is Operation Then
                    If Not res.Contains(DirectCast(o, Operation)) Then res.Add(DirectCast(o, Operation))
                ElseIf TypeOf o Is NCGroup Then
                    For Each m In OperationsOf(DirectCast(o, NCGroup).GetMembers())
                        If Not res.Contains(m) Then res.Add(m)
                    Next
                End If
            Next
            Return res
        End Function

        ''' <summary>A plain tool path for each operation: along its drive or boundary curves (or down at its points), at its depth below them along the tool axis, with its feeds.</summary>
        Public Sub [GenerateToolPath](ByVal objects As Object)
            For Each op In OperationsOf(objects)
                ToolPaths.Generate(op)
            Next
        End Sub
        ''' <summary>
        ''' The empty body means nothing is replayed or shown, whereas in NX this call replays the
        ''' tool paths of the given objects in the graphics window.
        ''' </summary>
        Public Sub [ReplayToolPath](ByVal objects As Object)
        End Sub
        ''' <summary>
        ''' The empty body leaves every tool path unapproved, whereas in NX this call marks the tool
        ''' paths of the given operations as approved.
        ''' </summary>
        Public Sub [ApproveObjects](ByVal objects As Global.NXOpen.CAM.Operation())
        End Sub

        ''' <summary>Writes the operations' tool paths as a CLSF file (the file is made anew).</summary>
        Public Sub [OutputClsf](ByVal objects As Global.NXOpen.CAM.Operation(), ByVal format As String, ByVal fileName As String, ByVal units As Object)
            ' The format and units arguments are ignored, so every file comes out in the one
            ' format written by ToolPaths.WriteClsf, whereas in NX they select the CLSF format and
            ' the output units.
            Using sw As New StreamWriter(fileName, False, System.Text.Encoding.Default)
                For Each op In OperationsOf(objects)
                    If Not op.HasToolPath Then ToolPaths.Generate(op)
                    ToolPaths.WriteClsf(op, sw)
                Next
            End Using
        End Sub

        Private Buffered As CAMObject()
        Public Sub [BufferObjects](ByVal view As Global.NXOpen.CAM.CAMSetup.View, ByVal objects As Global.NXOpen.CAM.CAMObject())
            Buffered = objects
        End Sub

        ''' <summary>Copies of the objects (parameters, geometry, attributes), pasted after or below the anchor in the view.</summary>
        Public Function [CopyObjects](ByVal view As Global.NXOpen.CAM.CAMSetup.View, ByVal objects As Global.NXOpen.CAM.CAMObject(), ByVal anchor As Object, ByVal paste As Global.NXOpen.CAM.CAMSetup.Paste) As Global.NXOpen.CAM.CAMObject()
            Dim res As New List(Of CAMObject)
            Dim after = TryCast(anchor, CAMObject)
            For Each o In objects
                Dim c = DirectCast(CopyObject(o), CAMObject)
                c.SetName(o.Name)
                Place(view, c, after, paste)
                res.Add(c)
                after = c
                paste = Global.NXOpen.CAM.CAMSetup.Paste.After
            Next
            Return res.ToArray()
        End Function

        Public Sub [MoveObjects](ByVal view As Global.NXOpen.CAM.CAMSetup.View, ByVal objects As Global.NXOpen.CAM.CAMObject(), ByVal target As Object, ByVal paste As Global.NXOpen.CAM.CAMSetup.Paste)
            Dim after = TryCast(target, CAMObject)
            For Each o In objects
                Place(view, o, after, paste)
                after = o
                paste = Global.NXOpen.CAM.CAMSetup.Paste.After
            Next
        End Sub

        Private Shared Sub Place(ByVal view As View, ByVal o As CAMObject, ByVal anchor As CAMObject, ByVal paste As Paste)
            If anchor Is Nothing Then Return
            If paste = Global.NXOpen.CAM.CAMSetup.Paste.Below AndAlso TypeOf anchor Is NCGroup Then
                DirectCast(anchor, NCGroup).Accept(o)
            Else
                Dim parent = anchor.ParentIn(view)
                If parent IsNot Nothing Then parent.Accept(o, anchor.Tag, False)
            End If
        End Sub

        Public Function [CreateObjectNotes](ByVal operation As Global.NXOpen.CAM.Operation) As Global.NXOpen.CAM.ObjectNotes
            Return New ObjectNotes()
        End Function
        Public Function [CreateOperationTransformBuilder](ByVal objects As Object) As Global.NXOpen.CAM.OperationTransformBuilder
            Return New OperationTransformBuilder() With {.OwnerPart = ThePart(), .Operations = OperationsOf(objects)}
        End Function
        Public Function [CreateToolPathDivideBuilder](ByVal objects As Global.NXOpen.CAM.CAMObject()) As Global.NXOpen.CAM.ToolPathDivideBuilder
            Return New ToolPathDivideBuilder() With {.OwnerPart = ThePart()}
        End Function
        ''' <summary>Marks the operations' tool paths as divided (the stand-in keeps one path per operation).</summary>
        Public Function [DivideToolPaths](ByVal objects As Global.NXOpen.CAM.CAMObject(), ByVal builder As Global.NXOpen.CAM.ToolPathDivideBuilder) As Global.NXOpen.NXObject
            For Each op In OperationsOf(objects) : op.IsDivided = True : Next
            Return Nothing
        End Function

        Public Enum [OutputUnits]
            [Metric] = 0
            [English] = 1
            [PostDefined] = 2
        End Enum
        Public Enum [Paste]
            [After] = 0
            [Before] = 1
            [Below] = 2
        End Enum
        Public Enum [View]
            [ProgramOrder] = 0
            [MachineTool] = 1
            [Geometry] = 2
            [MachineMethod] = 3
        End Enum
    End Class

    ''' <summary>Program, geometry, tool and method groups.</summary>
    Partial Public Class [NCGroupCollection]
        Inherits Global.NXOpen.TaggedObject

        Friend Shared Function NewGroup(ByVal kind As String, ByVal type As String, ByVal subtype As String) As NCGroup
            Dim g As NCGroup
            Select Case kind
                Case "TOOL" : g = New Tool()
                Case "METHOD" : g = New Method()
                Case "GEOMETRY"
                    If subtype.ToUpperInvariant().StartsWith("MCS") OrElse subtype = "ROOT" Then g = New OrientGeometry() Else g = New FeatureGeometry()
                Case Else : g = New NCGroup()
            End Select
            g.Kind = kind : g.TemplateType = type : g.Subtype = subtype
            Return g
        End Function

        ''' <summary>Stand-in only: a new group named name in parent (the template's parameters copied when it has one).</summary>
        Friend Function Make(ByVal parent As NCGroup, ByVal kind As String, ByVal type As String, ByVal subtype As String, ByVal name As String) As NCGroup
            Dim p = If(OwnerPart, Global.NXOpen.Geom.WorkPart())
            Dim g = NewGroup(kind, type, subtype)
            CamTemplates.CopyParameters(type, subtype, g)
            g.SetName(name)
            p.AddObject(g)
            If parent IsNot Nothing Then parent.Accept(g)
            Return g
        End Function

        Private Function Create(ByVal kind As String, ByVal parent As NCGroup, ByVal type As String, ByVal subtype As String, ByVal useDefault As UseDefaultName, ByVal name As String) As NCGroup
            If parent Is Nothing Then Throw New NXException("父组为空")
            CamTemplates.Check(type, subtype, kind)
            Dim n = name
            If useDefault = UseDefaultName.True OrElse String.IsNullOrEmpty(n) Then n = CamTemplates.DefaultName(subtype)
            Dim p = If(OwnerPart, Global.NXOpen.Geom.WorkPart())
            If p.ObjectsOf(Of CAMObject)().Any(Function(o) String.Equals(o.Name, n, StringComparison.OrdinalIgnoreCase)) Then Throw New NXException("名称已存在: " & n)
            Return Make(parent, kind, type, subtype, n)
        End Function

        Public Function [CreateProgram](ByVal parent As NCGroup, ByVal type As String, ByVal subtype As String, ByVal useDefault As UseDefaultName, ByVal name As String) As NCGroup
            Return Create("PROGRAM", parent, type, subtype, useDefault, name)
        End Function
        Public Function [CreateGeometry](ByVal parent As NCGroup, ByVal type As String, ByVal subtype As String, ByVal useDefault As UseDefaultName, ByVal name As String) As NCGroup
            Return Create("GEOMETRY", parent, type, subtype, useDefault, name)
        End Function
        Public Function [CreateTool](ByVal parent As NCGroup, ByVal type As String, ByVal subtype As String, ByVal useDefault As UseDefaultName, ByVal name As String) As NCGroup
            Return Create("TOOL", parent, type, subtype, useDefault, name)
        End Function
        Public Function [CreateMethod](ByVal parent As NCGroup, ByVal type As String, ByVal subtype As String, ByVal useDefault As UseDefaultName, ByVal name As String) As NCGroup
            Return Create("METHOD", parent, type, subtype, useDefault, name)
        End Function

        ''' <summary>The group of the part with the name (case ignored), or Nothing.</summary>
        Public Function [FindObject](ByVal name As String) As Object
            Dim p = If(OwnerPart, Global.NXOpen.Geom.WorkPart())
            Return p.ObjectsOf(Of NCGroup)().FirstOrDefault(Function(g) String.Equals(g.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Shared Function Holder(ByVal o As Object) As CAMObject
            If o Is Nothing Then Throw New NXException("CAM 对象为空")
            Return DirectCast(o, CAMObject)
        End Function
        Public Function [CreateMillToolBuilder](ByVal tool As Object) As MillToolBuilder
            Return Holder(tool).BuilderOf(Of MillToolBuilder)()
        End Function
        Public Function [CreateDrillStdToolBuilder](ByVal tool As Object) As DrillStdToolBuilder
            Return Holder(tool).BuilderOf(Of DrillStdToolBuilder)()
        End Function
        Public Function [CreateMillGeomBuilder](ByVal geometry As CAMObject) As MillGeomBuilder
            Return Holder(geometry).BuilderOf(Of MillGeomBuilder)()
        End Function
        Public Function [CreateMillOrientGeomBuilder](ByVal geometry As Object) As MillOrientGeomBuilder
            Return Holder(geometry).BuilderOf(Of MillOrientGeomBuilder)()
        End Function
        Public Function [CreateMillMethodBuilder](ByVal method As Object) As MillMethodBuilder
            Return Holder(method).BuilderOf(Of MillMethodBuilder)()
        End Function

        Public Enum [UseDefaultName]
            [False] = 0
            [True] = 1
        End Enum
    End Class

    ''' <summary>Operations, made from the template types' operation subtypes.</summary>
    Partial Public Class [OperationCollection]
        Inherits Global.NXOpen.TaggedObject

        ''' <summary>A new operation of the template type's subtype, named name, in the four groups given.</summary>
        Public Function [Create](ByVal program As NCGroup, ByVal method As Object, ByVal tool As Object, ByVal geometry As Object, ByVal type As String, ByVal subtype As String, ByVal useDefault As UseDefaultName, ByVal name As String) As Operation
            CamTemplates.Check(type, subtype, "OPERATION")
            Dim p = If(OwnerPart, Global.NXOpen.Geom.WorkPart())
            Dim n = name
            If useDefault = UseDefaultName.True OrElse String.IsNullOrEmpty(n) Then n = CamTemplates.DefaultName(subtype)
            If p.ObjectsOf(Of CAMObject)().Any(Function(o) String.Equals(o.Name, n, StringComparison.OrdinalIgnoreCase)) Then Throw New NXException("操作名称已存在: " & n)
            Dim st = subtype.ToUpperInvariant()
            Dim op As Operation = If(st.Contains("CONTOUR"), New SurfaceContour(), If(st.StartsWith("PLANAR") OrElse st = "CLEANUP_CORNERS", CType(New PlanarMilling(), Operation), New Operation()))
            op.Kind = "OPERATION" : op.TemplateType = type : op.Subtype = subtype
            CamTemplates.CopyParameters(type, subtype, op)
            op.SetName(n)
            p.AddObject(op)
            For Each g In {program, method, tool, geometry}
                Dim grp = TryCast(g, NCGroup)
                If grp IsNot Nothing Then grp.Accept(op)
            Next
            Return op
        End Function

        ''' <summary>The operation of the part with the name (case ignored), or Nothing.</summary>
        Public Function [FindObject](ByVal name As String) As Operation
            Dim p = If(OwnerPart, Global.NXOpen.Geom.WorkPart())
            Return p.ObjectsOf(Of Operation)().FirstOrDefault(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Shared Function Holder(ByVal o As Object) As Operation
            If o Is Nothing Then Throw New NXException("操作为空")
            Return DirectCast(o, Operation)
        End Function
        Public Function [CreateSurfaceContourBuilder](ByVal operation As Object) As SurfaceContourBuilder
            Return Holder(operation).BuilderOf(Of SurfaceContourBuilder)()
        End Function
        Public Function [CreatePlanarMillingBuilder](ByVal operation As Object) As PlanarMillingBuilder
            Return Holder(operation).BuilderOf(Of PlanarMillingBuilder)()
        End Function
        Public Function [CreateDpmitpBuilder](ByVal operation As Operation) As DPMItpBuilder
            Return Holder(operation).BuilderOf(Of DPMItpBuilder)()
        End Function

        Public Enum [UseDefaultName]
            [False] = 0
            [True] = 1
        End Enum
    End Class

    ''' <summary>
    ''' The template types the session knows: NX's own general types, and those OptAddType loaded from a template
    ''' part (its file name is the type; its CAM objects, named by their subtype, give the subtypes and their
    ''' default parameters).
    ''' </summary>
    Friend Module CamTemplates
        Private ReadOnly Loaded As New Dictionary(Of String, Part)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly Order As New List(Of String)
        Private ReadOnly BuiltIn As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
            {"cam_general", {"PROGRAM", "MCS", "WORKPIECE", "METHOD"}},
            {"mill_planar", {"PROGRAM", "MCS", "WORKPIECE", "MILL", "CHAMFER_MILL", "METHOD", "MILL_METHOD", "PLANAR_MILL", "PLANAR_PROFILE", "CLEANUP_CORNERS"}},
            {"mill_contour", {"PROGRAM", "MCS", "WORKPIECE", "MILL", "BALL_MILL", "METHOD", "MILL_METHOD", "FIXED-CONTOUR"}},
            {"drill", {"PROGRAM", "MCS", "WORKPIECE", "DRILLING_TOOL", "METHOD", "DRILL_METHOD", "DRILLING"}}}
        Public ReadOnly GroupKinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"PROGRAM", "PROGRAM"}, {"MCS", "GEOMETRY"}, {"WORKPIECE", "GEOMETRY"}, {"METHOD", "METHOD"}, {"MILL_METHOD", "METHOD"}, {"DRILL_METHOD", "METHOD"}}

        Public Sub Add(ByVal path As String)
            Dim file = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(file) Then Throw New NXException("模板部件不存在: " & path)
            Dim type = IO.Path.GetFileNameWithoutExtension(file)
            If Loaded.ContainsKey(type) Then Return
            Loaded(type) = PartText.ReadFile(file)
            Order.Add(type)
        End Sub

        Private Counter As Integer
        ''' <summary>A default name for a new object of the subtype.</summary>
        Public Function DefaultName(ByVal subtype As String) As String
            Counter += 1
            Return subtype & "_" & Counter.ToString()
        End Function

        Public Function Types() As String()
            Return Order.Concat(BuiltIn.Keys.Where(Function(k) Not Order.Contains(k))).ToArray()
        End Function

        Private Function TemplateObjects(ByVal type As String) As CAMObject()
            Dim p As Part = Nothing
            If Loaded.TryGetValue(type, p) Then Return p.ObjectsOf(Of CAMObject)()
            Return New CAMObject() {}
        End Function

        ''' <summary>The subtypes of a type: operations (cls 0), tools (4), geometry (5) or program groups (others).</summary>
        Public Function Subtypes(ByVal type As String, ByVal cls As Integer) As String()
            Dim names As New List(Of String)
            Dim builtIns As String() = Nothing
            If BuiltIn.TryGetValue(type, builtIns) Then names.AddRange(builtIns)
            For Each o In TemplateObjects(type)
                If Not names.Contains(o.Subtype) Then names.Add(o.Subtype)
            Next
            Dim want As String
            Select Case cls
                Case 0 : want = "OPERATION"
                Case 3 : want = "METHOD"
                Case 4 : want = "TOOL"
                Case 5 : want = "GEOMETRY"
                Case Else : want = "PROGRAM"
            End Select
            Dim res = names.Where(Function(n) KindOfSubtype(type, n) = want).ToList()
            If res.Count = 0 AndAlso want = "PROGRAM" Then res.Add("PROGRAM")
            If res.Count = 0 AndAlso want = "GEOMETRY" Then res.Add("MCS")
            Return res.ToArray()
        End Function

        Public Function KindOfSubtype(ByVal type As String, ByVal subtype As String) As String
            Dim t = TemplateObjects(type).FirstOrDefault(Function(o) String.Equals(o.Subtype, subtype, StringComparison.OrdinalIgnoreCase))
            If t IsNot Nothing Then Return t.Kind
            Dim k As String = Nothing
            If GroupKinds.TryGetValue(subtype, k) Then Return k
            Dim s = subtype.ToUpperInvariant()
            If s.EndsWith("MILL") OrElse s.EndsWith("_TOOL") OrElse s.Contains("DRILL") AndAlso Not s.Contains("ING") Then Return "TOOL"
            Return "OPERATION"
        End Function

        ''' <summary>Throws as NX does when the type is not loaded or has no such subtype of that kind.</summary>
        Public Sub Check(ByVal type As String, ByVal subtype As String, ByVal kind As String)
            If String.IsNullOrEmpty(type) OrElse Not (Loaded.ContainsKey(type) OrElse BuiltIn.ContainsKey(type)) Then Throw New NXException("模板类型未加载: " & type)
            Dim known = TemplateObjects(type).Any(Function(o) String.Equals(o.Subtype, subtype, StringComparison.OrdinalIgnoreCase)) OrElse
                        (BuiltIn.ContainsKey(type) AndAlso BuiltIn(type).Contains(subtype, StringComparer.OrdinalIgnoreCase))
            If Not known AndAlso kind = "OPERATION" Then Throw New NXException("模板类型 " & type & " 中没有子类型 " & subtype)
            If Not known AndAlso KindOfSubtype(type, subtype) <> kind Then Throw New NXException("模板类型 " & type & " 中没有子类型 " & subtype)
        End Sub

        ''' <summary>Copies the template object's parameters (its builders' values and attributes) onto a new object.</summary>
        Public Sub CopyParameters(ByVal type As String, ByVal subtype As String, ByVal target As CAMObject)
            Dim t = TemplateObjects(type).FirstOrDefault(Function(o) String.Equals(o.Subtype, subtype, StringComparison.OrdinalIgnoreCase))
            If t Is Nothing Then Return
            Dim sw As New StringWriter(CultureInfo.InvariantCulture)
            Dim w As New PartTextWriter(sw)
            For Each b In t.Builders.Values
                CamParams.Write(b, b.GetType().Name, w)
            Next
            For Each a In t.GetUserAttributes()
                w.WriteLine("attr", If(a.Type = NXObject.AttributeType.Integer, "I", "S"), a.Title, If(a.Type = NXObject.AttributeType.Integer, CObj(a.IntegerValue), a.StringValue))
            Next
            Dim lines = sw.ToString().Split({ControlChars.CrLf, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split(" "c)).ToList()
            PartText.ApplyLines(target, lines, New PartTextReader())
        End Sub
    End Module

End Namespace
