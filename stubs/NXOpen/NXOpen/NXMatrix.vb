' Stand-in for Siemens NX (NXOpen .NET API): an orientation matrix object (UF_matrix_type), nine values, X, Y and Z rows. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [NXMatrix]
        Inherits Global.NXOpen.NXObject

        ''' <summary>Stand-in only: the rows X, Y, Z as nine values.</summary>
        Public Property Values As Double() = {1, 0, 0, 0, 1, 0, 0, 0, 1}

        Public Property Element As Matrix3x3
            Get
                Dim v = Values
                Return New Matrix3x3 With {.Xx = v(0), .Xy = v(1), .Xz = v(2), .Yx = v(3), .Yy = v(4), .Yz = v(5), .Zx = v(6), .Zy = v(7), .Zz = v(8)}
            End Get
            Set(m As Matrix3x3)
                Values = New Double() {m.Xx, m.Xy, m.Xz, m.Yx, m.Yy, m.Yz, m.Zx, m.Zy, m.Zz}
            End Set
        End Property

        Public Shared Widening Operator CType(ByVal m As NXMatrix) As Matrix3x3
            Return m.Element
        End Operator

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return 55
            End Get
        End Property

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("matrix", Values)
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "matrix" Then Return False
            Me.Values = PartText.Numbers(values, 0, 9)
            Return True
        End Function
    End Class

End Namespace
