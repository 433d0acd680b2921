<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LongUrl = New System.Windows.Forms.TextBox()
        Me.Generate = New System.Windows.Forms.Button()
        Me.ShowBox = New 强人短网址生成器.ShowBox()
        Me.SuspendLayout()
        '
        'LongUrl
        '
        Me.LongUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LongUrl.Location = New System.Drawing.Point(12, 12)
        Me.LongUrl.Name = "LongUrl"
        Me.LongUrl.Size = New System.Drawing.Size(457, 21)
        Me.LongUrl.TabIndex = 0
        '
        'Generate
        '
        Me.Generate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Generate.Location = New System.Drawing.Point(475, 11)
        Me.Generate.Name = "Generate"
        Me.Generate.Size = New System.Drawing.Size(75, 23)
        Me.Generate.TabIndex = 1
        Me.Generate.Text = "生成"
        Me.Generate.UseVisualStyleBackColor = True
        '
        'ShowBox
        '
        Me.ShowBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowBox.Location = New System.Drawing.Point(12, 40)
        Me.ShowBox.Name = "ShowBox"
        Me.ShowBox.Size = New System.Drawing.Size(538, 279)
        Me.ShowBox.TabIndex = 2
        '
        'MainForm
        '
        Me.AcceptButton = Me.Generate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 331)
        Me.Controls.Add(Me.ShowBox)
        Me.Controls.Add(Me.Generate)
        Me.Controls.Add(Me.LongUrl)
        Me.Name = "MainForm"
        Me.Text = "短网址生成器"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LongUrl As System.Windows.Forms.TextBox
    Friend WithEvents Generate As System.Windows.Forms.Button
    Friend WithEvents ShowBox As 强人短网址生成器.ShowBox

End Class
