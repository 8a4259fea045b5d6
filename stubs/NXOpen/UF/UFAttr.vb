' Stand-in for Siemens NX (NXOpen.UF): string attributes through the object's attribute store. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFAttr]
        Public Sub [SetStringUserAttribute](ByVal objectTag As Global.NXOpen.Tag, ByVal title As String, ByVal index As Integer, ByVal value As String, ByVal updateNow As Boolean)
            Dim info As New Global.NXOpen.NXObject.AttributeInformation With {.Title = title, .Type = Global.NXOpen.NXObject.AttributeType.String, .StringValue = value}
            UFObj.Live(objectTag).SetUserAttribute(info, Global.NXOpen.Update.Option.Now)
        End Sub
    End Class

End Namespace
