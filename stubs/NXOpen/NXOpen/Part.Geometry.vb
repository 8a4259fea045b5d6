' Stand-in for Siemens NX: what a part holds for the geometry calls: its WCS (a coordinate system object in the part) and its modelling tolerances. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Part]
        ''' <summary>Stand-in only: the WCS, made at the absolute origin the first time it is asked for.</summary>
        Public Function WcsCsys() As CartesianCoordinateSystem
            Dim c = TryCast(TaggedObject.Find(WcsTag), CartesianCoordinateSystem)
            If c Is Nothing Then
                c = New CartesianCoordinateSystem()
                AddObject(c)
                WcsTag = c.Tag
            End If
            Return c
        End Function

        ''' <summary>Stand-in only: modelling distance tolerance (mm) and angle tolerance (degrees).</summary>
        Public Property DistanceTolerance As Double = 0.01
        Public Property AngleTolerance As Double = 0.5
    End Class

End Namespace
