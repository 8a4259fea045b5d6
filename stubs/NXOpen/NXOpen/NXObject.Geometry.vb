' Stand-in for Siemens NX: the hook through which transforms (UF_TRNS, UF_MODL transform entities) move an object's geometry. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [NXObject]
        ''' <summary>Stand-in only: moves the object's geometry by an affine map; False when the object has none.</summary>
        Protected Friend Overridable Function TransformBy(ByVal x As Global.NXOpen.Geom.Xf) As Boolean
            Return False
        End Function
    End Class

End Namespace
