' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFUi]
        Public Sub [ExitListingWindow]()
        End Sub
        Public Sub [IsListingWindowOpen](Optional ByRef a0 As Boolean = Nothing)
        End Sub
        Public Function [LockUgAccess](Optional ByVal a0 As Integer = Nothing) As Integer
            Return Nothing
        End Function
        Public Sub [MessageDialog](Optional ByRef a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UiMessageDialogType = Nothing, Optional ByRef a2 As String() = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByVal a4 As Boolean = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFUi.MessageButtons = Nothing, Optional ByRef a6 As Integer = Nothing)
        End Sub
        Public Sub [OpenListingWindow]()
        End Sub
        Public Sub [PointConstruct](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFUi.PointBaseMethod = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
        Public Sub [SetStatus](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [SpecifyVector](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByRef a5 As Integer = Nothing)
        End Sub
        Public Sub [UnlockUgAccess](Optional ByVal a0 As Integer = Nothing)
        End Sub
        Public Sub [UpdateListingWindow]()
        End Sub
        Public Sub [WriteListingWindow](Optional ByVal a0 As String = Nothing)
        End Sub
        Partial Public Structure [MessageButtons]
            Public [button1] As Boolean
            Public [button2] As Boolean
            Public [button3] As Boolean
            Public [label1] As String
            Public [label2] As String
            Public [label3] As String
            Public [response1] As Integer
            Public [response2] As Integer
            Public [response3] As Integer
        End Structure
        Public Enum [PointBaseMethod]
            [None] = 0
        End Enum
    End Class

End Namespace
