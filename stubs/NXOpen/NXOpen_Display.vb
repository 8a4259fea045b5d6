' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Display

    Partial Public Class [SelPref]
        Inherits Global.NXOpen.TaggedObject
        Private _CreateSelPref As Global.NXOpen.Display.SelPref
        Public Property [CreateSelPref] As Global.NXOpen.Display.SelPref
            Get
                If _CreateSelPref Is Nothing Then _CreateSelPref = New Global.NXOpen.Display.SelPref()
                Return _CreateSelPref
            End Get
            Set(value As Global.NXOpen.Display.SelPref)
                _CreateSelPref = value
            End Set
        End Property
        Public Sub [Destroy]()
        End Sub
        Public Property [Tolerance] As Double
    End Class

End Namespace
