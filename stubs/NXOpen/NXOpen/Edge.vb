' Stand-in for Siemens NX (NXOpen .NET API): an edge of a body (UF_solid_type, edge subtype): its curve and the faces it bounds. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Edge]
        Inherits Global.NXOpen.DisplayableObject

        ''' <summary>Stand-in only: the edge's curve in absolute coordinates.</summary>
        Public Property Geom As CurveGeom
        ''' <summary>Stand-in only: the faces the edge bounds and its body.</summary>
        Public Property FaceTags As New List(Of Tag)
        Public Property BodyTag As Tag

        Public Function GetFaces() As Face()
            Return FaceTags.Select(Function(t) TryCast(TaggedObject.Find(t), Face)).Where(Function(f) f IsNot Nothing).ToArray()
        End Function
        Public Function GetBody() As Body
            Return TryCast(TaggedObject.Find(BodyTag), Body)
        End Function

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return Global.NXOpen.UF.UFConstants.UF_solid_type
            End Get
        End Property
        Protected Friend Overrides ReadOnly Property UFSubtype As Integer
            Get
                Return 3
            End Get
        End Property

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Geom = Geom.Transformed(x)
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("edge", GeomText.CurveTokens(Geom))
            w.WriteLine("edgefaces", FaceTags.ToArray())
            w.WriteLine("edgebody", BodyTag)
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Select Case key
                Case "edge" : Geom = GeomText.ReadCurve(values, 0)
                Case "edgefaces" : FaceTags = values.Select(Function(v) r.ToTag(v)).ToList()
                Case "edgebody" : BodyTag = r.ToTag(values(0))
                Case Else : Return False
            End Select
            Return True
        End Function
    End Class

End Namespace
