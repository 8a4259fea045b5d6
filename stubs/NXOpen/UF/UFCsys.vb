' Stand-in for Siemens NX (NXOpen .NET API): UF_CSYS: the WCS, coordinate systems, matrices and point mapping between them.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFCsys]
        ' Codes of UF_CSYS_map_point: absolute (ACS), work part absolute, WCS.
        Private Const RootCoords As Integer = 1
        Private Const WorkCoords As Integer = 2
        Private Const WcsCoords As Integer = 3

        Private Shared Function Wcs() As CartesianCoordinateSystem
            Return WorkPart().WcsCsys()
        End Function

        Private Shared Function CsysOf(ByVal t As Global.NXOpen.Tag) As CartesianCoordinateSystem
            Return Live(Of CartesianCoordinateSystem)(t, "坐标系")
        End Function

        Public Sub [AskWcs](ByRef wcs_id As Global.NXOpen.Tag)
            wcs_id = Wcs().Tag
        End Sub

        ''' <summary>Sets the WCS to a coordinate system (temporary or kept); AskWcs then answers that one.</summary>
        Public Sub [SetWcs](ByVal csys_id As Global.NXOpen.Tag)
            WorkPart().SetWcsCsys(CsysOf(csys_id))
        End Sub

        Public Sub [SetWcsDisplay](ByVal display_status As Integer)
        End Sub

        Public Sub [AskCsysInfo](ByVal csys_id As Global.NXOpen.Tag, ByRef matrix_id As Global.NXOpen.Tag, ByRef csys_origin As Double())
            Dim c = CsysOf(csys_id)
            matrix_id = c.MatrixObject().Tag
            c.Frame.Origin.CopyTo(csys_origin)
        End Sub

        Public Sub [AskMatrixValues](ByVal matrix_id As Global.NXOpen.Tag, ByRef matrix_values As Double())
            Dim m = Live(Of NXMatrix)(matrix_id, "矩阵")
            If matrix_values Is Nothing OrElse matrix_values.Length < 9 Then ReDim Preserve matrix_values(8)
            Array.Copy(m.Values, matrix_values, 9)
        End Sub

        ''' <summary>The matrix of an arc, a coordinate system or a plane; others (views) give the absolute one.</summary>
        Public Sub [AskMatrixOfObject](ByVal object_id As Global.NXOpen.Tag, ByRef matrix_id As Global.NXOpen.Tag)
            Dim o = TaggedObject.Find(object_id)
            If o Is Nothing Then Throw New GeomException("对象不存在: " & CInt(object_id))
            If TypeOf o Is NXMatrix Then
                matrix_id = object_id
            ElseIf TypeOf o Is Arc Then
                matrix_id = DirectCast(o, Arc).Matrix.Tag
            ElseIf TypeOf o Is CartesianCoordinateSystem Then
                matrix_id = DirectCast(o, CartesianCoordinateSystem).MatrixObject().Tag
            ElseIf TypeOf o Is Plane Then
                matrix_id = DirectCast(DirectCast(o, Plane).Matrix, NXMatrix).Tag
            Else
                matrix_id = New NXMatrix().Tag
            End If
        End Sub

        ''' <summary>A matrix object from nine values (rows X, Y, Z), made orthonormal.</summary>
        Public Sub [CreateMatrix](ByVal matrix_values As Double(), ByRef matrix_id As Global.NXOpen.Tag)
            Dim x = V3.FromArr(matrix_values, 0), y = V3.FromArr(matrix_values, 3)
            If x.Cross(y).Length() <= 0.000000001 * x.Length() * y.Length() Then Throw New GeomException("矩阵无效")
            matrix_id = New NXMatrix With {.Values = New Frame(New V3(), x, y).Matrix()}.Tag
        End Sub

        ''' <summary>A temporary coordinate system (not kept in the part) at origin with the matrix's axes.</summary>
        Public Sub [CreateTempCsys](ByVal csys_origin As Double(), ByVal matrix_id As Global.NXOpen.Tag, ByRef csys_id As Global.NXOpen.Tag)
            Dim m = Live(Of NXMatrix)(matrix_id, "矩阵")
            csys_id = New CartesianCoordinateSystem With {.Frame = Frame.FromMatrix(V3.FromArr(csys_origin), m.Values)}.Tag
        End Sub

        ''' <summary>Coordinates of a point given in one system, in another (1 and 2 absolute, 3 the WCS).</summary>
        Public Sub [MapPoint](ByVal input_csys As Integer, ByVal point As Double(), ByVal output_csys As Integer, ByRef mapped As Double())
            Dim p = V3.FromArr(point)
            If input_csys = WcsCoords Then p = Wcs().Frame.ToAbs(p) Else CheckCode(input_csys)
            If output_csys = WcsCoords Then p = Wcs().Frame.ToLocal(p) Else CheckCode(output_csys)
            p.CopyTo(mapped)
        End Sub
        Private Shared Sub CheckCode(ByVal code As Integer)
            If code <> RootCoords AndAlso code <> WorkCoords Then Throw New GeomException("坐标系代码无效: " & code)
        End Sub
    End Class

End Namespace
