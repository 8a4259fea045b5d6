' Stand-in for Siemens NX (NXOpen .NET API): NXObjectManager over the stand-in's object registry.
' Not the real product. Get returns NXObject (the real one returns TaggedObject) because the code
' calls .Name and .SetUserAttribute on its result.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Utilities

    Partial Public Class [NXObjectManager]
        ''' <summary>The live object of a tag; Nothing for Tag.Null, an unknown or a deleted tag.</summary>
        Public Shared Function [Get](ByVal objectTag As Global.NXOpen.Tag) As Global.NXOpen.NXObject
            Return TryCast(Global.NXOpen.TaggedObject.Find(objectTag), Global.NXOpen.NXObject)
        End Function
    End Class

End Namespace
