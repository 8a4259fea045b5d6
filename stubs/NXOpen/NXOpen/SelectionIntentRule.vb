' Stand-in for Siemens NX (NXOpen .NET API): selection intent rules; each keeps the objects it was made from. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [SelectionIntentRule]
        Inherits Global.NXOpen.TaggedObject

        ''' <summary>Stand-in only: the objects the rule was made from (curves, edges, points, faces or bodies).</summary>
        Friend ReadOnly Items As New List(Of TaggedObject)

        Friend Sub New()
        End Sub
        Friend Sub New(ByVal objs As IEnumerable)
            If objs Is Nothing Then Return
            For Each o As Object In objs
                Dim t = TryCast(o, TaggedObject)
                If t IsNot Nothing AndAlso Not Items.Contains(t) Then Items.Add(t)
            Next
        End Sub

        ''' <summary>Stand-in only: the live objects the rule selects.</summary>
        Friend Overridable Function Objects() As List(Of NXObject)
            Return Items.OfType(Of NXObject)().Where(Function(o) Not o.IsDeleted).ToList()
        End Function
    End Class

End Namespace
