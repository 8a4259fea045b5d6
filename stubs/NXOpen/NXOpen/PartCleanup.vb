' Stand-in for Siemens NX (NXOpen .NET API): part cleanup on the display part. Not the real product.
' Of the group options the stand-in deletes only groups left empty, never a group holding objects.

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
        Private _GroupsToDelete As DeleteGroups
        Private GroupsToDeleteSet As Boolean
        Public Property [GroupsToDelete] As Global.NXOpen.PartCleanup.DeleteGroups
            Get
                Return _GroupsToDelete
            End Get
            Set(value As Global.NXOpen.PartCleanup.DeleteGroups)
                _GroupsToDelete = value
                GroupsToDeleteSet = True
            End Set
        End Property
        Public Property [PartsToCleanup] As Global.NXOpen.PartCleanup.CleanupParts
        Public Property [TurnOffHighlighting] As Boolean

        ''' <summary>
        ''' Only a set GroupsToDelete and TurnOffHighlighting take effect here; CleanupCAMObjects,
        ''' CleanupDraftingObjects, CleanupFeatureData, DeleteBrokenInterpartLinks,
        ''' DeleteUnusedExpressions, DeleteUnusedObjects and PartsToCleanup are kept but never read,
        ''' while NX carries out the chosen cleanups.
        ''' </summary>
        Public Function [DoCleanup]() As Integer
            Dim p As Part = Session.GetSession().Parts.Display
            If p Is Nothing Then Return 0
            For Each o As NXObject In p.Objects()
                Dim g As Group = TryCast(o, Group)
                If g IsNot Nothing AndAlso GroupsToDeleteSet AndAlso g.Members().Length = 0 Then
                    p.DeleteObject(g)
                ElseIf TurnOffHighlighting AndAlso TypeOf o Is DisplayableObject Then
                    CType(o, DisplayableObject).Unhighlight()
                End If
            Next
            Return 0
        End Function

        Public Sub [Dispose]()
            Unregister()
        End Sub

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
