' Stand-in for NX: vector, frame and affine-transform arithmetic behind the stand-in's curve and face geometry.

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom

    ''' <summary>A 3-D point or vector.</summary>
    Public Structure V3
        Public X As Double, Y As Double, Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub

        ''' <summary>Reads three values from a(k), a(k+1), a(k+2); a missing array gives the origin.</summary>
        Public Shared Function FromArr(a As Double(), Optional k As Integer = 0) As V3
            If a Is Nothing OrElse a.Length < k + 3 Then Return New V3()
            Return New V3(a(k), a(k + 1), a(k + 2))
        End Function

        Public Function ToArr() As Double()
            Return New Double() {X, Y, Z}
        End Function

        ''' <summary>Writes into the caller's array in place (NX fills caller-allocated buffers), or makes one.</summary>
        Public Sub CopyTo(ByRef a As Double(), Optional k As Integer = 0)
            If a Is Nothing OrElse a.Length < k + 3 Then
                Dim n(Math.Max(2, k + 2)) As Double
                If a IsNot Nothing Then Array.Copy(a, n, a.Length)
                a = n
            End If
            a(k) = X : a(k + 1) = Y : a(k + 2) = Z
        End Sub

        Public Shared Operator +(a As V3, b As V3) As V3
            Return New V3(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator
        Public Shared Operator -(a As V3, b As V3) As V3
            Return New V3(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Operator
        Public Shared Operator -(a As V3) As V3
            Return New V3(-a.X, -a.Y, -a.Z)
        End Operator
        Public Shared Operator *(s As Double, a As V3) As V3
            Return New V3(s * a.X, s * a.Y, s * a.Z)
        End Operator
        Public Shared Operator *(a As V3, s As Double) As V3
            Return New V3(s * a.X, s * a.Y, s * a.Z)
        End Operator
        Public Shared Operator /(a As V3, s As Double) As V3
            Return New V3(a.X / s, a.Y / s, a.Z / s)
        End Operator

        Public Function Dot(b As V3) As Double
            Return X * b.X + Y * b.Y + Z * b.Z
        End Function
        Public Function Cross(b As V3) As V3
            Return New V3(Y * b.Z - Z * b.Y, Z * b.X - X * b.Z, X * b.Y - Y * b.X)
        End Function
        Public Function Length() As Double
            Return Math.Sqrt(X * X + Y * Y + Z * Z)
        End Function
        Public Function Dist(b As V3) As Double
            Return (Me - b).Length()
        End Function
        ''' <summary>Unit vector; a zero vector stays zero.</summary>
        Public Function Unit() As V3
            Dim l = Length()
            If l < 1.0E-300 Then Return New V3()
            Return Me / l
        End Function
        ''' <summary>Some unit vector perpendicular to this one.</summary>
        Public Function AnyPerp() As V3
            Dim u = Unit()
            Dim t = If(Math.Abs(u.X) < 0.6, New V3(1, 0, 0), If(Math.Abs(u.Y) < 0.6, New V3(0, 1, 0), New V3(0, 0, 1)))
            Return (t - t.Dot(u) * u).Unit()
        End Function
        Public Overrides Function ToString() As String
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "{0:R} {1:R} {2:R}", X, Y, Z)
        End Function
    End Structure

    ''' <summary>A right-handed orthonormal frame: origin and X, Y, Z axes in absolute coordinates.</summary>
    Public Class Frame
        Public Origin As V3
        Public X As New V3(1, 0, 0), Y As New V3(0, 1, 0), Z As New V3(0, 0, 1)

        Public Sub New()
        End Sub
        Public Sub New(o As V3, x As V3, y As V3)
            Origin = o
            Me.X = x.Unit()
            Me.Z = Me.X.Cross(y).Unit()
            If Me.Z.Length() = 0 Then Me.Z = Me.X.AnyPerp()
            Me.Y = Me.Z.Cross(Me.X)
        End Sub
        ''' <summary>Frame from NX matrix values: nine numbers, the X, Y and Z rows.</summary>
        Public Shared Function FromMatrix(o As V3, m As Double()) As Frame
            Dim f As New Frame With {.Origin = o}
            If m IsNot Nothing AndAlso m.Length >= 9 Then
                f.X = V3.FromArr(m, 0).Unit() : f.Y = V3.FromArr(m, 3).Unit() : f.Z = V3.FromArr(m, 6).Unit()
            End If
            Return f
        End Function
        ''' <summary>Frame with the given Z axis (X chosen as NX's initialize-from-Z does).</summary>
        Public Shared Function FromZ(o As V3, z As V3) As Frame
            Dim zz = z.Unit()
            Dim f As New Frame With {.Origin = o, .Z = zz}
            ' X is the absolute X (or Y when Z lies near X) made perpendicular to Z.
            Dim t = If(Math.Abs(zz.X) < 0.9, New V3(1, 0, 0), New V3(0, 1, 0))
            f.X = (t - t.Dot(zz) * zz).Unit()
            f.Y = zz.Cross(f.X)
            Return f
        End Function
        Public Function Matrix() As Double()
            Return New Double() {X.X, X.Y, X.Z, Y.X, Y.Y, Y.Z, Z.X, Z.Y, Z.Z}
        End Function
        Public Function ToAbs(p As V3) As V3
            Return Origin + p.X * X + p.Y * Y + p.Z * Z
        End Function
        Public Function ToLocal(p As V3) As V3
            Dim d = p - Origin
            Return New V3(d.Dot(X), d.Dot(Y), d.Dot(Z))
        End Function
        Public Function VecToAbs(v As V3) As V3
            Return v.X * X + v.Y * Y + v.Z * Z
        End Function
        Public Function VecToLocal(v As V3) As V3
            Return New V3(v.Dot(X), v.Dot(Y), v.Dot(Z))
        End Function
        Public Function Clone() As Frame
            Return New Frame With {.Origin = Origin, .X = X, .Y = Y, .Z = Z}
        End Function
        ''' <summary>The frame carried by an affine map (axes re-orthonormalised).</summary>
        Public Function Transformed(t As Xf) As Frame
            Return New Frame(t.Apply(Origin), t.ApplyVec(X), t.ApplyVec(Y))
        End Function
    End Class

    ''' <summary>Affine map p -> A p + T, A a 3x3 matrix stored row by row.</summary>
    Public Class Xf
        Public A As Double() = {1, 0, 0, 0, 1, 0, 0, 0, 1}
        Public T As V3

        Public Function Apply(p As V3) As V3
            Return ApplyVec(p) + T
        End Function
        Public Function ApplyVec(v As V3) As V3
            Return New V3(A(0) * v.X + A(1) * v.Y + A(2) * v.Z, A(3) * v.X + A(4) * v.Y + A(5) * v.Z, A(6) * v.X + A(7) * v.Y + A(8) * v.Z)
        End Function
        Public Function Det() As Double
            Return A(0) * (A(4) * A(8) - A(5) * A(7)) - A(1) * (A(3) * A(8) - A(5) * A(6)) + A(2) * (A(3) * A(7) - A(4) * A(6))
        End Function
        ''' <summary>True when A is a rotation or mirror times one scale factor (circles stay circles).</summary>
        Public Function IsSimilarity(ByRef scale As Double) As Boolean
            Dim c0 = ApplyVec(New V3(1, 0, 0)), c1 = ApplyVec(New V3(0, 1, 0)), c2 = ApplyVec(New V3(0, 0, 1))
            scale = c0.Length()
            If scale < 1.0E-12 Then Return False
            Dim tol = 1.0E-9 * scale * scale
            Return Math.Abs(c1.Length() - scale) < 1.0E-9 * scale AndAlso Math.Abs(c2.Length() - scale) < 1.0E-9 * scale AndAlso
                Math.Abs(c0.Dot(c1)) < tol AndAlso Math.Abs(c0.Dot(c2)) < tol AndAlso Math.Abs(c1.Dot(c2)) < tol
        End Function
        ''' <summary>Read from a row-major 3x4 (12 values, UF_TRNS) or 4x4 (16 values, UF_MTX4) matrix.</summary>
        Public Shared Function FromRows(m As Double()) As Xf
            Dim x As New Xf
            If m Is Nothing OrElse m.Length < 12 Then Return x
            x.A = New Double() {m(0), m(1), m(2), m(4), m(5), m(6), m(8), m(9), m(10)}
            x.T = New V3(m(3), m(7), m(11))
            Return x
        End Function
        ''' <summary>Write as a row-major matrix of 12 or 16 values into the caller's array.</summary>
        Public Sub ToRows(ByRef m As Double(), n As Integer)
            If m Is Nothing OrElse m.Length < n Then ReDim Preserve m(n - 1)
            Dim r = New Double() {A(0), A(1), A(2), T.X, A(3), A(4), A(5), T.Y, A(6), A(7), A(8), T.Z, 0, 0, 0, 1}
            Array.Copy(r, m, n)
        End Sub
        Public Shared Function Translation(d As V3) As Xf
            Return New Xf With {.T = d}
        End Function
        ''' <summary>Rotation by angle (radians) about the axis through p along dir.</summary>
        Public Shared Function Rotation(p As V3, dir As V3, angle As Double) As Xf
            Dim u = dir.Unit(), c = Math.Cos(angle), s = Math.Sin(angle), k = 1 - c
            Dim x As New Xf
            x.A = New Double() {
                c + u.X * u.X * k, u.X * u.Y * k - u.Z * s, u.X * u.Z * k + u.Y * s,
                u.Y * u.X * k + u.Z * s, c + u.Y * u.Y * k, u.Y * u.Z * k - u.X * s,
                u.Z * u.X * k - u.Y * s, u.Z * u.Y * k + u.X * s, c + u.Z * u.Z * k}
            x.T = p - x.ApplyVec(p)
            Return x
        End Function
        Public Shared Function Scaling(p As V3, sx As Double, sy As Double, sz As Double) As Xf
            Dim x As New Xf With {.A = New Double() {sx, 0, 0, 0, sy, 0, 0, 0, sz}}
            x.T = p - x.ApplyVec(p)
            Return x
        End Function
        ''' <summary>The map that carries geometry placed in frame a to the same place in frame b.</summary>
        Public Shared Function FrameToFrame(a As Frame, b As Frame) As Xf
            ' p -> b.ToAbs(a.ToLocal(p)); matrix = B^T * A (rows of A are a's axes).
            Dim x As New Xf
            Dim ra = a.Matrix(), rb = b.Matrix()
            For i = 0 To 2
                For j = 0 To 2
                    x.A(3 * i + j) = rb(i) * ra(j) + rb(3 + i) * ra(3 + j) + rb(6 + i) * ra(6 + j)
                Next
            Next
            x.T = b.Origin - x.ApplyVec(a.Origin)
            Return x
        End Function
    End Class

End Namespace

Namespace Global.NXOpen.Geom
    ''' <summary>The error NX reports when a geometric operation has no answer (thrown as an NXException, as the .NET API does).</summary>
    Public Class GeomException
        Inherits NXException
        Private ReadOnly msg As String
        Public ReadOnly Property ErrorCode As Integer
        Public Sub New(message As String, Optional code As Integer = 1)
            msg = message : ErrorCode = code
        End Sub
        Public Overrides ReadOnly Property Message As String
            Get
                Return msg
            End Get
        End Property
    End Class
End Namespace
