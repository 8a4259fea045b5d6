' Stand-in for Siemens NX (NXOpen .NET API): kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PartPreferences]
        Inherits Global.NXOpen.TaggedObject
        Private _Modeling As Global.NXOpen.Preferences.PartModeling
        Public Property [Modeling] As Global.NXOpen.Preferences.PartModeling
            Get
                If _Modeling Is Nothing Then _Modeling = New Global.NXOpen.Preferences.PartModeling()
                Return _Modeling
            End Get
            Set(value As Global.NXOpen.Preferences.PartModeling)
                _Modeling = value
            End Set
        End Property
        Private _ObjectPreferences As Global.NXOpen.Preferences.PartObject
        Public Property [ObjectPreferences] As Global.NXOpen.Preferences.PartObject
            Get
                If _ObjectPreferences Is Nothing Then _ObjectPreferences = New Global.NXOpen.Preferences.PartObject()
                Return _ObjectPreferences
            End Get
            Set(value As Global.NXOpen.Preferences.PartObject)
                _ObjectPreferences = value
            End Set
        End Property
    End Class

End Namespace
