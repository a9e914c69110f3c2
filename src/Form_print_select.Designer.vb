<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_print_select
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
        Me.CheckedListBox_goods = New System.Windows.Forms.CheckedListBox
        Me.Button_print = New System.Windows.Forms.Button
        Me.Button_c = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CheckedListBox_goods
        '
        Me.CheckedListBox_goods.CheckOnClick = True
        Me.CheckedListBox_goods.Location = New System.Drawing.Point(12, 12)
        Me.CheckedListBox_goods.Name = "CheckedListBox_goods"
        Me.CheckedListBox_goods.Size = New System.Drawing.Size(460, 364)
        Me.CheckedListBox_goods.TabIndex = 0
        '
        'Button_print
        '
        Me.Button_print.Location = New System.Drawing.Point(220, 388)
        Me.Button_print.Name = "Button_print"
        Me.Button_print.Size = New System.Drawing.Size(120, 40)
        Me.Button_print.TabIndex = 1
        Me.Button_print.Text = "PRINT"
        Me.Button_print.UseVisualStyleBackColor = True
        '
        'Button_c
        '
        Me.Button_c.Location = New System.Drawing.Point(352, 388)
        Me.Button_c.Name = "Button_c"
        Me.Button_c.Size = New System.Drawing.Size(120, 40)
        Me.Button_c.TabIndex = 2
        Me.Button_c.Text = "CLOSE"
        Me.Button_c.UseVisualStyleBackColor = True
        '
        'Form_print_select
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 440)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_c)
        Me.Controls.Add(Me.Button_print)
        Me.Controls.Add(Me.CheckedListBox_goods)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "Form_print_select"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form_print_select"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckedListBox_goods As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button_print As System.Windows.Forms.Button
    Friend WithEvents Button_c As System.Windows.Forms.Button
End Class
