' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [CartesianCoordinateSystem]
        Inherits Global.NXOpen.CoordinateSystem
        Public Sub [GetDirections](Optional ByRef a0 As Global.NXOpen.Vector3d = Nothing, Optional ByRef a1 As Global.NXOpen.Vector3d = Nothing)
        End Sub
        Private _Orientation As Global.NXOpen.NXMatrix
        Public Property [Orientation] As Global.NXOpen.NXMatrix
            Get
                If _Orientation Is Nothing Then _Orientation = New Global.NXOpen.NXMatrix()
                Return _Orientation
            End Get
            Set(value As Global.NXOpen.NXMatrix)
                _Orientation = value
            End Set
        End Property
        Public Property [Origin] As Global.NXOpen.Point3d
    End Class

End Namespace
