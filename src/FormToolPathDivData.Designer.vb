<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormToolPathDivData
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
        Me.SuspendLayout()
        '
        'FormToolPathDivData
        '
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Name = "FormToolPathDivData"
        Me.Text = "FormToolPathDivData"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
