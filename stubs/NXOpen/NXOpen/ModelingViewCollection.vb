' Stand-in for Siemens NX (NXOpen .NET API): the part's modeling views (its work view). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ModelingViewCollection]
        Inherits Global.NXOpen.TaggedObject
        Private _WorkView As Global.NXOpen.ModelingView
        Public ReadOnly Property [WorkView] As Global.NXOpen.ModelingView
            Get
                If _WorkView Is Nothing Then
                    _WorkView = New Global.NXOpen.ModelingView()
                    _WorkView.SetName("TFR-TRI")
                    _WorkView.SetOwningPart(OwnerPart)
                End If
                Return _WorkView
            End Get
        End Property
    End Class

End Namespace
