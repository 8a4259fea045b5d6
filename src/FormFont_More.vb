' Declares this form's designer-managed controls plus private state fields; WithEvents lets event
' handlers attach to the panels and labels through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormFont_More
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As FlowLayoutPanel
    Friend WithEvents Label_SetupLetter1 As Label
    Friend WithEvents Label_SetupLetter2 As Label

    Dim ThisName1 As String
    Dim ThisName2 As String
    Dim ThisLocalBox As Integer

    ''' <summary>
    ''' Holds Nothing until some code assigns a FormSetUp instance.
    ''' </summary>
    Dim ThisSetupForm As Global.ArcText.FormSetUp
End Class
