' Stand-in for NX: what an object that makes curves (a feature, a projection group) answers to UF_CURVE_ask_feature_curves.

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom
    ''' <summary>Implemented by stand-in features whose results are curves.</summary>
    Public Interface IHasCurves
        Function CurveTags() As Tag()
    End Interface
End Namespace
