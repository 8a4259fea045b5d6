' Stand-in for Siemens NX (NXOpen .NET API): the part's colours, one object per palette index. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ColorCollection]
        Inherits Global.NXOpen.TaggedObject
        Private ReadOnly Colors As New Dictionary(Of Integer, Find)

        Public Function [Find](ByVal colorIndex As Integer) As Global.NXOpen.Find
            Global.NXOpen.UF.UFDisp.PaletteColor(colorIndex)
            SyncLock Colors
                Dim c As Global.NXOpen.Find = Nothing
                If Not Colors.TryGetValue(colorIndex, c) Then
                    c = New Global.NXOpen.Find With {.Index = colorIndex}
                    Colors(colorIndex) = c
                End If
                Return c
            End SyncLock
        End Function
    End Class

End Namespace
