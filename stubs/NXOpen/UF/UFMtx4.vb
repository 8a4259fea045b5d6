' Stand-in for Siemens NX (NXOpen .NET API): UF_MTX4, 4x4 transforms as sixteen values, row by row (translation in 3, 7, 11).
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFMtx4]
        ''' <summary>The transform that carries what is placed in the first frame to the same place in the second.</summary>
        Public Sub [CsysToCsys](ByVal from_origin As Double(), ByVal from_x_axis As Double(), ByVal from_y_axis As Double(),
                                ByVal to_origin As Double(), ByVal to_x_axis As Double(), ByVal to_y_axis As Double(), ByRef mtx As Double())
            Dim a As New Frame(V3.FromArr(from_origin), V3.FromArr(from_x_axis), V3.FromArr(from_y_axis))
            Dim b As New Frame(V3.FromArr(to_origin), V3.FromArr(to_x_axis), V3.FromArr(to_y_axis))
            Xf.FrameToFrame(a, b).ToRows(mtx, 16)
        End Sub
        ''' <summary>Rotation by angle (degrees) about the axis through origin along vec.</summary>
        Public Sub [Rotation](ByVal origin As Double(), ByVal vec As Double(), ByVal angle As Double, ByRef mtx As Double())
            Xf.Rotation(V3.FromArr(origin), V3.FromArr(vec), angle * Math.PI / 180.0).ToRows(mtx, 16)
        End Sub
        ''' <summary>Scaling about origin by scale(0..2) along X, Y, Z.</summary>
        Public Sub [Scaling](ByVal origin As Double(), ByVal scale As Double(), ByRef mtx As Double())
            Xf.Scaling(V3.FromArr(origin), scale(0), scale(1), scale(2)).ToRows(mtx, 16)
        End Sub
        ''' <summary>The vector times the transpose of the matrix's rotation part.</summary>
        Public Sub [Vec3MultiplyT](ByVal vec As Double(), ByVal mtx As Double(), ByRef vec_product As Double())
            Dim v = V3.FromArr(vec)
            Dim r As New V3(mtx(0) * v.X + mtx(4) * v.Y + mtx(8) * v.Z, mtx(1) * v.X + mtx(5) * v.Y + mtx(9) * v.Z, mtx(2) * v.X + mtx(6) * v.Y + mtx(10) * v.Z)
            r.CopyTo(vec_product)
        End Sub
    End Class

End Namespace
