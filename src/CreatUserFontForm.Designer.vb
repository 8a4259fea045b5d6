<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreatUserFontForm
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
        Me.RtBox_Low = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RtBox_Low
        '
        Me.RtBox_Low.Location = New System.Drawing.Point(12, 12)
        Me.RtBox_Low.Name = "RtBox_Low"
        '
        'CreatUserFontForm
        '
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.RtBox_Low)
        Me.Name = "CreatUserFontForm"
        Me.Text = "CreatUserFontForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RtBox_Low As System.Windows.Forms.RichTextBox
End Class
