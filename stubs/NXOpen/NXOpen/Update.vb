' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Update]
        Public Sub [AddObjectsToDeleteList](ByVal a0 As Object)
        End Sub
        Public Sub [AddToDeleteList](ByVal a0 As Object)
        End Sub
        Public Sub [ClearDeleteList]()
        End Sub
        Public Sub [ClearErrorList]()
        End Sub
        Public Function [DoUpdate](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing) As Integer
            Return Nothing
        End Function
        Public Property [InterpartDelay] As Boolean
        Public Enum [Option]
            [Later] = 0
            [Now] = 1
        End Enum
    End Class

End Namespace
