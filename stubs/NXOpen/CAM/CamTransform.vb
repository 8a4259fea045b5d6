' Stand-in for Siemens NX CAM: operation transforms (two coordinate systems, rotation about a pivot, depth offset)
' move the operations' tool paths; removing the transformation puts them back. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.CAM

    Partial Public Class [OperationTransformBuilder]
        Friend Operations As New List(Of Operation)

        Private Function MotionXf() As Xf
            Dim wcs = BuilderPart().WcsCsys().Frame
            Select Case TransformType
                Case Transform.TwoCoordinateSystem
                    If RepositionFromCsys Is Nothing OrElse RepositionToCsys Is Nothing Then Throw New NXException("没有起始或目标坐标系")
                    Return Xf.FrameToFrame(RepositionFromCsys.Frame, RepositionToCsys.Frame)
                Case Transform.Rotate
                    Dim pivot = If(AnglePivotPoint Is Nothing, wcs.Origin, AnglePivotPoint.Pos)
                    Return Xf.Rotation(pivot, wcs.Z, AngleValue * Math.PI / 180)
                Case Else
                    Return Xf.Translation(wcs.VecToAbs(New V3(DeltaXc, DeltaYc, DeltaZc)))
            End Select
        End Function

        ''' <summary>The operations' paths move by the motion (the later generations keep it).</summary>
        Protected Overrides Sub Build()
            Dim x = MotionXf()
            For Each op In Operations
                op.Placement = Compose(x, op.Placement)
                For Each m In op.Path
                    m.P = x.Apply(m.P) : m.A = x.ApplyVec(m.A).Unit()
                Next
                CommittedList.Add(op)
            Next
        End Sub

        Public Sub [RemoveTransformation]()
            For Each op In Operations
                op.Placement = New Xf()
                If op.HasToolPath Then ToolPaths.Generate(op)
            Next
        End Sub

        ''' <summary>a after b.</summary>
        Private Shared Function Compose(ByVal a As Xf, ByVal b As Xf) As Xf
            Dim m(8) As Double
            For i = 0 To 2
                For j = 0 To 2
                    m(3 * i + j) = a.A(3 * i) * b.A(j) + a.A(3 * i + 1) * b.A(3 + j) + a.A(3 * i + 2) * b.A(6 + j)
                Next
            Next
            Return New Xf With {.A = m, .T = a.Apply(b.T)}
        End Function
    End Class

End Namespace
