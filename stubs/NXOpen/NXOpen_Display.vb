' Stand-in for Siemens NX (NXOpen .NET API): selection preferences, kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Display

    Partial Public Class [SelPref]
        Inherits Global.NXOpen.TaggedObject

        ''' <summary>The chaining tolerance.</summary>
        Public Property [Tolerance] As Double = 0.0254

        ''' <summary>A copy of the preferences, to be read and destroyed.</summary>
        Public ReadOnly Property [CreateSelPref] As Global.NXOpen.Display.SelPref
            Get
                Return New Global.NXOpen.Display.SelPref With {.Tolerance = Tolerance}
            End Get
        End Property

        Public Sub [Destroy]()
            Unregister()
        End Sub
    End Class

End Namespace
