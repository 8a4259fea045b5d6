<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormCharComb
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBoxUseVarSpaceChar = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUseFontScale = New System.Windows.Forms.CheckBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'CheckBoxUseVarSpaceChar
        '
        Me.CheckBoxUseVarSpaceChar.Location = New System.Drawing.Point(12, 12)
        Me.CheckBoxUseVarSpaceChar.Name = "CheckBoxUseVarSpaceChar"
        '
        'CheckBox_0W1
        '
        Me.CheckBox_0W1.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox_0W1.Name = "CheckBox_0W1"
        '
        'CheckBox_0W2
        '
        Me.CheckBox_0W2.Location = New System.Drawing.Point(12, 72)
        Me.CheckBox_0W2.Name = "CheckBox_0W2"
        '
        'CheckBoxUseFontScale
        '
        Me.CheckBoxUseFontScale.Location = New System.Drawing.Point(12, 102)
        Me.CheckBoxUseFontScale.Name = "CheckBoxUseFontScale"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(12, 132)
        Me.Text1.Name = "Text1"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(12, 162)
        Me.Text2.Name = "Text2"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(12, 192)
        Me.Text3.Name = "Text3"
        '
        'FormCharComb
        '
        Me.ClientSize = New System.Drawing.Size(300, 234)
        Me.Controls.Add(Me.CheckBoxUseVarSpaceChar)
        Me.Controls.Add(Me.CheckBox_0W1)
        Me.Controls.Add(Me.CheckBox_0W2)
        Me.Controls.Add(Me.CheckBoxUseFontScale)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text3)
        Me.Name = "FormCharComb"
        Me.Text = "FormCharComb"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CheckBoxUseVarSpaceChar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_0W1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_0W2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUseFontScale As System.Windows.Forms.CheckBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
End Class
