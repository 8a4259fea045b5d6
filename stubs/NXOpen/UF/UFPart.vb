' Stand-in for Siemens NX (NXOpen.UF): part queries on the session's parts. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFPart]
        Public Function [AskDisplayPart]() As Global.NXOpen.Tag
            Dim p As Global.NXOpen.Part = Global.NXOpen.Session.GetSession().Parts.Display
            Return If(p Is Nothing, Global.NXOpen.Tag.Null, p.Tag)
        End Function

        Public Function [AskNumParts]() As Integer
            Return Global.NXOpen.Session.GetSession().Parts.ToArray().Length
        End Function

        ''' <summary>Part cleanup (UF_PART_cleanup): as PartCleanup with highlight turned off.</summary>
        Public Sub [Cleanup](ByVal options As Integer)
            Dim c As Global.NXOpen.PartCleanup = Global.NXOpen.Session.GetSession().NewPartCleanup
            c.TurnOffHighlighting = True
            c.DoCleanup()
            c.Dispose()
        End Sub
    End Class

End Namespace
