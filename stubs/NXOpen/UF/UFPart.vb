' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFPart]
        Public Function [AskDisplayPart]() As Global.NXOpen.Tag
            Return Nothing
        End Function
        Public Function [AskNumParts]() As Integer
            Return Nothing
        End Function
        Public Sub [Cleanup](Optional ByVal a0 As Integer = Nothing)
        End Sub
    End Class

End Namespace
