<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_cust_mdi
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
        Me.ComboBox_a1 = New System.Windows.Forms.ComboBox
        Me.ComboBox_a2 = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DateTimePicker_bdate = New System.Windows.Forms.DateTimePicker
        Me.TextBox_ct_add_str = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox_ct_tel = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button_del = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_ct_name = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox_ct_no = New System.Windows.Forms.TextBox
        Me.Button1_save = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_a1
        '
        Me.ComboBox_a1.FormattingEnabled = True
        Me.ComboBox_a1.Location = New System.Drawing.Point(61, 66)
        Me.ComboBox_a1.Name = "ComboBox_a1"
        Me.ComboBox_a1.Size = New System.Drawing.Size(68, 20)
        Me.ComboBox_a1.TabIndex = 0
        '
        'ComboBox_a2
        '
        Me.ComboBox_a2.FormattingEnabled = True
        Me.ComboBox_a2.Location = New System.Drawing.Point(61, 101)
        Me.ComboBox_a2.Name = "ComboBox_a2"
        Me.ComboBox_a2.Size = New System.Drawing.Size(67, 20)
        Me.ComboBox_a2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(199, 190)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(52, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DateTimePicker_bdate)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_add_str)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_tel)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ComboBox_a2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_a1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button_del)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_no)
        Me.GroupBox1.Controls.Add(Me.Button1_save)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(286, 206)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "編輯視窗"
        '
        'DateTimePicker_bdate
        '
        Me.DateTimePicker_bdate.Location = New System.Drawing.Point(187, 99)
        Me.DateTimePicker_bdate.Name = "DateTimePicker_bdate"
        Me.DateTimePicker_bdate.Size = New System.Drawing.Size(84, 22)
        Me.DateTimePicker_bdate.TabIndex = 15
        '
        'TextBox_ct_add_str
        '
        Me.TextBox_ct_add_str.Location = New System.Drawing.Point(61, 134)
        Me.TextBox_ct_add_str.Name = "TextBox_ct_add_str"
        Me.TextBox_ct_add_str.Size = New System.Drawing.Size(209, 22)
        Me.TextBox_ct_add_str.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "區域"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "縣市"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_ct_tel
        '
        Me.TextBox_ct_tel.Location = New System.Drawing.Point(204, 63)
        Me.TextBox_ct_tel.Name = "TextBox_ct_tel"
        Me.TextBox_ct_tel.Size = New System.Drawing.Size(66, 22)
        Me.TextBox_ct_tel.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.Location = New System.Drawing.Point(135, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 23)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "連絡電話"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 19)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "地址"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(111, 177)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(52, 23)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(135, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "生日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ct_name
        '
        Me.TextBox_ct_name.Location = New System.Drawing.Point(204, 25)
        Me.TextBox_ct_name.Name = "TextBox_ct_name"
        Me.TextBox_ct_name.Size = New System.Drawing.Size(67, 22)
        Me.TextBox_ct_name.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(135, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "姓名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ct_no
        '
        Me.TextBox_ct_no.Location = New System.Drawing.Point(61, 25)
        Me.TextBox_ct_no.Name = "TextBox_ct_no"
        Me.TextBox_ct_no.Size = New System.Drawing.Size(68, 22)
        Me.TextBox_ct_no.TabIndex = 3
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(12, 177)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(52, 23)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(218, 177)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "取消"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_cust_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_cust_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "客戶資料"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBox_a1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_a2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_del As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_no As System.Windows.Forms.TextBox
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_tel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_add_str As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker_bdate As System.Windows.Forms.DateTimePicker
End Class
