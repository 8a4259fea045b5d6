' Holds the form's per-slot controls and values and its public curve settings; the constructor
' builds the designer controls and Dispose releases them.
Imports System.Drawing.Drawing2D


Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Dim LocalTextBox_Radius(15) As TextBox
    Dim LocalCheckBox(15) As CheckBox
    ''' <summary>
    ''' Each array has 16 elements, indices 0 to 15, one per slot.
    ''' </summary>
    Dim LocalAirHoleRadiusDim(15) As Double
    Dim LocalAirHoleCheckOutDim(15) As Boolean


    ''' <summary>
    ''' Three elements, indices 0 to 2.
    ''' </summary>
    Dim LocalRotCenPt(2) As Double
    Public LocalAddCurveIndex As Integer = -1
    Public CurveDivPointIndex As Integer = 10
    Public TheVentHoleCurveBaseName As String = ""
    Public TheVentLineCurveBaseName As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
