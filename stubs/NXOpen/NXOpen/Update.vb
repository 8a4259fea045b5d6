' Stand-in for Siemens NX (NXOpen .NET API): the update manager and its delete list. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Update]
        Private ReadOnly DeleteList As New List(Of TaggedObject)

        Public Property [InterpartDelay] As Boolean

        Public Sub [AddToDeleteList](ByVal o As TaggedObject)
            If o Is Nothing Then Throw New NXException("删除对象为空")
            SyncLock DeleteList
                If Not DeleteList.Contains(o) Then DeleteList.Add(o)
            End SyncLock
        End Sub

        Public Sub [AddObjectsToDeleteList](ByVal objects As TaggedObject())
            For Each o As TaggedObject In objects
                AddToDeleteList(o)
            Next
        End Sub

        Public Sub [ClearDeleteList]()
            SyncLock DeleteList
                DeleteList.Clear()
            End SyncLock
        End Sub

        Public Sub [ClearErrorList]()
        End Sub

        ''' <summary>Deletes what the delete list holds; returns the number of errors (none here).</summary>
        Public Function [DoUpdate](ByVal markId As Session.UndoMarkId) As Integer
            Dim objects As TaggedObject()
            SyncLock DeleteList
                objects = DeleteList.ToArray()
                DeleteList.Clear()
            End SyncLock
            For Each o As TaggedObject In objects
                Delete(o)
            Next
            Return 0
        End Function

        ''' <summary>Deletes one object from its part (from the registry only when it is in no part).</summary>
        Friend Shared Sub Delete(ByVal o As TaggedObject)
            Dim n As NXObject = TryCast(o, NXObject)
            Dim p As Part = If(n IsNot Nothing, TryCast(n.OwningPart, Part), Nothing)
            If p IsNot Nothing AndAlso p IsNot n Then
                p.DeleteObject(n)
            Else
                o.Unregister()
            End If
        End Sub

        Public Enum [Option]
            [Later] = 0
            [Now] = 1
        End Enum
    End Class

End Namespace
