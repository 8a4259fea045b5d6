' Declares the controls and private state fields of a Windows Forms window as a partial class.
' Each control is a Friend WithEvents field, so any Handles clause naming it attaches to whatever
' instance is currently assigned to that field. Assigning a new control to the field moves those
' handlers onto the new instance.
Imports System.Runtime.InteropServices
Imports NXOpen
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The numbered controls are separate fields rather than an array, so code that picks one by
    ''' its number has to name each field explicitly.
    ''' </summary>
    Friend WithEvents TextBox_28 As TextBox
    Friend WithEvents TextBox_29 As TextBox
    Friend WithEvents TextBox_30 As TextBox
    Friend WithEvents TextBoxComboChar_29 As TextBox
    Friend WithEvents TextBoxComboChar_28 As TextBox
    Friend WithEvents TextBoxComboChar_27 As TextBox
    Friend WithEvents TextBoxComboChar_26 As TextBox
    Friend WithEvents TextBoxComboChar_25 As TextBox
    Friend WithEvents TextBoxComboChar_24 As TextBox
    Friend WithEvents TextBoxComboChar_23 As TextBox
    ''' <summary>
    ''' Both check boxes are independent controls, and nothing in these declarations links their
    ''' checked states.
    ''' </summary>
    Friend WithEvents CheckBox_0W1 As CheckBox
    Friend WithEvents CheckBox_0W2 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents LabelZoomLarge As Label
    Friend WithEvents LabelZoomIni As Label
    Friend WithEvents LabelZoomSmall As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_Ref1 As TextBox
    Friend WithEvents TextBox_Ref2 As TextBox
    ''' <summary>
    ''' The thirty-two fields TextBoxShowChar_0 to TextBoxShowChar_31 are declared in descending
    ''' order. The order of field declarations has no effect on tab order or on screen position.
    ''' </summary>
    Friend WithEvents TextBoxShowChar_31 As TextBox
    Friend WithEvents TextBoxShowChar_30 As TextBox
    Friend WithEvents TextBoxShowChar_29 As TextBox
    Friend WithEvents TextBoxShowChar_28 As TextBox
    Friend WithEvents TextBoxShowChar_27 As TextBox
    Friend WithEvents TextBoxShowChar_26 As TextBox
    Friend WithEvents TextBoxShowChar_25 As TextBox
    Friend WithEvents TextBoxShowChar_24 As TextBox
    Friend WithEvents TextBoxShowChar_23 As TextBox
    Friend WithEvents TextBoxShowChar_22 As TextBox
    Friend WithEvents TextBoxShowChar_21 As TextBox
    Friend WithEvents TextBoxShowChar_20 As TextBox
    Friend WithEvents TextBoxShowChar_19 As TextBox
    Friend WithEvents TextBoxShowChar_18 As TextBox
    Friend WithEvents TextBoxShowChar_17 As TextBox
    Friend WithEvents TextBoxShowChar_16 As TextBox
    Friend WithEvents TextBoxShowChar_15 As TextBox
    Friend WithEvents TextBoxShowChar_14 As TextBox
    Friend WithEvents TextBoxShowChar_13 As TextBox
    Friend WithEvents TextBoxShowChar_12 As TextBox
    Friend WithEvents TextBoxShowChar_11 As TextBox
    Friend WithEvents TextBoxShowChar_10 As TextBox
    Friend WithEvents TextBoxShowChar_9 As TextBox
    Friend WithEvents TextBoxShowChar_8 As TextBox
    Friend WithEvents TextBoxShowChar_7 As TextBox
    Friend WithEvents TextBoxShowChar_6 As TextBox
    Friend WithEvents TextBoxShowChar_5 As TextBox
    Friend WithEvents TextBoxShowChar_4 As TextBox
    Friend WithEvents TextBoxShowChar_3 As TextBox
    Friend WithEvents TextBoxShowChar_2 As TextBox
    Friend WithEvents TextBoxShowChar_1 As TextBox
    Friend WithEvents TextBoxShowChar_0 As TextBox
    Friend WithEvents LabelZeroView As Label

    ''' <summary>
    ''' Both arrays stay Nothing until assigned, so indexing or reading Length before an assignment
    ''' throws.
    ''' </summary>
    Private LocalStrLine() As String

    Private LocalLineCharIndex() As Integer

    ''' <summary>
    ''' These Integer fields start at 0 when the form is constructed, so 0 is also their value
    ''' before anything sets them.
    ''' </summary>
    Private LocalLineIndex As Integer

    Private LocalNowLineIndex As Integer

    Private LocalLastHscrollValue As Integer

    Private LocalTopForBigFont As Integer

    ''' <summary>
    ''' Although it is typed as String, this field starts as Nothing rather than as an empty string.
    ''' </summary>
    Private ThisSrLineHasTwoSpace As String
End Class
