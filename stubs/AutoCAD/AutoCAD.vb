' Stand-in for AutoCAD's automation interface (not AutoCAD): the types and members ArcText calls, over the plain
' text drawing of CadStandIn. CreateObject("AutoCAD.Application") finds AcadApplication by its ProgId.
Option Strict Off
Imports System.Runtime.InteropServices
Imports CadStandIn

Namespace Global.AutoCAD

    Public Enum ACAD_LWEIGHT
        ''' <summary>
        ''' This stub defines only this one lineweight member, whereas AutoCAD's enumeration defines
        ''' many more.
        ''' </summary>
        acLnWt000 = 0
    End Enum

    <ProgId("AutoCAD.Application"), Guid("9AAF0EB6-42D8-46C1-A2EF-679511B37A0D"), ComVisible(True)>
    Public Class AcadApplication
        Private _doc As AcadDocument
        ''' <summary>
        ''' In this stub the flag is only stored, whereas setting Visible in AutoCAD shows or hides
        ''' the application window.
        ''' </summary>
        Public Property Visible As Boolean

        Public ReadOnly Property ActiveDocument As AcadDocument
            Get
                If _doc Is Nothing Then _doc = New AcadDocument(Drawing.NewForProduct("AutoCAD"))
                Return _doc
            End Get
        End Property

        ''' <summary>
        ''' This stub does nothing here, whereas AutoCAD zooms the active viewport to the drawing's
        ''' extents.
        ''' </summary>
        Public Sub ZoomExtents()
        End Sub
    End Class

    Public Class AcadDocument
        Public ReadOnly Drawing As Drawing

        Public Sub New(ByVal d As Drawing)
            Drawing = d
        End Sub

        Public ReadOnly Property ModelSpace As New AcadModelSpace(Me)
        Public ReadOnly Property Layers As New AcadLayers(Me)
        Public ReadOnly Property Linetypes As New AcadLineTypes(Me)
        Public ReadOnly Property TextStyles As New AcadTextStyles(Me)
        Public ReadOnly Property Groups As New AcadGroups(Me)

        Public Property ActiveTextStyle As AcadTextStyle
            Get
                Return New AcadTextStyle(Me, Drawing.TextStyles.FindIndex(Function(t) t(0) = Drawing.ActiveTextStyle))
            End Get
            Set(value As AcadTextStyle)
                Drawing.ActiveTextStyle = value.Name
                Drawing.Changed()
            End Set
        End Property
    End Class

    Public Class AcadEntity
        Inherits Entity

        Public Sub New(ByVal kind As String)
            MyBase.New(kind)
        End Sub
    End Class

    Public Class AcadLine
        Inherits AcadEntity

        Public Sub New()
            MyBase.New("LINE")
        End Sub
    End Class

    Public Class AcadArc
        Inherits AcadEntity

        Public Sub New()
            MyBase.New("ARC")
        End Sub
    End Class

    Public Class AcadCircle
        Inherits AcadEntity

        Public Sub New()
            MyBase.New("CIRCLE")
        End Sub
    End Class

    Public Class AcadSpline
        Inherits AcadEntity

        Public Sub New()
            MyBase.New("SPLINE")
        End Sub
    End Class

    Public Class AcadText
        Inherits AcadEntity

        Public Sub New()
            MyBase.New("TEXT")
        End Sub
    End Class

    ''' <summary>An inserted block: the block file's entities placed at a point, until it is exploded.</summary>
    Public Class AcadBlockReference
        Inherits AcadEntity
        Friend Parts As List(Of Entity)

        Public Sub New()
            MyBase.New("INSERT")
        End Sub

        ''' <summary>
        ''' In this stub Explode returns nothing, whereas AutoCAD returns an array of the objects
        ''' made from the block.
        ''' </summary>
        Public Sub Explode()
            Drawing.AddExploded(Parts)
        End Sub
    End Class

    Public Class AcadModelSpace
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal d As AcadDocument)
            doc = d
        End Sub

        Public Function AddLine(ByVal startPoint() As Double, ByVal endPoint() As Double) As AcadLine
            Dim e As New AcadLine()
            e.Points.Add(Pt(startPoint)) : e.Points.Add(Pt(endPoint))
            Return doc.Drawing.Add(e)
        End Function

        Public Function AddArc(ByVal center() As Double, ByVal radius As Double, ByVal startAngle As Double, ByVal endAngle As Double) As AcadArc
            Dim e As New AcadArc()
            e.Points.Add(Pt(center)) : e.Values.AddRange({radius, startAngle, endAngle})
            Return doc.Drawing.Add(e)
        End Function

        Public Function AddCircle(ByVal center() As Double, ByVal radius As Double) As AcadCircle
            Dim e As New AcadCircle()
            e.Points.Add(Pt(center)) : e.Values.Add(radius)
            Return doc.Drawing.Add(e)
        End Function

        ''' <summary>Fit points as a flat x,y,z array, then the start and end tangents.</summary>
        Public Function AddSpline(ByVal fitPoints() As Double, ByVal startTangent() As Double, ByVal endTangent() As Double) As AcadSpline
            Dim e As New AcadSpline()
            For i = 0 To fitPoints.Length \ 3 - 1
                e.Points.Add({fitPoints(3 * i), fitPoints(3 * i + 1), fitPoints(3 * i + 2)})
            Next
            e.Points.Add(Pt(startTangent)) : e.Points.Add(Pt(endTangent))
            Return doc.Drawing.Add(e)
        End Function

        Public Function AddText(ByVal textString As String, ByVal insertionPoint() As Double, ByVal height As Double) As AcadText
            Dim e As New AcadText()
            e.Text = textString
            e.Points.Add(Pt(insertionPoint)) : e.Values.Add(height)
            Return doc.Drawing.Add(e)
        End Function

        ''' <summary>Inserts the block held in a drawing file of the stand-in's plain format.</summary>
        Public Function InsertBlock(ByVal insertionPoint() As Double, ByVal name As String, ByVal xScale As Double, ByVal yScale As Double, ByVal zScale As Double, ByVal rotation As Double) As AcadBlockReference
            Dim parts = Drawing.ReadBlock(name)
            For Each p In parts
                p.Place(insertionPoint, xScale, yScale, zScale, rotation)
            Next
            Dim e As New AcadBlockReference With {.Parts = parts, .Text = name}
            e.Points.Add(Pt(insertionPoint)) : e.Values.AddRange({xScale, yScale, zScale, rotation})
            Return doc.Drawing.Add(e)
        End Function

        Private Shared Function Pt(ByVal p() As Double) As Double()
            Return {p(0), p(1), If(p.Length > 2, p(2), 0)}
        End Function
    End Class

    Public Class AcadLayer
        Public Property Name As String
    End Class

    Public Class AcadLayers
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal d As AcadDocument)
            doc = d
        End Sub

        ''' <summary>
        ''' In this stub Add returns nothing, whereas AutoCAD's Layers.Add returns the new
        ''' AcadLayer.
        ''' </summary>
        Public Sub Add(ByVal name As String)
            doc.Drawing.AddLayer(name)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return doc.Drawing.Layers.Count
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As AcadLayer
            Return New AcadLayer With {.Name = doc.Drawing.Layers(index)}
        End Function
    End Class

    Public Class AcadLineType
        Public Property Name As String
    End Class

    Public Class AcadLineTypes
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal d As AcadDocument)
            doc = d
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return doc.Drawing.Linetypes.Count
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As AcadLineType
            Return New AcadLineType With {.Name = doc.Drawing.Linetypes(index)}
        End Function

        Public Sub Load(ByVal name As String, ByVal fileName As String)
            doc.Drawing.LoadLinetype(name, fileName)
        End Sub
    End Class

    Public Class AcadTextStyle
        Private ReadOnly doc As AcadDocument
        Private ReadOnly index As Integer

        Friend Sub New(ByVal d As AcadDocument, ByVal i As Integer)
            doc = d
            index = i
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return doc.Drawing.TextStyles(index)(0)
            End Get
        End Property

        Public Sub SetFont(ByVal typeface As String, ByVal bold As Boolean, ByVal italic As Boolean, ByVal charset As Integer, ByVal pitchAndFamily As Integer)
            doc.Drawing.TextStyles(index) = {Name, typeface, bold.ToString(), italic.ToString(), charset.ToString(), pitchAndFamily.ToString()}
            doc.Drawing.Changed()
        End Sub
    End Class

    Public Class AcadTextStyles
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal d As AcadDocument)
            doc = d
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return doc.Drawing.TextStyles.Count
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As AcadTextStyle
            Return New AcadTextStyle(doc, index)
        End Function

        Public Function Add(ByVal name As String) As AcadTextStyle
            Return New AcadTextStyle(doc, doc.Drawing.AddTextStyle(name))
        End Function
    End Class

    Public Class AcadGroup
        Private ReadOnly doc As AcadDocument
        Private ReadOnly group As EntityGroup

        Friend Sub New(ByVal d As AcadDocument, ByVal g As EntityGroup)
            doc = d
            group = g
        End Sub

        Public Sub AppendItems(ByVal objects() As AcadEntity)
            group.Items.AddRange(objects.Where(Function(o) o IsNot Nothing))
            doc.Drawing.Changed()
        End Sub
    End Class

    Public Class AcadGroups
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal d As AcadDocument)
            doc = d
        End Sub

        Public Function Add(ByVal name As String) As AcadGroup
            Return New AcadGroup(doc, doc.Drawing.AddGroup(name))
        End Function
    End Class

End Namespace
