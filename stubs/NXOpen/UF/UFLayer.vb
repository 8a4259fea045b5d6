' Stand-in for Siemens NX (NXOpen.UF): layer states of the work part (UF_LAYER_* numbers: 1 work, 2 active, 3 reference, 4 inactive; LayerManager keeps them one lower).
' Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFLayer]
        Private Shared Function Layers() As Global.NXOpen.Layer.LayerManager
            Dim p As Global.NXOpen.Part = Global.NXOpen.Session.GetSession().Parts.Work
            If p Is Nothing Then Throw New Global.NXOpen.NXException("没有工作部件")
            Return p.Layers
        End Function

        Public Sub [AskStatus](ByVal layer As Integer, ByRef status As Integer)
            If layer < 1 OrElse layer > 256 Then Throw New Global.NXOpen.NXException("图层号无效: " & layer)
            status = Layers().GetState(layer) + 1
        End Sub

        Public Sub [SetStatus](ByVal layer As Integer, ByVal status As Integer)
            Layers().SetState(layer, status - 1)
        End Sub

        Public Sub [AskWorkLayer](ByRef layer As Integer)
            layer = Layers().WorkLayer
        End Sub
    End Class

End Namespace
