' Stand-in for Siemens NX: Session.ExecuteGrip runs the stand-in's replacement of the GRIP program the file
' name names (stubs/NXOpen/Grip); a program with no replacement fails as NX does when the file is missing. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Session]
        Public Sub [ExecuteGrip](ByVal program As String, Optional ByVal args As Object = Nothing)
            Global.NXOpen.Grip.GripPrograms.Run(program, args)
        End Sub
    End Class

End Namespace
