' Stand-in for Siemens NX CAM: the lists inside the operation builders (drive curves, boundaries, geometry sets,
' user defined events); they keep their items so the parameters and geometry can be read back. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.CAM

    ''' <summary>Stand-in only: the base of the builders' lists.</summary>
    Public Class CamItemList
        Inherits Global.NXOpen.TaggedObject
        Friend ReadOnly Items As New List(Of Object)
        Protected Function ItemAt(ByVal i As Integer) As Object
            If i < 0 OrElse i >= Items.Count Then Throw New NXException("列表序号超出范围: " & i)
            Return Items(i)
        End Function
    End Class

    Partial Public Class [DriveChainItemBuilder]
        Inherits Global.NXOpen.Builder
        ''' <summary>The section of the drive chain.</summary>
        Public Property Section As Global.NXOpen.Section
    End Class

    Partial Public Class [DpmcvDriveCurves]
        Inherits CamItemList
        Public Sub [Append](ByVal item As DriveChainItemBuilder)
            If item IsNot Nothing Then Items.Add(item)
        End Sub
        Public Sub [Clear](Optional ByVal deleteOption As Integer = 0)
            Items.Clear()
        End Sub
    End Class

    Partial Public Class [BoundaryList]
        Inherits CamItemList
        Public Function [FindItem](ByVal index As Integer) As BoundarySetPlanarMill
            Return DirectCast(ItemAt(index), BoundarySetPlanarMill)
        End Function
    End Class

    Partial Public Class [BoundaryMemberList]
        Inherits CamItemList
        Public Function [FindItem](ByVal index As Integer) As TaggedObject
            Return DirectCast(ItemAt(index), TaggedObject)
        End Function
    End Class

    Partial Public Class [BoundaryPlanarMill]
        Inherits Global.NXOpen.TaggedObject
        Private _BoundaryList As New BoundarySetList()
        Public ReadOnly Property [BoundaryList] As BoundarySetList
            Get
                Return _BoundaryList
            End Get
        End Property
        Public Function [CreateBoundarySetPlanarMill]() As BoundarySetPlanarMill
            Return New BoundarySetPlanarMill()
        End Function
    End Class

    Partial Public Class [BoundarySetList]
        Inherits CamItemList
        Public Sub [Append](ByVal item As BoundarySetPlanarMill)
            If item IsNot Nothing Then Items.Add(item)
        End Sub
        Public Function [FindItem](ByVal index As Integer) As BoundarySetPlanarMill
            Return DirectCast(ItemAt(index), BoundarySetPlanarMill)
        End Function
        Public ReadOnly Property Length As Integer
            Get
                Return Items.Count
            End Get
        End Property
    End Class

    Partial Public Class [FlowCurveList]
        Inherits CamItemList
        Public Function [FindItem](ByVal index As Integer) As Global.NXOpen.Section
            Return DirectCast(ItemAt(index), Global.NXOpen.Section)
        End Function
        Public Sub [Swap](ByVal a As Integer, ByVal b As Integer)
            Dim t = Items(a) : Items(a) = Items(b) : Items(b) = t
        End Sub
    End Class

    Partial Public Class [GeometrySetList]
        Inherits CamItemList
        Public Sub [Append](ByVal item As GeometrySet)
            If item IsNot Nothing Then Items.Add(item)
        End Sub
        Public Sub [Clear]()
            Items.Clear()
        End Sub
        Public Sub [Erase](ByVal index As Integer, Optional ByVal deleteOption As Global.NXOpen.ObjectList.DeleteOption = Nothing)
            If index >= 0 AndAlso index < Items.Count Then Items.RemoveAt(index)
        End Sub
        Public Function [FindItem](ByVal index As Integer) As GeometrySet
            Return DirectCast(ItemAt(index), GeometrySet)
        End Function
        ''' <summary>The list's contents (their count).</summary>
        Public ReadOnly Property [GetContents] As GetContents
            Get
                Return New GetContents With {.Length = Items.Count}
            End Get
        End Property
        Public ReadOnly Property [Length] As Integer
            Get
                Return Items.Count
            End Get
        End Property
    End Class

    Partial Public Class [UdeList]
        Inherits CamItemList
        Public Sub [Append](ByVal udes As Ude())
            If udes IsNot Nothing Then Items.AddRange(udes.Where(Function(u) u IsNot Nothing))
        End Sub
        Public Sub [Clear]()
            Items.Clear()
        End Sub
    End Class

    ''' <summary>A boundary set of a planar mill: its members (one per curve, in order), its plane, tool side and stock.</summary>
    Partial Public Class [BoundarySetPlanarMill]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>Stand-in only: where the boundary starts (the start point given with the curves).</summary>
        Public Property StartPoint As Global.NXOpen.Point3d
        ''' <summary>Each curve becomes a member, in the order given.</summary>
        Public Sub [AppendCurves](ByRef curves As Global.NXOpen.Curve(), ByRef startPoint As Global.NXOpen.Point3d, ByVal matrix As Object)
            If curves Is Nothing Then Return
            For Each c In curves
                If c Is Nothing Then Continue For
                Dim m As New BoundaryMemberSetPlanarMill()
                m.ScCollector.ReplaceRules(New SelectionIntentRule() {New CurveDumbRule(New Object() {c})})
                BoundaryMemberList.Items.Add(m)
            Next
            Me.StartPoint = startPoint
        End Sub
        Private _BoundaryMemberList As New Global.NXOpen.CAM.BoundaryMemberList()
        Public ReadOnly Property [BoundaryMemberList] As Global.NXOpen.CAM.BoundaryMemberList
            Get
                Return _BoundaryMemberList
            End Get
        End Property
        ''' <summary>Stand-in only: the members' curves, in order.</summary>
        Public Function Curves() As List(Of Curve)
            Return BoundaryMemberList.Items.OfType(Of TaggedObject)().SelectMany(Function(m) m.ScCollector.GetObjects()).OfType(Of Curve)().ToList()
        End Function
        Public Property [BoundaryType] As Global.NXOpen.CAM.BoundarySet.BoundaryTypes
        Public Property [CustomStock] As Boolean
        Private _Plane As Global.NXOpen.Plane
        ''' <summary>The plane the boundary lies in (its origin and normal are kept; NX keeps no link to the plane object).</summary>
        Public Property [Plane] As Global.NXOpen.Plane
            Get
                Return _Plane
            End Get
            Set(value As Global.NXOpen.Plane)
                _Plane = CamPlanes.Keep(value)
            End Set
        End Property
        Public Property [PlaneType] As Global.NXOpen.CAM.BoundarySet.PlaneTypes
        Public Property [Stock] As Double
        Public Property [ToolSide] As Global.NXOpen.CAM.BoundarySet.ToolSideTypes
    End Class

    ''' <summary>A member of a boundary set: its curve (held in its collector) and the tool position on it.</summary>
    Partial Public Class [BoundaryMemberSetPlanarMill]
        Inherits Global.NXOpen.TaggedObject
        Public Property [ToolPosition] As Integer
    End Class

    ''' <summary>Stand-in only: a CAM parameter that names a plane keeps a copy of its origin and normal, as NX keeps the plane's data and not the plane.</summary>
    Friend Module CamPlanes
        Public Function Keep(ByVal p As Global.NXOpen.Plane) As Global.NXOpen.Plane
            If p Is Nothing Then Return Nothing
            Return New Global.NXOpen.Plane With {.Origin = p.Origin, .Normal = p.Normal}
        End Function
    End Module

End Namespace
