' Holds the designer-declared controls of a Windows form with text boxes for a side width and a
' slot width, and radio buttons choosing which width is fixed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormHZK
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label55 As Label
    Friend WithEvents TextBox_SideWidth As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents TextBox_SlotWidth As TextBox
    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' WithEvents lets methods bind these buttons' events through Handles clauses.
    ''' </summary>
    Friend WithEvents RdbSlotWidthFixed As RadioButton
    Friend WithEvents RdbSideWidthFixed As RadioButton

    '2023-4-7 弧形字建立之前的默认参数
    Private ThisRadiusDelat As Double
    Private LocalFixedType As Integer

End Class
