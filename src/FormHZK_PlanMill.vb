' Declares the controls of a designer-generated partial Windows Form as Friend WithEvents fields,
' plus four private fields holding NX Open state. Because the class is Partial, its other parts
' create these controls and assign the state.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.CAM
Imports NXOpen.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, methods declared with Handles attach to them, and
    ''' assigning a different control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents LabelCreateDefaultTool As Label
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents TextBoxInitialEnageZValue As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents TextBoxFloorClampAngle As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBoxMillMinDistB_F2 As TextBox
    Friend WithEvents TextBoxMillMinDistB_F1 As TextBox
    Friend WithEvents TextBoxMillMinDistB_C As TextBox
    Friend WithEvents Label80 As Label
    Friend WithEvents TextBoxMillMinDistB_R As TextBox
    Friend WithEvents LabelLoadDefaultConfig As Label
    Friend WithEvents TabPageTemplateFile As TabPage
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label85 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents LabelOpenTemplatePath As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label84 As Label
    Friend WithEvents Label83 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label87 As Label
    Friend WithEvents TextBoxSideMoldBackStock As TextBox
    Friend WithEvents Label88 As Label
    Friend WithEvents TextBoxBotPushOutHoleDepth As TextBox
    ''' <summary>
    ''' Friend scope makes each control in this list reachable from any code in the same assembly,
    ''' not only from the form.
    ''' </summary>
    Friend WithEvents CheckBox_PushOutHoleChangeToPreDrill As CheckBox
    Friend WithEvents CheckBox_NotMillPaiQiCao As CheckBox
    Friend WithEvents Label76 As Label
    Friend WithEvents Label89 As Label
    Friend WithEvents TextBox_DC_Tag As TextBox
    Friend WithEvents Label93 As Label
    Friend WithEvents Label92 As Label
    Friend WithEvents Label91 As Label
    Friend WithEvents Label90 As Label

    '==================================================================================

    ''' <summary>
    ''' Until assigned, LocalBaseOperName is Nothing and LocalDalbezoNcGroup holds no group. Calling a
    ''' member on either one throws NullReferenceException.
    ''' </summary>
    Dim LocalBaseOperName As String
    ''' <summary>
    ''' Dim at class scope makes these fields Private, so only members of this partial class can see
    ''' them.
    ''' </summary>
    Dim LocalDalbezoNcGroup As NCGroup
    ''' <summary>
    ''' An array field starts as Nothing, not as an empty array, so reading Length or looping over
    ''' it before assignment throws.
    ''' </summary>
    Dim LocalSectionCurve() As NXObject

    ''' <summary>
    ''' Tag is a value type, so unlike the fields above it is never Nothing and holds its default
    ''' value until assigned.
    ''' </summary>
    Dim LocalHzkTopArcTag As Tag

    '==================================================================================
End Class
