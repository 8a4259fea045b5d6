' Stand-in for Siemens NX (NXOpen .NET API): kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [SessionPreferences]
        Inherits Global.NXOpen.TaggedObject
        Private _Modeling As Global.NXOpen.Modeling
        Public Property [Modeling] As Global.NXOpen.Modeling
            Get
                If _Modeling Is Nothing Then _Modeling = New Global.NXOpen.Modeling()
                Return _Modeling
            End Get
            Set(value As Global.NXOpen.Modeling)
                _Modeling = value
            End Set
        End Property
    End Class

End Namespace
