' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFDisp]
        Public Sub [AskClosestColor](ByVal a0 As Integer, Optional ByRef a1 As Double() = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Integer = Nothing)
        End Sub
        Public Sub [AskColor](Optional ByRef a0 As Integer = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As String = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [Conehead](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Integer = Nothing)
        End Sub
        Public Sub [DisplayTemporaryArc](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByVal a4 As Double = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double = Nothing, Optional ByRef a7 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [DisplayTemporaryLine](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [DisplayTemporaryPoint](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFObj.DispProps = Nothing, Optional ByVal a4 As Global.NXOpen.UF.UFDisp.PolyMarker = Nothing)
        End Sub
        Public Sub [DisplayTemporaryText](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByVal a2 As String = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByVal a4 As Global.NXOpen.UF.UFDisp.TextRef = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFObj.DispProps = Nothing, Optional ByVal a6 As Double = Nothing, Optional ByVal a7 As Integer = Nothing)
        End Sub
        Public Sub [LabeledConehead](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByVal a4 As String = Nothing)
        End Sub
        Public Sub [Refresh]()
        End Sub
        Public Sub [SetHighlight](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Enum [PolyMarker]
            [Asterisk] = 0
            [Plus] = 1
            [YinYang] = 2
        End Enum
        Public Enum [TextRef]
            [Bottomleft] = 0
            [Middlecenter] = 1
            [Topright] = 2
        End Enum
        Public Enum [ViewType]
            [UseActivePlus] = 0
            [UseViewTag] = 1
            [UseWorkView] = 2
            [ViewOfLastCycle] = 3
        End Enum
    End Class

End Namespace
