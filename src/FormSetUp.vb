Option Strict Off
Imports System.Runtime.InteropServices
Imports NXOpen

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSetUp
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of the sink-hole, vent-hole and vent-line colors has three TextBox fields suffixed _R,
    ''' _G and _B. Because these fields are Friend WithEvents, any Handles clause in the assembly
    ''' follows whichever control is assigned to the field, so assigning a new control moves the
    ''' event wiring with it.
    ''' </summary>
    Friend WithEvents TextBoxSinkHoleColor_G As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents LabelSinkHoleColor As Label
    Friend WithEvents LabelSelectSinkHoleColor As Label
    Friend WithEvents TextBoxSinkHoleColor_R As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label45 As Label
    ''' <summary>
    ''' Label_VentHoleColor and LabelVentHoleColor are separate fields whose names differ only by
    ''' the underscore, so an edit meant for one can silently land on the other.
    ''' </summary>
    Friend WithEvents Label_VentHoleColor As Label
    Friend WithEvents TextBoxVentHoleColor_B As TextBox
    Friend WithEvents TextBoxVentHoleColor_G As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents LabelVentHoleColor As Label
    Friend WithEvents LabelSelectVentHoleColor As Label
    Friend WithEvents TextBoxVentHoleColor_R As TextBox
    Friend WithEvents Label54 As Label
    ''' <summary>
    ''' Label_VentLineColor and LabelVentLineColor are likewise two distinct labels that differ only
    ''' by the underscore.
    ''' </summary>
    Friend WithEvents Label_VentLineColor As Label
    Friend WithEvents TextBoxVentLineColor_B As TextBox
    Friend WithEvents TextBoxVentLineColor_G As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents LabelVentLineColor As Label
    Friend WithEvents LabelSelectVentLineColor As Label
    Friend WithEvents TextBoxVentLineColor_R As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label51 As Label
    ''' <summary>
    ''' Other code in the same assembly can read these settings controls directly through their
    ''' Friend fields.
    ''' </summary>
    Friend WithEvents TextBoxSplineArcAngle As TextBox
    Friend WithEvents TextBoxArcMaxExplodeLength As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents CheckBoxUseSplineSlop As CheckBox
    Friend WithEvents CheckBox_LongTanCurveJoined As CheckBox
    Friend WithEvents TextBoxCharHeigthPercentForArcSpline As TextBox
    Friend WithEvents Label38Auto As Label
    Friend WithEvents TextBoxCharHeigthPercentForLine As TextBox
    Friend WithEvents Label1Auto As Label

    ''' <summary>
    ''' Dim at class level makes these Private to the form; both start at 0 for each new instance
    ''' and are not shared between instances.
    ''' </summary>
    Dim ThisContextMenuStrip1OpenType As Integer
    Dim ThisItemIndex As Integer
End Class
