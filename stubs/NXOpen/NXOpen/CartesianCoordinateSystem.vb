' Stand-in for Siemens NX (NXOpen .NET API): a coordinate system (UF_coordinate_system_type): origin and axes; the part's WCS is one. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [CartesianCoordinateSystem]
        Inherits Global.NXOpen.CoordinateSystem

        ''' <summary>Stand-in only: origin and unit axes in absolute coordinates.</summary>
        Public Property Frame As New Frame()

        Private _Matrix As NXMatrix
        ''' <summary>Stand-in only: the matrix object UF_CSYS_ask_csys_info returns, kept up to date.</summary>
        Public Function MatrixObject() As NXMatrix
            If _Matrix Is Nothing OrElse _Matrix.IsDeleted Then _Matrix = New NXMatrix()
            _Matrix.Values = Frame.Matrix()
            Return _Matrix
        End Function

        Public Property [Origin] As Global.NXOpen.Point3d
            Get
                Return P3(Frame.Origin)
            End Get
            Set(value As Global.NXOpen.Point3d)
                Frame.Origin = ToV3(value)
            End Set
        End Property

        Public Property [Orientation] As Global.NXOpen.NXMatrix
            Get
                Return MatrixObject()
            End Get
            Set(value As Global.NXOpen.NXMatrix)
                Frame = Frame.FromMatrix(Frame.Origin, value.Values)
            End Set
        End Property

        Public Sub [GetDirections](ByRef xDirection As Global.NXOpen.Vector3d, ByRef yDirection As Global.NXOpen.Vector3d)
            xDirection = New Vector3d(Frame.X.X, Frame.X.Y, Frame.X.Z)
            yDirection = New Vector3d(Frame.Y.X, Frame.Y.Y, Frame.Y.Z)
        End Sub

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return 45
            End Get
        End Property

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Frame = Frame.Transformed(x)
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("csys", Frame.Origin.ToArr(), Frame.Matrix())
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "csys" Then Return False
            Dim d = PartText.Numbers(values, 0, 12)
            Frame = Frame.FromMatrix(New V3(d(0), d(1), d(2)), d.Skip(3).ToArray())
            Return True
        End Function
    End Class

End Namespace
