' Stand-in for Siemens NX (NXOpen .NET API): UF_MTX3, 3x3 orientation matrices as nine values, X, Y and Z rows.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFMtx3]
        ''' <summary>Orthonormal matrix from an X vector and a vector in the XY plane.</summary>
        Public Sub [Initialize](ByVal x_vec As Double(), ByVal y_vec As Double(), ByRef mtx As Double())
            Dim x = V3.FromArr(x_vec), y = V3.FromArr(y_vec)
            If x.Length() = 0 OrElse x.Cross(y).Length() <= 0.000000000001 * x.Length() * y.Length() Then Throw New GeomException("X 与 Y 向量平行或为零")
            Put(New Frame(New V3(), x, y).Matrix(), mtx)
        End Sub
        ''' <summary>Orthonormal matrix with the given Z axis.</summary>
        Public Sub [InitializeZ](ByVal z_vec As Double(), ByRef mtx As Double())
            Dim z = V3.FromArr(z_vec)
            If z.Length() = 0 Then Throw New GeomException("Z 向量为零")
            Put(Frame.FromZ(New V3(), z).Matrix(), mtx)
        End Sub
        Public Sub [XVec](ByVal mtx As Double(), ByRef x_vec As Double())
            V3.FromArr(mtx, 0).CopyTo(x_vec)
        End Sub
        Public Sub [YVec](ByVal mtx As Double(), ByRef y_vec As Double())
            V3.FromArr(mtx, 3).CopyTo(y_vec)
        End Sub
        Private Shared Sub Put(ByVal values As Double(), ByRef mtx As Double())
            If mtx Is Nothing OrElse mtx.Length < 9 Then ReDim Preserve mtx(8)
            Array.Copy(values, mtx, 9)
        End Sub
    End Class

End Namespace
