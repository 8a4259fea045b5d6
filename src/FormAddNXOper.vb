<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields can be used anywhere in this assembly, and event handlers in other
    ''' parts of this partial class can attach to them through Handles clauses.
    ''' </summary>
    Friend WithEvents SetDriveCurveColorContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeDriveIniColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDriverTypeColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelToolAxisMethod As System.Windows.Forms.Label
    Friend WithEvents LabelPreview As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSparateChar As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxDivCharFrameSlantAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TextBoxDepthAlongToolOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxReserveAfterCreate As System.Windows.Forms.CheckBox
    Friend WithEvents PanelVarToolAxis As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelSpecifyView As System.Windows.Forms.Label
    Friend WithEvents Chk_Manu As System.Windows.Forms.CheckBox
    Friend WithEvents BtnStringOpenCurveSelect As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CheckBoxUseReferenceTool As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRefernceool As System.Windows.Forms.Label
    Friend WithEvents TextBoxReferenceTool As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOverlapDist As System.Windows.Forms.TextBox
    Friend WithEvents SelectToolContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectCutterToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level declares Private fields, so these group names are visible only inside
    ''' FormAddNXOper. Each is Nothing until assigned.
    ''' </summary>
    Dim ThisProgGroup As String
    Dim ThisToolGroup As String
    Dim ThisMcsGroup As String
    Dim ThisMthGroup As String

    ''' <summary>
    ''' Arrays declared without a size stay Nothing until ReDim or an assignment gives them storage.
    ''' The separate Integer count is not bound to the array length by anything shown here.
    ''' </summary>
    Dim ThisLocalNcObject() As NXOpen.NXObject
    Dim ThisLocalNcObjNum As Integer  '当前选择的对象个数
    Dim LocalComboBoxType As Integer

    ''' <summary>
    ''' Holds a reference to an existing TextBox rather than creating one, and is Nothing until set.
    ''' </summary>
    Dim ThisTextBox As TextBox

    Dim LocalBaseName As String  '当前临时工件尺寸
    ''' <summary>
    ''' This is declared without bounds, so it must be sized with ReDim before it is indexed, like
    ''' ThisLocalNcObject.
    ''' </summary>
    Dim ThisOperName() As String '当前临时工件名称
    Dim ThisOperIndex As Integer  '记录操作方式的序号
    Dim ThisOperConstCount As Integer  '记录操作中的几何体常数

    Dim THIS_ATTRIB_TITLE As String  '26. Mar. 2011 增加 记录本次尺寸标注的属性名称
    Dim ThisSelectVectMessage As String  '本次选择的方向描述
    ''' <summary>
    ''' Integer fields start at 0 when the form instance is created, so this error count begins at
    ''' zero for each new form.
    ''' </summary>
    Dim LocalAutoUpdateErrorIndex As Integer  '记录内部自动更新线串错误的次数

    Dim LocalUseCustomTolearnceID As Boolean  '记录是否使用自定义的公差
    Dim LocalCustomTolearnce As Double

    Dim LocalManuIndexNum As Integer
    ''' <summary>
    ''' This is only a reference to another form. It is Nothing until an instance is assigned.
    ''' </summary>
    Dim ThisMoreCutForm As FormMoreCutParm
    ''' <summary>
    ''' The flash counter starts at 0 and the flag starts at False, the language defaults.
    ''' </summary>
    Dim LocalFlashTimeNum As Integer  '闪烁的时间数
    Dim LocalFlashID As Boolean  '闪烁标记

    '06.11.2017增加，记录边界是否加载的标记
    Dim LocalBoundaryOn As Boolean

    Dim ThisLaydepthID As Boolean  '刀轴方向和深度方向是否一致

End Class
