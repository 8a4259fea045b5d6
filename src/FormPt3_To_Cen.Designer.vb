<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPt3_To_Cen
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox_Z1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Y1 = New System.Windows.Forms.TextBox()
        Me.TextBox_X1 = New System.Windows.Forms.TextBox()
        Me.Label_X1 = New System.Windows.Forms.Label()
        Me.Label_Y1 = New System.Windows.Forms.Label()
        Me.Label_Z1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Y2 = New System.Windows.Forms.Label()
        Me.Label_X2 = New System.Windows.Forms.Label()
        Me.TextBox_Z2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Y2 = New System.Windows.Forms.TextBox()
        Me.TextBox_X2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_Z3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Y3 = New System.Windows.Forms.TextBox()
        Me.TextBox_X3 = New System.Windows.Forms.TextBox()
        Me.BtbPickupPoint = New System.Windows.Forms.Button()
        Me.BtnCreatePoint = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_CenX = New System.Windows.Forms.TextBox()
        Me.TextBox_CenY = New System.Windows.Forms.TextBox()
        Me.TextBox_CenZ = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_Z1
        '
        Me.TextBox_Z1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Z1.Location = New System.Drawing.Point(19, 47)
        Me.TextBox_Z1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_Z1.Name = "TextBox_Z1"
        Me.TextBox_Z1.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_Z1.TabIndex = 86
        Me.TextBox_Z1.Text = "0.0"
        '
        'TextBox_Y1
        '
        Me.TextBox_Y1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Y1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Y1.Location = New System.Drawing.Point(19, 24)
        Me.TextBox_Y1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_Y1.Name = "TextBox_Y1"
        Me.TextBox_Y1.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_Y1.TabIndex = 85
        Me.TextBox_Y1.Text = "0.0"
        '
        'TextBox_X1
        '
        Me.TextBox_X1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_X1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_X1.Location = New System.Drawing.Point(19, 1)
        Me.TextBox_X1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_X1.Name = "TextBox_X1"
        Me.TextBox_X1.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_X1.TabIndex = 84
        Me.TextBox_X1.Text = "0.0"
        '
        'Label_X1
        '
        Me.Label_X1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_X1.AutoSize = True
        Me.Label_X1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_X1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_X1.Location = New System.Drawing.Point(0, 1)
        Me.Label_X1.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.Label_X1.Name = "Label_X1"
        Me.Label_X1.Size = New System.Drawing.Size(17, 21)
        Me.Label_X1.TabIndex = 88
        Me.Label_X1.Text = "X1"
        Me.Label_X1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Y1
        '
        Me.Label_Y1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Y1.AutoSize = True
        Me.Label_Y1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Y1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Y1.Location = New System.Drawing.Point(0, 24)
        Me.Label_Y1.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.Label_Y1.Name = "Label_Y1"
        Me.Label_Y1.Size = New System.Drawing.Size(17, 21)
        Me.Label_Y1.TabIndex = 89
        Me.Label_Y1.Text = "Y1"
        Me.Label_Y1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Z1
        '
        Me.Label_Z1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Z1.AutoSize = True
        Me.Label_Z1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Z1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Z1.Location = New System.Drawing.Point(0, 47)
        Me.Label_Z1.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.Label_Z1.Name = "Label_Z1"
        Me.Label_Z1.Size = New System.Drawing.Size(17, 21)
        Me.Label_Z1.TabIndex = 90
        Me.Label_Z1.Text = "Z1"
        Me.Label_Z1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(115, 47)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 1, 2, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 21)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Z2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Y2
        '
        Me.Label_Y2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Y2.AutoSize = True
        Me.Label_Y2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Y2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Y2.Location = New System.Drawing.Point(115, 24)
        Me.Label_Y2.Margin = New System.Windows.Forms.Padding(6, 1, 2, 1)
        Me.Label_Y2.Name = "Label_Y2"
        Me.Label_Y2.Size = New System.Drawing.Size(17, 21)
        Me.Label_Y2.TabIndex = 96
        Me.Label_Y2.Text = "Y2"
        Me.Label_Y2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_X2
        '
        Me.Label_X2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_X2.AutoSize = True
        Me.Label_X2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_X2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_X2.Location = New System.Drawing.Point(115, 1)
        Me.Label_X2.Margin = New System.Windows.Forms.Padding(6, 1, 2, 1)
        Me.Label_X2.Name = "Label_X2"
        Me.Label_X2.Size = New System.Drawing.Size(17, 21)
        Me.Label_X2.TabIndex = 95
        Me.Label_X2.Text = "X2"
        Me.Label_X2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Z2
        '
        Me.TextBox_Z2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Z2.Location = New System.Drawing.Point(134, 47)
        Me.TextBox_Z2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_Z2.Name = "TextBox_Z2"
        Me.TextBox_Z2.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_Z2.TabIndex = 93
        Me.TextBox_Z2.Text = "0.0"
        '
        'TextBox_Y2
        '
        Me.TextBox_Y2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Y2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Y2.Location = New System.Drawing.Point(134, 24)
        Me.TextBox_Y2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_Y2.Name = "TextBox_Y2"
        Me.TextBox_Y2.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_Y2.TabIndex = 92
        Me.TextBox_Y2.Text = "0.0"
        '
        'TextBox_X2
        '
        Me.TextBox_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_X2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_X2.Location = New System.Drawing.Point(134, 1)
        Me.TextBox_X2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_X2.Name = "TextBox_X2"
        Me.TextBox_X2.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_X2.TabIndex = 91
        Me.TextBox_X2.Text = "0.0"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(230, 47)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 1, 2, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 21)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Z3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(230, 24)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 1, 2, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 21)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Y3"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(230, 1)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 1, 2, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 21)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "X3"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Z3
        '
        Me.TextBox_Z3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Z3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Z3.Location = New System.Drawing.Point(249, 47)
        Me.TextBox_Z3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_Z3.Name = "TextBox_Z3"
        Me.TextBox_Z3.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_Z3.TabIndex = 100
        Me.TextBox_Z3.Text = "0.0"
        '
        'TextBox_Y3
        '
        Me.TextBox_Y3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Y3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Y3.Location = New System.Drawing.Point(249, 24)
        Me.TextBox_Y3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_Y3.Name = "TextBox_Y3"
        Me.TextBox_Y3.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_Y3.TabIndex = 99
        Me.TextBox_Y3.Text = "0.0"
        '
        'TextBox_X3
        '
        Me.TextBox_X3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_X3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_X3.Location = New System.Drawing.Point(249, 1)
        Me.TextBox_X3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBox_X3.Name = "TextBox_X3"
        Me.TextBox_X3.Size = New System.Drawing.Size(90, 21)
        Me.TextBox_X3.TabIndex = 98
        Me.TextBox_X3.Text = "0.0"
        '
        'BtbPickupPoint
        '
        Me.BtbPickupPoint.Location = New System.Drawing.Point(4, 4)
        Me.BtbPickupPoint.Name = "BtbPickupPoint"
        Me.BtbPickupPoint.Size = New System.Drawing.Size(150, 26)
        Me.BtbPickupPoint.TabIndex = 110
        Me.BtbPickupPoint.Text = "选三个点，计算圆心坐标"
        Me.BtbPickupPoint.UseVisualStyleBackColor = True
        '
        'BtnCreatePoint
        '
        Me.BtnCreatePoint.Location = New System.Drawing.Point(220, 142)
        Me.BtnCreatePoint.Name = "BtnCreatePoint"
        Me.BtnCreatePoint.Size = New System.Drawing.Size(76, 26)
        Me.BtnCreatePoint.TabIndex = 112
        Me.BtnCreatePoint.Text = "创建圆心点"
        Me.BtnCreatePoint.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(300, 142)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(42, 26)
        Me.BtnBack.TabIndex = 113
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label_X1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Y1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Z1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_X1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Y1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Z1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_X2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_X2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_X3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Z3, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Y3, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Y2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Y2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Z2, 3, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 36)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(339, 69)
        Me.TableLayoutPanel1.TabIndex = 114
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBox_CenX)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBox_CenY)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBox_CenZ)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 112)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(339, 23)
        Me.FlowLayoutPanel2.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 23)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "圆心点 XYZ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_CenX
        '
        Me.TextBox_CenX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CenX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_CenX.Location = New System.Drawing.Point(70, 1)
        Me.TextBox_CenX.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_CenX.Name = "TextBox_CenX"
        Me.TextBox_CenX.Size = New System.Drawing.Size(88, 21)
        Me.TextBox_CenX.TabIndex = 105
        Me.TextBox_CenX.Text = "0.0"
        '
        'TextBox_CenY
        '
        Me.TextBox_CenY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CenY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_CenY.Location = New System.Drawing.Point(160, 1)
        Me.TextBox_CenY.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_CenY.Name = "TextBox_CenY"
        Me.TextBox_CenY.Size = New System.Drawing.Size(88, 21)
        Me.TextBox_CenY.TabIndex = 106
        Me.TextBox_CenY.Text = "0.0"
        '
        'TextBox_CenZ
        '
        Me.TextBox_CenZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CenZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_CenZ.Location = New System.Drawing.Point(250, 1)
        Me.TextBox_CenZ.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_CenZ.Name = "TextBox_CenZ"
        Me.TextBox_CenZ.Size = New System.Drawing.Size(88, 21)
        Me.TextBox_CenZ.TabIndex = 107
        Me.TextBox_CenZ.Text = "0.0"
        '
        'FormPt3_To_Cen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 169)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnCreatePoint)
        Me.Controls.Add(Me.BtbPickupPoint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPt3_To_Cen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "三点求圆心"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_Z1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Y1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_X1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_X1 As System.Windows.Forms.Label
    Friend WithEvents Label_Y1 As System.Windows.Forms.Label
    Friend WithEvents Label_Z1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Y2 As System.Windows.Forms.Label
    Friend WithEvents Label_X2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Z2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Y2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_X2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Z3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Y3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_X3 As System.Windows.Forms.TextBox
    Friend WithEvents BtbPickupPoint As System.Windows.Forms.Button
    Friend WithEvents BtnCreatePoint As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CenX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_CenY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_CenZ As System.Windows.Forms.TextBox
End Class
