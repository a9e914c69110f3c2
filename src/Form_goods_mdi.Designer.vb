<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_goods_mdi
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_gs_id = New System.Windows.Forms.TextBox()
        Me.TextBox_gs_bcode = New System.Windows.Forms.TextBox()
        Me.Button1_save = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox_gcs_mdi = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton_gs_show_1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_gs_show_0 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_print_lb_0 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_print_lb_1 = New System.Windows.Forms.RadioButton()
        Me.Label1_print_lb = New System.Windows.Forms.Label()
        Me.TextBox_gs_ps = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_gs_cost = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_gs_price0 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_gs_unit = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_gs_name = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_gcs = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_gcm = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_del = New System.Windows.Forms.Button()
        Me.GroupBox_gcs_mdi.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Location = New System.Drawing.Point(224, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "條碼"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_gs_id
        '
        Me.TextBox_gs_id.Location = New System.Drawing.Point(71, 47)
        Me.TextBox_gs_id.Name = "TextBox_gs_id"
        Me.TextBox_gs_id.Size = New System.Drawing.Size(68, 22)
        Me.TextBox_gs_id.TabIndex = 3
        '
        'TextBox_gs_bcode
        '
        Me.TextBox_gs_bcode.Location = New System.Drawing.Point(302, 47)
        Me.TextBox_gs_bcode.Name = "TextBox_gs_bcode"
        Me.TextBox_gs_bcode.Size = New System.Drawing.Size(121, 22)
        Me.TextBox_gs_bcode.TabIndex = 5
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(36, 208)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(82, 23)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(329, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox_gcs_mdi
        '
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Panel1)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.RadioButton_print_lb_0)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.RadioButton_print_lb_1)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label1_print_lb)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_ps)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label10)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label9)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_cost)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label8)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_price0)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label7)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_unit)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label6)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_name)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label5)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_gcs)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label4)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_gcm)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label2)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button_del)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label3)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_bcode)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_gs_id)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button1_save)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label1)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button2)
        Me.GroupBox_gcs_mdi.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_gcs_mdi.Name = "GroupBox_gcs_mdi"
        Me.GroupBox_gcs_mdi.Size = New System.Drawing.Size(446, 237)
        Me.GroupBox_gcs_mdi.TabIndex = 8
        Me.GroupBox_gcs_mdi.TabStop = False
        Me.GroupBox_gcs_mdi.Text = "編輯視窗"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton_gs_show_1)
        Me.Panel1.Controls.Add(Me.RadioButton_gs_show_0)
        Me.Panel1.Location = New System.Drawing.Point(302, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(138, 26)
        Me.Panel1.TabIndex = 29
        '
        'RadioButton_gs_show_1
        '
        Me.RadioButton_gs_show_1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton_gs_show_1.Name = "RadioButton_gs_show_1"
        Me.RadioButton_gs_show_1.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton_gs_show_1.TabIndex = 24
        Me.RadioButton_gs_show_1.TabStop = True
        Me.RadioButton_gs_show_1.Text = "是"
        Me.RadioButton_gs_show_1.UseVisualStyleBackColor = True
        '
        'RadioButton_gs_show_0
        '
        Me.RadioButton_gs_show_0.Location = New System.Drawing.Point(69, 2)
        Me.RadioButton_gs_show_0.Name = "RadioButton_gs_show_0"
        Me.RadioButton_gs_show_0.Size = New System.Drawing.Size(60, 19)
        Me.RadioButton_gs_show_0.TabIndex = 25
        Me.RadioButton_gs_show_0.TabStop = True
        Me.RadioButton_gs_show_0.Text = "否"
        Me.RadioButton_gs_show_0.UseVisualStyleBackColor = True
        '
        'RadioButton_print_lb_0
        '
        Me.RadioButton_print_lb_0.Location = New System.Drawing.Point(132, 147)
        Me.RadioButton_print_lb_0.Name = "RadioButton_print_lb_0"
        Me.RadioButton_print_lb_0.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton_print_lb_0.TabIndex = 28
        Me.RadioButton_print_lb_0.TabStop = True
        Me.RadioButton_print_lb_0.Text = "否"
        Me.RadioButton_print_lb_0.UseVisualStyleBackColor = True
        '
        'RadioButton_print_lb_1
        '
        Me.RadioButton_print_lb_1.Location = New System.Drawing.Point(71, 147)
        Me.RadioButton_print_lb_1.Name = "RadioButton_print_lb_1"
        Me.RadioButton_print_lb_1.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton_print_lb_1.TabIndex = 27
        Me.RadioButton_print_lb_1.TabStop = True
        Me.RadioButton_print_lb_1.Text = "是"
        Me.RadioButton_print_lb_1.UseVisualStyleBackColor = True
        '
        'Label1_print_lb
        '
        Me.Label1_print_lb.Location = New System.Drawing.Point(8, 144)
        Me.Label1_print_lb.Name = "Label1_print_lb"
        Me.Label1_print_lb.Size = New System.Drawing.Size(57, 22)
        Me.Label1_print_lb.TabIndex = 26
        Me.Label1_print_lb.Text = "標籤列印"
        Me.Label1_print_lb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_gs_ps
        '
        Me.TextBox_gs_ps.Location = New System.Drawing.Point(71, 174)
        Me.TextBox_gs_ps.Name = "TextBox_gs_ps"
        Me.TextBox_gs_ps.Size = New System.Drawing.Size(352, 22)
        Me.TextBox_gs_ps.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.Location = New System.Drawing.Point(6, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 18)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "備註"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.Location = New System.Drawing.Point(222, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 22)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "上架與否"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_gs_cost
        '
        Me.TextBox_gs_cost.Location = New System.Drawing.Point(163, 114)
        Me.TextBox_gs_cost.Name = "TextBox_gs_cost"
        Me.TextBox_gs_cost.Size = New System.Drawing.Size(35, 22)
        Me.TextBox_gs_cost.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(112, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 19)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "成本"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_gs_price0
        '
        Me.TextBox_gs_price0.Location = New System.Drawing.Point(71, 114)
        Me.TextBox_gs_price0.Name = "TextBox_gs_price0"
        Me.TextBox_gs_price0.Size = New System.Drawing.Size(35, 22)
        Me.TextBox_gs_price0.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 19)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "售價"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_gs_unit
        '
        Me.TextBox_gs_unit.Location = New System.Drawing.Point(302, 80)
        Me.TextBox_gs_unit.Name = "TextBox_gs_unit"
        Me.TextBox_gs_unit.Size = New System.Drawing.Size(35, 22)
        Me.TextBox_gs_unit.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.Location = New System.Drawing.Point(226, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 19)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "單位"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_gs_name
        '
        Me.TextBox_gs_name.Location = New System.Drawing.Point(71, 80)
        Me.TextBox_gs_name.Name = "TextBox_gs_name"
        Me.TextBox_gs_name.Size = New System.Drawing.Size(121, 22)
        Me.TextBox_gs_name.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 22)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "品名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_gcs
        '
        Me.ComboBox_gcs.FormattingEnabled = True
        Me.ComboBox_gcs.Location = New System.Drawing.Point(302, 15)
        Me.ComboBox_gcs.Name = "ComboBox_gcs"
        Me.ComboBox_gcs.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_gcs.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Location = New System.Drawing.Point(226, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "次類別"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_gcm
        '
        Me.ComboBox_gcm.FormattingEnabled = True
        Me.ComboBox_gcm.Location = New System.Drawing.Point(71, 15)
        Me.ComboBox_gcm.Name = "ComboBox_gcm"
        Me.ComboBox_gcm.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_gcm.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Location = New System.Drawing.Point(6, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "主類別"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(183, 208)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(94, 23)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        '
        'Form_goods_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(470, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_gcs_mdi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_goods_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "人員權限[編輯]"
        Me.GroupBox_gcs_mdi.ResumeLayout(False)
        Me.GroupBox_gcs_mdi.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_gs_id As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_gs_bcode As System.Windows.Forms.TextBox
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_gcs_mdi As System.Windows.Forms.GroupBox
    Friend WithEvents Button_del As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_gcm As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_gcs As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_gs_cost As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_gs_price0 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_gs_unit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_gs_name As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_gs_show_0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_gs_show_1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_gs_ps As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_print_lb_0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_print_lb_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1_print_lb As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
