' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFObj]
        Public Sub [AskDisplayProperties](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [AskName](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As String = Nothing)
        End Sub
        Public Function [AskStatus](Optional ByVal a0 As Global.NXOpen.Tag = Nothing) As Integer
            Return Nothing
        End Function
        Public Sub [AskTypeAndSubtype](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Integer = Nothing)
        End Sub
        Public Sub [CycleByName](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CycleByNameAndType](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByVal a3 As Boolean = Nothing, Optional ByRef a4 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CycleObjsInPart](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteName](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteObject](Optional ByVal a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [SetBlankStatus](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetColor](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetFont](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetLayer](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing)
        End Sub
        Public Sub [SetLineWidth](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetName](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Partial Public Structure [DispProps]
            Public [color] As Integer
            Public [font] As Integer
            Public [highlight_status] As Integer
            Public [layer] As Integer
        End Structure
    End Class

End Namespace
