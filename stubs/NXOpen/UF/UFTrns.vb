' Stand-in for Siemens NX (NXOpen .NET API): UF_TRNS: 12-value transformation matrices (rows of a 3x4, translation in 3, 7, 11)
' and moving or copying objects by them.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFTrns]
        Public Sub [CreateTranslationMatrix](ByVal translation As Double(), ByRef matrix As Double())
            Xf.Translation(V3.FromArr(translation)).ToRows(matrix, 12)
        End Sub

        ''' <summary>Rotation by angle (degrees) about the axis through origin along direction; status 0 when made.</summary>
        Public Sub [CreateRotationMatrix](ByVal origin As Double(), ByVal direction As Double(), ByRef angle As Double, ByRef matrix As Double(), ByRef status As Integer)
            Dim d = V3.FromArr(direction)
            If d.Length() = 0 Then status = 1 : Return
            Xf.Rotation(V3.FromArr(origin), d, angle * Math.PI / 180.0).ToRows(matrix, 12)
            status = 0
        End Sub

        ''' <summary>
        ''' Moves (move_or_copy 1) or copies (2) the objects by the matrix. dest_layer 0 keeps the layer, -1 the
        ''' work layer, 1..256 that layer (copies only). copies receives the copies, or the moved objects.
        ''' </summary>
        Public Sub [TransformObjects](ByVal matrix As Double(), ByVal objects As Global.NXOpen.Tag(), ByRef n_objects As Integer, ByRef move_or_copy As Integer,
                                      ByRef dest_layer As Integer, ByRef trace_curves As Integer, ByRef copies As Global.NXOpen.Tag(), ByRef trace_curve_group As Global.NXOpen.Tag, ByRef status As Integer)
            Dim x = Xf.FromRows(matrix)
            Dim res(Math.Max(n_objects, 0) - 1) As Global.NXOpen.Tag
            For i = 0 To n_objects - 1
                Dim o = Live(Of NXObject)(objects(i), "对象")
                If move_or_copy = 2 Then
                    o = CopyObject(o)
                    Dim d = TryCast(o, DisplayableObject)
                    If d IsNot Nothing Then
                        If dest_layer = -1 Then d.Layer = WorkPart().Layers.WorkLayer
                        If dest_layer >= 1 AndAlso dest_layer <= 256 Then d.Layer = dest_layer
                    End If
                End If
                If Not o.TransformBy(x) Then Throw New GeomException("对象不能变换: " & CInt(objects(i)))
                res(i) = o.Tag
            Next
            copies = res
            trace_curve_group = Global.NXOpen.Tag.Null
            status = 0
        End Sub
    End Class

End Namespace
