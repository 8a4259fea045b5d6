' Stand-in for AutoCAD: compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.AutoCAD

    Public Enum [ACAD_LWEIGHT]
        [acLnWt000] = 0
    End Enum

    Partial Public Class [AcadApplication]
        Private _ActiveDocument As Global.AutoCAD.AcadDocument
        Public Property [ActiveDocument] As Global.AutoCAD.AcadDocument
            Get
                If _ActiveDocument Is Nothing Then _ActiveDocument = New Global.AutoCAD.AcadDocument()
                Return _ActiveDocument
            End Get
            Set(value As Global.AutoCAD.AcadDocument)
                _ActiveDocument = value
            End Set
        End Property
        Public Property [Visible] As Boolean
        Public Sub [ZoomExtents]()
        End Sub
    End Class

    Partial Public Class [AcadArc]
        Inherits Global.AutoCAD.AcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [color] As Integer
    End Class

    Partial Public Class [AcadBlockReference]
        Inherits Global.AutoCAD.AcadEntity
        Public Sub [Delete]()
        End Sub
        Public Sub [Explode]()
        End Sub
    End Class

    Partial Public Class [AcadCircle]
        Inherits Global.AutoCAD.AcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [color] As Integer
    End Class

    Partial Public Class [AcadDocument]
        Public Property [ActiveTextStyle] As Global.AutoCAD.AcadTextStyle
        Private _Groups As Global.AutoCAD.AcadGroups
        Public Property [Groups] As Global.AutoCAD.AcadGroups
            Get
                If _Groups Is Nothing Then _Groups = New Global.AutoCAD.AcadGroups()
                Return _Groups
            End Get
            Set(value As Global.AutoCAD.AcadGroups)
                _Groups = value
            End Set
        End Property
        Private _Layers As Global.AutoCAD.AcadLayers
        Public Property [Layers] As Global.AutoCAD.AcadLayers
            Get
                If _Layers Is Nothing Then _Layers = New Global.AutoCAD.AcadLayers()
                Return _Layers
            End Get
            Set(value As Global.AutoCAD.AcadLayers)
                _Layers = value
            End Set
        End Property
        Private _Linetypes As Global.AutoCAD.AcadLineTypes
        Public Property [Linetypes] As Global.AutoCAD.AcadLineTypes
            Get
                If _Linetypes Is Nothing Then _Linetypes = New Global.AutoCAD.AcadLineTypes()
                Return _Linetypes
            End Get
            Set(value As Global.AutoCAD.AcadLineTypes)
                _Linetypes = value
            End Set
        End Property
        Private _ModelSpace As Global.AutoCAD.AcadModelSpace
        Public Property [ModelSpace] As Global.AutoCAD.AcadModelSpace
            Get
                If _ModelSpace Is Nothing Then _ModelSpace = New Global.AutoCAD.AcadModelSpace()
                Return _ModelSpace
            End Get
            Set(value As Global.AutoCAD.AcadModelSpace)
                _ModelSpace = value
            End Set
        End Property
        Private _TextStyles As Global.AutoCAD.AcadTextStyles
        Public Property [TextStyles] As Global.AutoCAD.AcadTextStyles
            Get
                If _TextStyles Is Nothing Then _TextStyles = New Global.AutoCAD.AcadTextStyles()
                Return _TextStyles
            End Get
            Set(value As Global.AutoCAD.AcadTextStyles)
                _TextStyles = value
            End Set
        End Property
    End Class

    Partial Public Class [AcadGroup]
        Public Sub [AppendItems](Optional ByRef a0 As Object = Nothing)
        End Sub
    End Class

    Partial Public Class [AcadGroups]
        Public Function [Add](Optional ByVal a0 As String = Nothing) As Global.AutoCAD.AcadGroup
            Return Nothing
        End Function
    End Class

    Partial Public Class [AcadLayer]
        Public Property [Name] As Object
    End Class

    Partial Public Class [AcadLayers]
        Public Sub [Add](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Property [Count] As Integer
        Public Function [Item](Optional ByRef a0 As Integer = Nothing) As Global.AutoCAD.AcadLayer
            Return Nothing
        End Function
    End Class

    Partial Public Class [AcadLine]
        Inherits Global.AutoCAD.AcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [Lineweight] As Global.AutoCAD.ACAD_LWEIGHT
        Public Property [color] As Integer
    End Class

    Partial Public Class [AcadLineType]
        Public Property [Name] As Object
    End Class

    Partial Public Class [AcadLineTypes]
        Public Property [Count] As Integer
        Public Function [Item](Optional ByRef a0 As Integer = Nothing) As Global.AutoCAD.AcadLineType
            Return Nothing
        End Function
        Public Sub [Load](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
    End Class

    Partial Public Class [AcadModelSpace]
        Public Function [AddArc](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double = Nothing) As Global.AutoCAD.AcadArc
            Return Nothing
        End Function
        Public Function [AddCircle](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double = Nothing) As Global.AutoCAD.AcadCircle
            Return Nothing
        End Function
        Public Function [AddLine](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing) As Global.AutoCAD.AcadLine
            Return Nothing
        End Function
        Public Function [AddSpline](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing) As Global.AutoCAD.AcadSpline
            Return Nothing
        End Function
        Public Function [AddText](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByVal a2 As Double = Nothing) As Global.AutoCAD.AcadText
            Return Nothing
        End Function
        Public Function [InsertBlock](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As String = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByVal a4 As Double = Nothing, Optional ByVal a5 As Double = Nothing) As Global.AutoCAD.AcadBlockReference
            Return Nothing
        End Function
    End Class

    Partial Public Class [AcadSpline]
        Inherits Global.AutoCAD.AcadEntity
        Public Property [Layer] As String
        Public Property [Linetype] As String
        Public Property [LinetypeScale] As Double
        Public Property [color] As Integer
    End Class

    Partial Public Class [AcadText]
        Inherits Global.AutoCAD.AcadEntity
        Public Property [ScaleFactor] As Double
    End Class

    Partial Public Class [AcadTextStyle]
        Public Property [Name] As Object
        Public Sub [SetFont](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As Boolean = Nothing, Optional ByRef a2 As Boolean = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [AcadTextStyles]
        Public Function [Add](Optional ByVal a0 As String = Nothing) As Global.AutoCAD.AcadTextStyle
            Return Nothing
        End Function
        Public Property [Count] As Integer
        Public Function [Item](Optional ByRef a0 As Integer = Nothing) As Global.AutoCAD.AcadTextStyle
            Return Nothing
        End Function
    End Class

    Partial Public Class [AcadEntity]
    End Class

End Namespace
