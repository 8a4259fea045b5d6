' Stand-in for Siemens NX (NXOpen.UF): numbered CAM parameters, kept on the CAM object. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFParam]
        Private Shared Function Holder(ByVal t As Global.NXOpen.Tag) As Global.NXOpen.CAM.CAMObject
            Dim o = TryCast(Global.NXOpen.TaggedObject.Find(t), Global.NXOpen.CAM.CAMObject)
            If o Is Nothing Then Throw New Global.NXOpen.NXException("不是 CAM 对象: " & CInt(t))
            Return o
        End Function
        Public Sub [AskDoubleValue](ByVal obj As Global.NXOpen.Tag, ByVal param As Integer, ByRef value As Double)
            ' A parameter never set answers 0, the stand-in's inherited default.
            Dim v As Double
            Holder(obj).UfParams.TryGetValue(param, v)
            value = v
        End Sub
        Public Sub [SetDoubleValue](ByVal obj As Global.NXOpen.Tag, ByVal param As Integer, ByVal value As Double)
            Holder(obj).UfParams(param) = value
        End Sub
        Public Sub [SetIntValue](ByVal obj As Global.NXOpen.Tag, ByVal param As Integer, ByVal value As Integer)
            Holder(obj).UfParams(param) = value
        End Sub
    End Class

End Namespace
