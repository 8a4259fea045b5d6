' Stand-in for Siemens NX (NXOpen.UF): views of the work part, kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFView]
        Public Sub [AskWorkView](ByRef view As Global.NXOpen.Tag)
            Dim p As Global.NXOpen.Part = Global.NXOpen.Session.GetSession().Parts.Work
            If p Is Nothing Then Throw New Global.NXOpen.NXException("没有工作部件")
            view = p.ModelingViews.WorkView.Tag
        End Sub

        ''' <summary>Deletes a saved (custom) view; the work view cannot be deleted.</summary>
        Public Sub [Delete](ByVal view As Global.NXOpen.Tag)
            Dim v As Global.NXOpen.View = TryCast(UFObj.Live(view), Global.NXOpen.View)
            Dim p As Global.NXOpen.Part = Global.NXOpen.Session.GetSession().Parts.Work
            If v Is Nothing OrElse p Is Nothing OrElse Not p.Views.RemoveCustom(v) Then Throw New Global.NXOpen.NXException("不能删除视图: " & CInt(view))
        End Sub
    End Class

End Namespace
