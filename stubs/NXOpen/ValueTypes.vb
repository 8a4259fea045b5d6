' Stand-in for Siemens NX (NXOpen .NET API): constructors of the value types ArcText creates.
' Not NX: a plain replacement so the plug-in can be built and run without the host.
Option Strict Off

Namespace Global.NXOpen

    Partial Public Structure Point3d
        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
    End Structure

    Partial Public Structure Vector3d
        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
    End Structure

    Partial Public Class NXException
        Inherits System.Exception
    End Class


End Namespace
