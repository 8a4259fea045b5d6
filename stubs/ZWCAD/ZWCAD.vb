' Stand-in for ZWCAD: compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.ZWCAD

    Public Enum [ZCAD_LWEIGHT]
        [zcLnWt000] = 0
    End Enum

    Partial Public Class [ZcadApplication]
        Private _ActiveDocument As Global.ZWCAD.ZcadDocument
        Public Property [ActiveDocument] As Global.ZWCAD.ZcadDocument
            Get
                If _ActiveDocument Is Nothing Then _ActiveDocument = New Global.ZWCAD.ZcadDocument()
                Return _ActiveDocument
            End Get
            Set(value As Global.ZWCAD.ZcadDocument)
                _ActiveDocument = value
            End Set
        End Property
        Public Property [Visible] As Boolean
        Public Sub [ZoomExtents]()
        End Sub
    End Class

    Partial Public Class [ZcadArc]
        Inherits Global.ZWCAD.ZcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [color] As Integer
    End Class

    Partial Public Class [ZcadBlockReference]
        Inherits Global.ZWCAD.ZcadEntity
        Public Sub [Delete]()
        End Sub
        Public Sub [Explode]()
        End Sub
    End Class

    Partial Public Class [ZcadCircle]
        Inherits Global.ZWCAD.ZcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [color] As Integer
    End Class

    Partial Public Class [ZcadDocument]
        Public Property [ActiveTextStyle] As Global.ZWCAD.ZcadTextStyle
        Private _Groups As Global.ZWCAD.ZcadGroups
        Public Property [Groups] As Global.ZWCAD.ZcadGroups
            Get
                If _Groups Is Nothing Then _Groups = New Global.ZWCAD.ZcadGroups()
                Return _Groups
            End Get
            Set(value As Global.ZWCAD.ZcadGroups)
                _Groups = value
            End Set
        End Property
        Private _Layers As Global.ZWCAD.ZcadLayers
        Public Property [Layers] As Global.ZWCAD.ZcadLayers
            Get
                If _Layers Is Nothing Then _Layers = New Global.ZWCAD.ZcadLayers()
                Return _Layers
            End Get
            Set(value As Global.ZWCAD.ZcadLayers)
                _Layers = value
            End Set
        End Property
        Private _Linetypes As Global.ZWCAD.ZcadLineTypes
        Public Property [Linetypes] As Global.ZWCAD.ZcadLineTypes
            Get
                If _Linetypes Is Nothing Then _Linetypes = New Global.ZWCAD.ZcadLineTypes()
                Return _Linetypes
            End Get
            Set(value As Global.ZWCAD.ZcadLineTypes)
                _Linetypes = value
            End Set
        End Property
        Private _ModelSpace As Global.ZWCAD.ZcadModelSpace
        Public Property [ModelSpace] As Global.ZWCAD.ZcadModelSpace
            Get
                If _ModelSpace Is Nothing Then _ModelSpace = New Global.ZWCAD.ZcadModelSpace()
                Return _ModelSpace
            End Get
            Set(value As Global.ZWCAD.ZcadModelSpace)
                _ModelSpace = value
            End Set
        End Property
        Private _TextStyles As Global.ZWCAD.ZcadTextStyles
        Public Property [TextStyles] As Global.ZWCAD.ZcadTextStyles
            Get
                If _TextStyles Is Nothing Then _TextStyles = New Global.ZWCAD.ZcadTextStyles()
                Return _TextStyles
            End Get
            Set(value As Global.ZWCAD.ZcadTextStyles)
                _TextStyles = value
            End Set
        End Property
    End Class

    Partial Public Class [ZcadGroup]
        Public Sub [AppendItems](Optional ByRef a0 As Object = Nothing)
        End Sub
    End Class

    Partial Public Class [ZcadGroups]
        Public Function [Add](Optional ByVal a0 As String = Nothing) As Global.ZWCAD.ZcadGroup
            Return Nothing
        End Function
    End Class

    Partial Public Class [ZcadLayer]
        Public Property [Name] As Object
    End Class

    Partial Public Class [ZcadLayers]
        Public Sub [Add](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Property [Count] As Integer
        Public Function [Item](Optional ByRef a0 As Integer = Nothing) As Global.ZWCAD.ZcadLayer
            Return Nothing
        End Function
    End Class

    Partial Public Class [ZcadLine]
        Inherits Global.ZWCAD.ZcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [Lineweight] As Global.ZWCAD.ZCAD_LWEIGHT
        Public Property [color] As Integer
    End Class

    Partial Public Class [ZcadLineType]
        Public Property [Name] As Object
    End Class

    Partial Public Class [ZcadLineTypes]
        Public Property [Count] As Integer
        Public Function [Item](Optional ByRef a0 As Integer = Nothing) As Global.ZWCAD.ZcadLineType
            Return Nothing
        End Function
        Public Sub [Load](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
    End Class

    Partial Public Class [ZcadModelSpace]
        Public Function [AddArc](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double = Nothing) As Global.ZWCAD.ZcadArc
            Return Nothing
        End Function
        Public Function [AddCircle](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double = Nothing) As Global.ZWCAD.ZcadCircle
            Return Nothing
        End Function
        Public Function [AddLine](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing) As Global.ZWCAD.ZcadLine
            Return Nothing
        End Function
        Public Function [AddSpline](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing) As Global.ZWCAD.ZcadSpline
            Return Nothing
        End Function
        Public Function [AddText](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByVal a2 As Double = Nothing) As Global.ZWCAD.ZcadText
            Return Nothing
        End Function
        Public Function [InsertBlock](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As String = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByVal a4 As Double = Nothing, Optional ByVal a5 As Double = Nothing) As Global.ZWCAD.ZcadBlockReference
            Return Nothing
        End Function
    End Class

    Partial Public Class [ZcadSpline]
        Inherits Global.ZWCAD.ZcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [color] As Integer
    End Class

    Partial Public Class [ZcadText]
        Inherits Global.ZWCAD.ZcadEntity
        Public Property [ScaleFactor] As Double
    End Class

    Partial Public Class [ZcadTextStyle]
        Public Property [Name] As Object
        Public Sub [SetFont](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As Boolean = Nothing, Optional ByRef a2 As Boolean = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [ZcadTextStyles]
        Public Function [Add](Optional ByVal a0 As String = Nothing) As Global.ZWCAD.ZcadTextStyle
            Return Nothing
        End Function
        Public Property [Count] As Integer
        Public Function [Item](Optional ByRef a0 As Integer = Nothing) As Global.ZWCAD.ZcadTextStyle
            Return Nothing
        End Function
    End Class

    Partial Public Class [ZcadEntity]
    End Class

End Namespace
