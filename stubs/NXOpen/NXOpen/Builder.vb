' Stand-in for Siemens NX (NXOpen .NET API): the builder base. A builder keeps what is set on it; Commit
' makes its result (a feature and the objects it stands for) in the part. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Builder]
        Inherits Global.NXOpen.TaggedObject

        ''' <summary>Stand-in only: what the last Commit made: the object Commit returns, and the committed objects.</summary>
        Protected CommitResult As NXObject
        Protected ReadOnly CommittedList As New List(Of NXObject)
        Friend Destroyed As Boolean
        ''' <summary>Stand-in only: the object whose parameters the builder holds (a CAM object), Nothing for a feature builder.</summary>
        Friend Target As NXObject

        ''' <summary>Stand-in only: the work of Commit; sets CommitResult and CommittedList.</summary>
        Protected Overridable Sub Build()
            Dim cam = TryCast(Target, Global.NXOpen.CAM.CAMObject)
            If cam IsNot Nothing Then
                cam.BuilderCommitted(Me)
                CommitResult = cam
                CommittedList.Add(cam)
            End If
        End Sub

        ''' <summary>Stand-in only: the part the builder works in (the part that made it, else the work part).</summary>
        Protected Function BuilderPart() As Part
            If OwnerPart IsNot Nothing Then Return OwnerPart
            Return Global.NXOpen.Geom.WorkPart()
        End Function

        Public Function [Commit]() As Global.NXOpen.NXObject
            If Destroyed Then Throw New NXException("构建器已被销毁")
            CommitResult = Nothing
            CommittedList.Clear()
            Build()
            Return CommitResult
        End Function
        Public Function [CommitFeature]() As Global.NXOpen.Features.Feature
            Return TryCast(Commit(), Global.NXOpen.Features.Feature)
        End Function
        Public Sub [Destroy]()
            Destroyed = True
        End Sub
        Public Function [GetCommittedObjects]() As Global.NXOpen.NXObject()
            Return CommittedList.ToArray()
        End Function
        Public Sub [ShowResults]()
        End Sub
    End Class

End Namespace
