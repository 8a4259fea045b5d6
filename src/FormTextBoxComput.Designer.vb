<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTextBoxComput
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnMinus = New System.Windows.Forms.Button()
        Me.BtnAdd2 = New System.Windows.Forms.Button()
        Me.BtnDiv = New System.Windows.Forms.Button()
        Me.BtnAdd_Upd = New System.Windows.Forms.Button()
        Me.BtnMinus_Upd = New System.Windows.Forms.Button()
        Me.BtnAdd2_Upd = New System.Windows.Forms.Button()
        Me.BtnDiv_Upd = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnDefault = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "A=目标数据"
        '
        'TextBoxDate
        '
        Me.TextBoxDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDate.Location = New System.Drawing.Point(32, 40)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(254, 21)
        Me.TextBoxDate.TabIndex = 1
        Me.TextBoxDate.Text = "0.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "B="
        '
        'BtnAdd
        '
        Me.BtnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdd.Location = New System.Drawing.Point(4, 70)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(66, 24)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "A + B"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnMinus
        '
        Me.BtnMinus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMinus.Location = New System.Drawing.Point(76, 70)
        Me.BtnMinus.Name = "BtnMinus"
        Me.BtnMinus.Size = New System.Drawing.Size(66, 24)
        Me.BtnMinus.TabIndex = 4
        Me.BtnMinus.Text = "A - B"
        Me.BtnMinus.UseVisualStyleBackColor = True
        '
        'BtnAdd2
        '
        Me.BtnAdd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdd2.Location = New System.Drawing.Point(148, 70)
        Me.BtnAdd2.Name = "BtnAdd2"
        Me.BtnAdd2.Size = New System.Drawing.Size(66, 24)
        Me.BtnAdd2.TabIndex = 5
        Me.BtnAdd2.Text = "A * B"
        Me.BtnAdd2.UseVisualStyleBackColor = True
        '
        'BtnDiv
        '
        Me.BtnDiv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDiv.Location = New System.Drawing.Point(220, 70)
        Me.BtnDiv.Name = "BtnDiv"
        Me.BtnDiv.Size = New System.Drawing.Size(66, 24)
        Me.BtnDiv.TabIndex = 6
        Me.BtnDiv.Text = "A / B"
        Me.BtnDiv.UseVisualStyleBackColor = True
        '
        'BtnAdd_Upd
        '
        Me.BtnAdd_Upd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdd_Upd.Location = New System.Drawing.Point(4, 96)
        Me.BtnAdd_Upd.Name = "BtnAdd_Upd"
        Me.BtnAdd_Upd.Size = New System.Drawing.Size(66, 24)
        Me.BtnAdd_Upd.TabIndex = 7
        Me.BtnAdd_Upd.Text = "A+B 更新"
        Me.BtnAdd_Upd.UseVisualStyleBackColor = True
        '
        'BtnMinus_Upd
        '
        Me.BtnMinus_Upd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMinus_Upd.Location = New System.Drawing.Point(76, 96)
        Me.BtnMinus_Upd.Name = "BtnMinus_Upd"
        Me.BtnMinus_Upd.Size = New System.Drawing.Size(66, 24)
        Me.BtnMinus_Upd.TabIndex = 8
        Me.BtnMinus_Upd.Text = "A-B 更新"
        Me.BtnMinus_Upd.UseVisualStyleBackColor = True
        '
        'BtnAdd2_Upd
        '
        Me.BtnAdd2_Upd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdd2_Upd.Location = New System.Drawing.Point(148, 96)
        Me.BtnAdd2_Upd.Name = "BtnAdd2_Upd"
        Me.BtnAdd2_Upd.Size = New System.Drawing.Size(66, 24)
        Me.BtnAdd2_Upd.TabIndex = 9
        Me.BtnAdd2_Upd.Text = "A*B 更新"
        Me.BtnAdd2_Upd.UseVisualStyleBackColor = True
        '
        'BtnDiv_Upd
        '
        Me.BtnDiv_Upd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDiv_Upd.Location = New System.Drawing.Point(220, 96)
        Me.BtnDiv_Upd.Name = "BtnDiv_Upd"
        Me.BtnDiv_Upd.Size = New System.Drawing.Size(66, 24)
        Me.BtnDiv_Upd.TabIndex = 10
        Me.BtnDiv_Upd.Text = "A/B 更新"
        Me.BtnDiv_Upd.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(244, 6)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 24)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "退出"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnDefault
        '
        Me.BtnDefault.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDefault.Location = New System.Drawing.Point(196, 6)
        Me.BtnDefault.Name = "BtnDefault"
        Me.BtnDefault.Size = New System.Drawing.Size(42, 24)
        Me.BtnDefault.TabIndex = 12
        Me.BtnDefault.Text = "复原"
        Me.BtnDefault.UseVisualStyleBackColor = True
        '
        'FormTextBoxComput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(288, 123)
        Me.Controls.Add(Me.BtnDefault)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnDiv_Upd)
        Me.Controls.Add(Me.BtnAdd2_Upd)
        Me.Controls.Add(Me.BtnMinus_Upd)
        Me.Controls.Add(Me.BtnAdd_Upd)
        Me.Controls.Add(Me.BtnDiv)
        Me.Controls.Add(Me.BtnAdd2)
        Me.Controls.Add(Me.BtnMinus)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxDate)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTextBoxComput"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "计算器"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxDate As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnAdd As Button
    Friend WithEvents BtnMinus As Button
    Friend WithEvents BtnAdd2 As Button
    Friend WithEvents BtnDiv As Button
    Friend WithEvents BtnAdd_Upd As Button
    Friend WithEvents BtnMinus_Upd As Button
    Friend WithEvents BtnAdd2_Upd As Button
    Friend WithEvents BtnDiv_Upd As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnDefault As Button
End Class
