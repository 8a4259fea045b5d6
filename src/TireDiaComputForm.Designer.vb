<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TireDiaComputForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxParam1 = New System.Windows.Forms.TextBox()
        Me.TextBoxParam2 = New System.Windows.Forms.TextBox()
        Me.TextBoxParam3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxDia = New System.Windows.Forms.TextBox()
        Me.BtnComput = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(432, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "在空格中输入轮胎规格，例如 225/50R17 ，然后点击""计算"""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxParam1
        '
        Me.TextBoxParam1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxParam1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxParam1.Location = New System.Drawing.Point(4, 30)
        Me.TextBoxParam1.Name = "TextBoxParam1"
        Me.TextBoxParam1.Size = New System.Drawing.Size(90, 26)
        Me.TextBoxParam1.TabIndex = 1
        Me.TextBoxParam1.Text = "225"
        '
        'TextBoxParam2
        '
        Me.TextBoxParam2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxParam2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxParam2.Location = New System.Drawing.Point(124, 30)
        Me.TextBoxParam2.Name = "TextBoxParam2"
        Me.TextBoxParam2.Size = New System.Drawing.Size(64, 26)
        Me.TextBoxParam2.TabIndex = 2
        Me.TextBoxParam2.Text = "50"
        '
        'TextBoxParam3
        '
        Me.TextBoxParam3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxParam3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxParam3.Location = New System.Drawing.Point(216, 30)
        Me.TextBoxParam3.Name = "TextBoxParam3"
        Me.TextBoxParam3.Size = New System.Drawing.Size(64, 26)
        Me.TextBoxParam3.TabIndex = 3
        Me.TextBoxParam3.Text = "17"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(102, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "/"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(194, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "R"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDia
        '
        Me.TextBoxDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDia.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxDia.Location = New System.Drawing.Point(436, 30)
        Me.TextBoxDia.Name = "TextBoxDia"
        Me.TextBoxDia.ReadOnly = True
        Me.TextBoxDia.Size = New System.Drawing.Size(200, 26)
        Me.TextBoxDia.TabIndex = 4
        Me.TextBoxDia.Text = "0.0"
        '
        'BtnComput
        '
        Me.BtnComput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnComput.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnComput.Location = New System.Drawing.Point(286, 30)
        Me.BtnComput.Name = "BtnComput"
        Me.BtnComput.Size = New System.Drawing.Size(50, 26)
        Me.BtnComput.TabIndex = 8
        Me.BtnComput.Text = "计算"
        Me.BtnComput.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(342, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "轮胎直径 ="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TireDiaComputForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 57)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnComput)
        Me.Controls.Add(Me.TextBoxDia)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxParam3)
        Me.Controls.Add(Me.TextBoxParam2)
        Me.Controls.Add(Me.TextBoxParam1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TireDiaComputForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "轮胎直径计算器"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxParam1 As TextBox
    Friend WithEvents TextBoxParam2 As TextBox
    Friend WithEvents TextBoxParam3 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxDia As TextBox
    Friend WithEvents BtnComput As Button
    Friend WithEvents Label4 As Label
End Class
