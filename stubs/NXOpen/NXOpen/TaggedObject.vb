' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [TaggedObject]
        Public Function [GetItems]() As Global.NXOpen.TaggedObject()
            Return Nothing
        End Function
        Public Property [Name] As String
        Private _ScCollector As Global.NXOpen.ScCollector
        Public Property [ScCollector] As Global.NXOpen.ScCollector
            Get
                If _ScCollector Is Nothing Then _ScCollector = New Global.NXOpen.ScCollector()
                Return _ScCollector
            End Get
            Set(value As Global.NXOpen.ScCollector)
                _ScCollector = value
            End Set
        End Property
        Public Sub [SetUserAttribute](Optional ByRef a0 As Global.NXOpen.NXObject.AttributeInformation = Nothing, Optional ByVal a1 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Public Property [Tag] As Global.NXOpen.Tag
    End Class

End Namespace
