' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Builder]
        Inherits Global.NXOpen.TaggedObject
        Public Function [Commit]() As Global.NXOpen.NXObject
            Return Nothing
        End Function
        Public Function [CommitFeature]() As Global.NXOpen.Features.Feature
            Return Nothing
        End Function
        Public Sub [Destroy]()
        End Sub
        Public Function [GetCommittedObjects]() As Global.NXOpen.NXObject()
            Return Nothing
        End Function
        Public Sub [ShowResults]()
        End Sub
    End Class

End Namespace
