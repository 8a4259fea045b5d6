' Stand-in for Siemens NX (NXOpen.Features): the extrude builder. Commit sweeps the section's chains along the
' direction between the limits: a closed region gives a solid (holes kept), an open chain a sheet, an open chain
' with a two-sided or symmetric offset the solid of its thickened outline. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.Features

    Partial Public Class [ExtrudeBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder

        Public Property [Section] As Global.NXOpen.Section
        Public Property [Direction] As Global.NXOpen.Direction
        Public Property [DistanceTolerance] As Double = 0.01
        Public Property [ParentFeatureInternal] As Boolean
        ''' <summary>
        ''' The argument is ignored and the body is empty in this stub, whereas in NX this call sets
        ''' whether the extrude accepts a section whose curves cross themselves.
        ''' </summary>
        Public Sub [AllowSelfIntersectingSection](ByVal allow As Boolean)
        End Sub

        Private _BooleanOperation As New Global.NXOpen.Features.BooleanOperation()
        Public ReadOnly Property [BooleanOperation] As Global.NXOpen.Features.BooleanOperation
            Get
                Return _BooleanOperation
            End Get
        End Property
        Private _Draft As New Global.NXOpen.Features.Draft()
        Public ReadOnly Property [Draft] As Global.NXOpen.Features.Draft
            Get
                Return _Draft
            End Get
        End Property
        Private _FeatureOptions As New Global.NXOpen.Features.FeatureOptions()
        Public ReadOnly Property [FeatureOptions] As Global.NXOpen.Features.FeatureOptions
            Get
                Return _FeatureOptions
            End Get
        End Property
        Private _Limits As New Global.NXOpen.Features.Limits()
        Public ReadOnly Property [Limits] As Global.NXOpen.Features.Limits
            Get
                Return _Limits
            End Get
        End Property
        Private _Offset As New Global.NXOpen.Features.Offset()
        Public ReadOnly Property [Offset] As Global.NXOpen.Features.Offset
            Get
                Return _Offset
            End Get
        End Property

        ''' <summary>The feature of the last Commit.</summary>
        Public ReadOnly Property [GetFeature] As Global.NXOpen.Features.Extrude
            Get
                Return TryCast(CommitResult, Extrude)
            End Get
        End Property

        Protected Overrides Sub Build()
            If Section Is Nothing Then Throw New NXException("拉伸没有截面")
            Dim p = BuilderPart()
            Dim tol = Math.Max(DistanceTolerance, Section.DistanceTolerance)
            Dim chains = Section.Chains()
            If chains.Count = 0 Then Throw New NXException("拉伸截面中没有曲线")
            Dim d As V3
            If Direction IsNot Nothing Then
                d = ToV3(Direction.Vector)
            Else
                d = PlaneNormal(chains, tol)
            End If
            If d.Length() = 0 Then Throw New NXException("拉伸方向为零")
            d = d.Unit()
            Dim s0 = Value(Limits.StartExtend.Value.RightHandSide)
            Dim s1 = Value(Limits.EndExtend.Value.RightHandSide)
            If Math.Abs(s1 - s0) < 0.0000001 Then Throw New NXException("拉伸的开始和结束距离相同")
            Dim bodies As New List(Of Body)
            Dim sheet = FeatureOptions.BodyType = Global.NXOpen.GeometricUtilities.FeatureOptions.BodyStyle.Sheet
            Dim a0 = 0.0, a1 = 0.0
            Select Case Offset.Option
                Case Global.NXOpen.GeometricUtilities.Type.TwoSidedOffset
                    a0 = Value(Offset.StartOffset.RightHandSide) : a1 = Value(Offset.EndOffset.RightHandSide)
                Case Global.NXOpen.GeometricUtilities.Type.SymmetricOffset
                    a0 = Value(Offset.EndOffset.RightHandSide) : a1 = a0
                Case Global.NXOpen.GeometricUtilities.Type.TwoSided
                    a0 = Value(Offset.StartOffset.RightHandSide) : a1 = Value(Offset.EndOffset.RightHandSide)
            End Select
            Dim closed As New List(Of SectionChain)
            For Each c In chains
                If c.Closed AndAlso Not sheet Then
                    closed.Add(c)
                ElseIf Not c.Closed AndAlso (Math.Abs(a0) + Math.Abs(a1)) > 0 Then
                    closed.Add(OffsetOutline(c, d, a0, a1, tol))
                Else
                    bodies.Add(ExtrudeSheet(p, c, d, s0, s1))
                End If
            Next
            For Each kv In Regions(closed, d, tol)
                bodies.Add(ExtrudeRegion(p, kv.Key, kv.Value, d, s0, s1, tol))
            Next
            Dim f = NewFeature(Of Extrude)("EXTRUDE", bodies, Nothing)
            CommitResult = f
            CommittedList.Add(f)
        End Sub

        ''' <summary>The normal of the plane the chains lie in (Z when they are straight).</summary>
        Private Shared Function PlaneNormal(ByVal chains As List(Of SectionChain), ByVal tol As Double) As V3
            Dim pts = chains.SelectMany(Function(c) c.Polygon(tol)).ToList()
            Dim n As New V3()
            For i = 0 To pts.Count - 1
                n = n + pts(i).Cross(pts((i + 1) Mod pts.Count))
            Next
            If n.Length() < 0.000000001 Then Return New V3(0, 0, 1)
            Return n.Unit()
        End Function
    End Class

End Namespace
