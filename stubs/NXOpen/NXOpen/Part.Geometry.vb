' Stand-in for Siemens NX: what a part holds for the geometry calls: its WCS and its modelling tolerances. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Part]
        ' As in NX the WCS points to a coordinate system (temporary or kept): UF_CSYS_ask_wcs answers that one,
        ' so code can keep it and set it back later. The part keeps its own record of the WCS placement (the
        ' object WcsTag names, saved with the part and restored by undo).
        Private _WcsSet As CartesianCoordinateSystem

        Private Function WcsRecord() As CartesianCoordinateSystem
            Dim c = TryCast(TaggedObject.Find(WcsTag), CartesianCoordinateSystem)
            If c Is Nothing Then
                c = New CartesianCoordinateSystem()
                AddObject(c)
                WcsTag = c.Tag
            End If
            Return c
        End Function

        ''' <summary>Stand-in only: the coordinate system the WCS is set to (at first a temporary one at the absolute origin).</summary>
        Public Function WcsCsys() As CartesianCoordinateSystem
            Dim rec = WcsRecord()
            If _WcsSet Is Nothing OrElse _WcsSet.IsDeleted OrElse Not SameFrame(_WcsSet.Frame, rec.Frame) Then
                _WcsSet = New CartesianCoordinateSystem With {.Frame = rec.Frame.Clone()}
            End If
            Return _WcsSet
        End Function

        ''' <summary>Stand-in only: sets the WCS to a coordinate system.</summary>
        Public Sub SetWcsCsys(ByVal c As CartesianCoordinateSystem)
            _WcsSet = c
            WcsRecord().Frame = c.Frame.Clone()
        End Sub

        Private Shared Function SameFrame(ByVal a As Frame, ByVal b As Frame) As Boolean
            Return a.Origin.Dist(b.Origin) < 0.000000001 AndAlso a.X.Dist(b.X) < 0.000000001 AndAlso a.Y.Dist(b.Y) < 0.000000001
        End Function

        ''' <summary>Stand-in only: modelling distance tolerance (mm) and angle tolerance (degrees).</summary>
        Public Property DistanceTolerance As Double = 0.01
        Public Property AngleTolerance As Double = 0.5
    End Class

End Namespace
