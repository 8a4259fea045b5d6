' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PartCleanup]
        Inherits Global.NXOpen.TaggedObject
        Public Property [CleanupCAMObjects] As Boolean
        Public Property [CleanupDraftingObjects] As Boolean
        Public Property [CleanupFeatureData] As Boolean
        Public Property [DeleteBrokenInterpartLinks] As Boolean
        Public Property [DeleteUnusedExpressions] As Boolean
        Public Property [DeleteUnusedObjects] As Boolean
        Public Sub [Dispose]()
        End Sub
        Public Function [DoCleanup]() As Integer
            Return Nothing
        End Function
        Public Property [GroupsToDelete] As Global.NXOpen.PartCleanup.DeleteGroups
        Public Property [PartsToCleanup] As Global.NXOpen.PartCleanup.CleanupParts
        Public Property [TurnOffHighlighting] As Boolean
        Public Enum [CleanupParts]
            [CleanCurrentDisplay] = 0
        End Enum
        Public Enum [DeleteGroups]
            [All] = 0
            [AllTempGroups] = 1
            [Backplot] = 2
            [Empty] = 3
            [EmptySet] = 4
            [GroupsEmpty] = 5
            [MarkedEmptyGroups] = 6
        End Enum
    End Class

End Namespace
