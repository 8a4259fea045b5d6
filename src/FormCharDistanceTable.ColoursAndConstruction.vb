' Holds the form's default and active text box colours and a zoom factor that starts at 1.0,
' builds the form through InitializeComponent, and releases its components container on disposal.
Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    ' for color change
    Private LocalDefaultTextBoxBackColor As Color = Color.White
    Private LocalDefaultTextBoxForeColor As Color = System.Windows.Forms.Control.DefaultForeColor
    Private LocalDefaultControlBackColor As Color = System.Windows.Forms.Control.DefaultBackColor

    ''' <summary>
    ''' An active text box gets a pale green background but keeps the default foreground colour.
    ''' </summary>
    Private LocalActiveTextBoxBackColor As Color = Color.PaleGreen
    Private LocalActiveTextBoxForeColor As Color = System.Windows.Forms.Control.DefaultForeColor

    ' for zoom
    Private LocalZoomFactor As Single = 1.0F

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on explicit disposal, when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally, so base disposal still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
