' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Face]
        Inherits Global.NXOpen.DisplayableObject
        Private _GetBody As Global.NXOpen.NXObject
        Public Property [GetBody] As Global.NXOpen.NXObject
            Get
                If _GetBody Is Nothing Then _GetBody = New Global.NXOpen.NXObject()
                Return _GetBody
            End Get
            Set(value As Global.NXOpen.NXObject)
                _GetBody = value
            End Set
        End Property
    End Class

End Namespace
