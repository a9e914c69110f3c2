<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ChkPwd
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button_s = New System.Windows.Forms.Button
        Me.Button_c = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(32, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(216, 33)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.UseSystemPasswordChar = True
        '
        'Button_s
        '
        Me.Button_s.AutoEllipsis = True
        Me.Button_s.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_s.Location = New System.Drawing.Point(32, 89)
        Me.Button_s.Name = "Button_s"
        Me.Button_s.Size = New System.Drawing.Size(100, 39)
        Me.Button_s.TabIndex = 1
        Me.Button_s.Text = "SAVE"
        Me.Button_s.UseVisualStyleBackColor = True
        '
        'Button_c
        '
        Me.Button_c.AutoEllipsis = True
        Me.Button_c.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_c.Location = New System.Drawing.Point(146, 89)
        Me.Button_c.Name = "Button_c"
        Me.Button_c.Size = New System.Drawing.Size(100, 39)
        Me.Button_c.TabIndex = 2
        Me.Button_c.Text = "CANCEL"
        Me.Button_c.UseVisualStyleBackColor = True
        '
        'Form_ChkPwd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(288, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_c)
        Me.Controls.Add(Me.Button_s)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Form_ChkPwd"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form_ChkPwd"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_s As System.Windows.Forms.Button
    Friend WithEvents Button_c As System.Windows.Forms.Button
End Class
