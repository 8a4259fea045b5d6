' Stand-in for Siemens NX (NXOpen.UF): persistent handles of objects (kept in the part file). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFTag]

        Public Sub [AskHandleFromTag](ByVal objectTag As Global.NXOpen.Tag, ByRef handle As String)
            handle = UFObj.Live(objectTag).Handle
        End Sub

        ''' <summary>The live object of a handle in an open part, Tag.Null when there is none.</summary>
        Public Function [AskTagOfHandle](ByVal handle As String) As Global.NXOpen.Tag
            For Each p As Global.NXOpen.Part In Global.NXOpen.Session.GetSession().Parts.ToArray()
                If p.Handle = handle Then Return p.Tag
                For Each o As Global.NXOpen.NXObject In p.Objects()
                    If o.Handle = handle Then Return o.Tag
                Next
            Next
            Return Global.NXOpen.Tag.Null
        End Function
    End Class

End Namespace
