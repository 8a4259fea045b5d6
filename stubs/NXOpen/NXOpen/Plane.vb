' Stand-in for Siemens NX (NXOpen .NET API): a plane smart object (UF_plane_type): origin and normal. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Plane]
        Inherits Global.NXOpen.SmartObject
        Implements Global.NXOpen.IBasePlane

        Public Property [Origin] As Global.NXOpen.Point3d
        Public Property [Normal] As Global.NXOpen.Vector3d

        ''' <summary>Stand-in only: the plane as a surface (frame with Z along the normal).</summary>
        Public Function Surface() As PlaneSurf
            Return New PlaneSurf(Frame.FromZ(ToV3(Origin), ToV3(Normal)))
        End Function

        ''' <summary>The plane's orientation as a matrix object (Z along the normal).</summary>
        Public ReadOnly Property [Matrix] As Object
            Get
                Return New NXMatrix With {.Values = Frame.FromZ(ToV3(Origin), ToV3(Normal)).Matrix()}
            End Get
        End Property

        ' The construction method and its inputs only record how NX would rebuild the plane; the origin
        ' and normal it was created with stay.
        Public Property Method As Global.NXOpen.PlaneTypes.MethodType
        Public Property Alternate As Global.NXOpen.PlaneTypes.AlternateType
        Public Property UpdateOption As Global.NXOpen.SmartObject.UpdateOption
        Public Property Geometry As Global.NXOpen.NXObject()
        Public Property [Value] As Global.NXOpen.DatumPlane

        Public Sub [DestroyPlane]()
            Dim p = TryCast(OwningPart, Part)
            If p IsNot Nothing Then p.DeleteObject(Me)
        End Sub
        Public Sub [Evaluate]()
        End Sub
        Public Sub [RemoveOffsetData]()
        End Sub
        Public Sub [SetAlternate](ByVal alternate As Global.NXOpen.PlaneTypes.AlternateType)
            Me.Alternate = alternate
        End Sub
        Public Sub [SetGeometry](ByVal geometry As Global.NXOpen.NXObject())
            Me.Geometry = geometry
        End Sub
        Public Sub [SetMethod](ByVal method As Global.NXOpen.PlaneTypes.MethodType)
            Me.Method = method
        End Sub
        Public Sub [SetUpdateOption](ByVal updateOption As Global.NXOpen.SmartObject.UpdateOption)
            Me.UpdateOption = updateOption
        End Sub

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return 46
            End Get
        End Property

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Origin = P3(x.Apply(ToV3(Origin)))
            Dim f = Frame.FromZ(ToV3(Origin), ToV3(Normal))
            Dim n = x.ApplyVec(f.X).Cross(x.ApplyVec(f.Y)).Unit()
            Normal = New Vector3d(n.X, n.Y, n.Z)
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("plane", ToV3(Origin).ToArr(), ToV3(Normal).ToArr())
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "plane" Then Return False
            Dim d = PartText.Numbers(values, 0, 6)
            Origin = New Point3d(d(0), d(1), d(2)) : Normal = New Vector3d(d(3), d(4), d(5))
            Return True
        End Function
    End Class

End Namespace
