' Stand-in for Siemens NX (NXOpen .NET API): a palette colour (see UFDisp.PaletteColor). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [NXColor]
        Inherits Global.NXOpen.NXObject
        Friend Index As Integer

        Public ReadOnly Property [GetRgb] As Global.NXOpen.NXColor.Rgb
            Get
                Dim c As Double() = Global.NXOpen.UF.UFDisp.PaletteColor(Index)
                Return New Rgb With {.R = c(0), .G = c(1), .B = c(2)}
            End Get
        End Property

        Partial Public Structure [Rgb]
            Public [B] As Double
            Public [G] As Double
            Public [R] As Double
        End Structure
    End Class

End Namespace
