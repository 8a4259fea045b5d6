' Stand-in for Siemens NX (NXOpen.UF): persistent handles of objects (kept in the part file). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFTag]

        ''' <summary>As NX writes it: "RM", the owning part's file name, a space and the object's id in the part.</summary>
        Public Sub [AskHandleFromTag](ByVal objectTag As Global.NXOpen.Tag, ByRef handle As String)
            Dim o As Global.NXOpen.NXObject = UFObj.Live(objectTag)
            handle = "RM" & System.IO.Path.GetFileName(If(o.OwningPart Is Nothing, "", o.OwningPart.FullPath)) & " " & o.Handle
        End Sub

        ''' <summary>The live object of a handle (the form above, or the bare id) in an open part, Tag.Null when there is none.</summary>
        Public Function [AskTagOfHandle](ByVal handle As String) As Global.NXOpen.Tag
            Dim id As String = handle.Substring(handle.LastIndexOf(" "c) + 1)
            Dim file As String = If(handle.StartsWith("RM") AndAlso handle.Contains(" "), handle.Substring(2, handle.LastIndexOf(" "c) - 2), Nothing)
            For Each p As Global.NXOpen.Part In Global.NXOpen.Session.GetSession().Parts.ToArray()
                If p.Handle = handle Then Return p.Tag
                If file IsNot Nothing AndAlso Not String.Equals(System.IO.Path.GetFileName(p.FullPath), file, StringComparison.OrdinalIgnoreCase) Then Continue For
                For Each o As Global.NXOpen.NXObject In p.Objects()
                    If o.Handle = id Then Return o.Tag
                Next
            Next
            Return Global.NXOpen.Tag.Null
        End Function
    End Class

End Namespace
