<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DAYCHECKOUT
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label_money = New System.Windows.Forms.Label
        Me.Button_s = New System.Windows.Forms.Button
        Me.Button_c = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 41)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "金額"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_money
        '
        Me.Label_money.Location = New System.Drawing.Point(129, 27)
        Me.Label_money.Name = "Label_money"
        Me.Label_money.Size = New System.Drawing.Size(160, 41)
        Me.Label_money.TabIndex = 3
        Me.Label_money.Text = "0"
        Me.Label_money.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_s
        '
        Me.Button_s.Location = New System.Drawing.Point(12, 82)
        Me.Button_s.Name = "Button_s"
        Me.Button_s.Size = New System.Drawing.Size(130, 49)
        Me.Button_s.TabIndex = 0
        Me.Button_s.Text = "ENTER"
        Me.Button_s.UseVisualStyleBackColor = True
        '
        'Button_c
        '
        Me.Button_c.Location = New System.Drawing.Point(158, 82)
        Me.Button_c.Name = "Button_c"
        Me.Button_c.Size = New System.Drawing.Size(130, 49)
        Me.Button_c.TabIndex = 1
        Me.Button_c.Text = "CANCEL"
        Me.Button_c.UseVisualStyleBackColor = True
        '
        'Form_DAYCHECKOUT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 157)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_c)
        Me.Controls.Add(Me.Button_s)
        Me.Controls.Add(Me.Label_money)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.Name = "Form_DAYCHECKOUT"
        Me.ShowInTaskbar = False
        Me.Text = "Form_DAYCHECKOUT"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_money As System.Windows.Forms.Label
    Friend WithEvents Button_s As System.Windows.Forms.Button
    Friend WithEvents Button_c As System.Windows.Forms.Button
End Class
