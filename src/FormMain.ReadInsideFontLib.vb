' Loads a named built-in font into a character table: every entry is cleared, the font's curves
' are written to a temporary library file, and that file is read back through
' PrepareToReadLibFile.
Imports System.IO.Directory
Imports System.IO.File
Imports System.Security

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub ReadInsideFontLib(ByRef ThisCharLib() As Comput.UnitFontFormat, ByVal ThisInsideFontName As String)
        ' Clearing first means characters the font lacks stay marked not input, with zero counts.
        For II As Integer = 0 To TheWindowsCharUpBoundary
            ThisCharLib(II).BeInput = False
            ThisCharLib(II).NumPoint = 0
            ThisCharLib(II).NumArc = 0
            ThisCharLib(II).NumLine = 0
            ThisCharLib(II).NumSpline = 0
        Next
        Comput.MaxSplineNumber = 120
        Comput.MaxPointNumber = 1
        ModuleCreateInsideLib.ReadTheInsideCharByFontNameOnLine(ThisInsideFontName, ModuleCreateInsideLib.TheInsideCharCurveOnLine)
        ' With a negative index nothing is written or read, so the table stays cleared.
        If ModuleCreateInsideLib.TheInsideFontLibIndexOnLine >= 0 Then
            ModuleCreateInsideLib.WriteOutSideFontLib(ModuleCreateInsideLib.TheInsideTempFontLibFileName, True, 6.5, TextBoxSpaceCharWidthBy.Text, ModuleCreateInsideLib.TheInsideCharCurveOnLine)
            PrepareToReadLibFile(ThisCharLib, ModuleCreateInsideLib.TheInsideTempFontLibFileName, Comput.CharAlreadyRead1)
        End If
    End Sub

End Class
