' Stand-in for Siemens NX (NXOpen .NET API): the part's views: the work view and the views saved under a name.
' Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ViewCollection]
        Inherits Global.NXOpen.TaggedObject
        Private ReadOnly Custom As New List(Of Global.NXOpen.View)

        Public ReadOnly Property [WorkView] As Global.NXOpen.View
            Get
                Return OwnerPart.ModelingViews.WorkView
            End Get
        End Property

        Public ReadOnly Property [GetCustomViews] As String()
            Get
                Return Custom.Select(Function(v) v.Name).ToArray()
            End Get
        End Property

        ''' <summary>The view of that name; throws when there is none, as NX does.</summary>
        Public Function [FindObject](ByVal name As String) As Global.NXOpen.View
            If String.Equals(name, WorkView.Name, StringComparison.OrdinalIgnoreCase) Then Return WorkView
            Dim v As Global.NXOpen.View = Custom.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If v Is Nothing Then Throw New Global.NXOpen.NXException("找不到视图: " & name)
            Return v
        End Function

        ''' <summary>Saves a copy of the view under a new name.</summary>
        Public Function [SaveAs](ByVal view As Global.NXOpen.View, ByVal name As String, ByVal cleanup As Boolean, ByVal saveAssociated As Boolean) As Global.NXOpen.View
            If Custom.Any(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase)) Then Throw New Global.NXOpen.NXException("视图已存在: " & name)
            Dim v As New Global.NXOpen.ModelingView With {.Origin = view.Origin, .Matrix = view.Matrix, .Perspective = view.Perspective}
            v.SetName(name)
            v.SetOwningPart(OwnerPart)
            Custom.Add(v)
            Return v
        End Function

        Friend Function RemoveCustom(ByVal v As Global.NXOpen.View) As Boolean
            If Not Custom.Remove(v) Then Return False
            v.Unregister()
            Return True
        End Function
    End Class

End Namespace
