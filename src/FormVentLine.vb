' Declares the controls of a Windows Form as fields: labels, five radio buttons, several buttons
' and check boxes, and a layout panel. It also declares two public array fields that other code in
' the form can share.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the form's other partial code bind to these controls
    ''' through Handles clauses, and Friend makes the controls visible anywhere in the assembly.
    ''' </summary>
    Friend WithEvents Label_In_Long As System.Windows.Forms.Label
    Friend WithEvents Label_Out_Long As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel8 As FlowLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents Rdb_NoHole As RadioButton
    Friend WithEvents Rdb_Mid As RadioButton
    Friend WithEvents Rdb_In As RadioButton
    Friend WithEvents Rdb_Out As RadioButton
    Friend WithEvents Rdb_In_Out As RadioButton
    Friend WithEvents BtnUpd_AddMark As Button
    Friend WithEvents BtnClearBoundary As Button
    Friend WithEvents BtnRemoveCurveBoundary As Button
    Friend WithEvents BtnAddCurveBoundary As Button
    Friend WithEvents CheckBoxDisplayBoundary As CheckBox
    Friend WithEvents CheckBoxNormalAngle As CheckBox
    Friend WithEvents CheckBoxDrawAll As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents BtnNewHole As Button
    Friend WithEvents BtnNewVentLine As Button

    '定义全局变量(局部)用于传值
    '定义一个新数组存放TextBox_Dia控件的Dia值
    '定义一个新数组存放CheckBox控件的Checked值
    '定义一个新数组用于存放LocalAirHoleRadiusDim、LocalAirHoleCheckOutDim的参数传递
    '空心半径参数
    '旋转中心点Z
    '新增多重曲线控件
    Public LocalAddCurveTag As NXOpen.Tag() '用于存储初始添加时的控件
    ''' <summary>
    ''' This rectangular array is declared without bounds, so it stays Nothing until code assigns it
    ''' or ReDims it. Indexing it before then throws a NullReferenceException.
    ''' </summary>
    Public CurveDivPointValue(,) As Double
End Class
