' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [FontCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [AddFont](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.FontCollection.Type = Nothing) As Integer
            Return Nothing
        End Function
        Public Enum [Type]
            [Standard] = 0
        End Enum
    End Class

End Namespace
