' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PartCollection]
        Inherits Global.NXOpen.TaggedObject
        Private _BaseDisplay As Global.NXOpen.BasePart
        Public Property [BaseDisplay] As Global.NXOpen.BasePart
            Get
                If _BaseDisplay Is Nothing Then _BaseDisplay = New Global.NXOpen.BasePart()
                Return _BaseDisplay
            End Get
            Set(value As Global.NXOpen.BasePart)
                _BaseDisplay = value
            End Set
        End Property
        Private _BaseWork As Global.NXOpen.BasePart
        Public Property [BaseWork] As Global.NXOpen.BasePart
            Get
                If _BaseWork Is Nothing Then _BaseWork = New Global.NXOpen.BasePart()
                Return _BaseWork
            End Get
            Set(value As Global.NXOpen.BasePart)
                _BaseWork = value
            End Set
        End Property
        Private _Display As Global.NXOpen.Part
        Public Property [Display] As Global.NXOpen.Part
            Get
                If _Display Is Nothing Then _Display = New Global.NXOpen.Part()
                Return _Display
            End Get
            Set(value As Global.NXOpen.Part)
                _Display = value
            End Set
        End Property
        Private _Work As Global.NXOpen.Part
        Public Property [Work] As Global.NXOpen.Part
            Get
                If _Work Is Nothing Then _Work = New Global.NXOpen.Part()
                Return _Work
            End Get
            Set(value As Global.NXOpen.Part)
                _Work = value
            End Set
        End Property
    End Class

End Namespace
