<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ButtonYes = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabelPro = New System.Windows.Forms.Label()
        Me.ComboBoxPro = New System.Windows.Forms.ComboBox()
        Me.LabelCity = New System.Windows.Forms.Label()
        Me.ComboBoxCity = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelCode = New System.Windows.Forms.Label()
        Me.ComboBoxCountry = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonYes
        '
        Me.ButtonYes.Location = New System.Drawing.Point(52, 131)
        Me.ButtonYes.Name = "ButtonYes"
        Me.ButtonYes.Size = New System.Drawing.Size(117, 32)
        Me.ButtonYes.TabIndex = 1
        Me.ButtonYes.Text = "确定"
        Me.ToolTip1.SetToolTip(Me.ButtonYes, "点击""确定""自动完成设置。")
        Me.ButtonYes.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.Location = New System.Drawing.Point(225, 131)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(117, 32)
        Me.ButtonExit.TabIndex = 1
        Me.ButtonExit.Text = "退出"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'LabelPro
        '
        Me.LabelPro.AutoSize = True
        Me.LabelPro.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPro.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPro.Location = New System.Drawing.Point(173, 8)
        Me.LabelPro.Name = "LabelPro"
        Me.LabelPro.Size = New System.Drawing.Size(59, 20)
        Me.LabelPro.TabIndex = 2
        Me.LabelPro.Text = "省/市"
        '
        'ComboBoxPro
        '
        Me.ComboBoxPro.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBoxPro.FormattingEnabled = True
        Me.ComboBoxPro.IntegralHeight = False
        Me.ComboBoxPro.Location = New System.Drawing.Point(141, 29)
        Me.ComboBoxPro.Name = "ComboBoxPro"
        Me.ComboBoxPro.Size = New System.Drawing.Size(121, 28)
        Me.ComboBoxPro.TabIndex = 4
        '
        'LabelCity
        '
        Me.LabelCity.AutoSize = True
        Me.LabelCity.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCity.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCity.Location = New System.Drawing.Point(306, 8)
        Me.LabelCity.Name = "LabelCity"
        Me.LabelCity.Size = New System.Drawing.Size(59, 20)
        Me.LabelCity.TabIndex = 2
        Me.LabelCity.Text = "市/区"
        '
        'ComboBoxCity
        '
        Me.ComboBoxCity.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBoxCity.FormattingEnabled = True
        Me.ComboBoxCity.IntegralHeight = False
        Me.ComboBoxCity.Location = New System.Drawing.Point(274, 29)
        Me.ComboBoxCity.MaxDropDownItems = 5
        Me.ComboBoxCity.Name = "ComboBoxCity"
        Me.ComboBoxCity.Size = New System.Drawing.Size(121, 28)
        Me.ComboBoxCity.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(98, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "城市代码为"
        '
        'LabelCode
        '
        Me.LabelCode.AutoSize = True
        Me.LabelCode.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCode.Location = New System.Drawing.Point(202, 86)
        Me.LabelCode.Name = "LabelCode"
        Me.LabelCode.Size = New System.Drawing.Size(47, 19)
        Me.LabelCode.TabIndex = 5
        Me.LabelCode.Text = "代码"
        Me.ToolTip1.SetToolTip(Me.LabelCode, "点击复制代码。")
        '
        'ComboBoxCountry
        '
        Me.ComboBoxCountry.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBoxCountry.FormattingEnabled = True
        Me.ComboBoxCountry.IntegralHeight = False
        Me.ComboBoxCountry.Location = New System.Drawing.Point(12, 29)
        Me.ComboBoxCountry.Name = "ComboBoxCountry"
        Me.ComboBoxCountry.Size = New System.Drawing.Size(121, 28)
        Me.ComboBoxCountry.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "国家"
        '
        'Form1
        '
        Me.AcceptButton = Me.ButtonYes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(410, 191)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxCountry)
        Me.Controls.Add(Me.LabelCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelCity)
        Me.Controls.Add(Me.LabelPro)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonYes)
        Me.Controls.Add(Me.ComboBoxPro)
        Me.Controls.Add(Me.ComboBoxCity)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "城市代码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonYes As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents LabelPro As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPro As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCity As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCity As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelCode As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCountry As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
