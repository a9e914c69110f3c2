<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SELLREPORT_mdi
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox_sell = New System.Windows.Forms.GroupBox()
        Me.Panel_pay = New System.Windows.Forms.Panel()
        Me.Label_paymoney_val = New System.Windows.Forms.Label()
        Me.Label_Odiscount_val = New System.Windows.Forms.Label()
        Me.Label_Sdiscount_val = New System.Windows.Forms.Label()
        Me.Label_Smoney_val = New System.Windows.Forms.Label()
        Me.Label_paymoney_til = New System.Windows.Forms.Label()
        Me.Label_Odiscount_til = New System.Windows.Forms.Label()
        Me.Label_Sdiscount_til = New System.Windows.Forms.Label()
        Me.Label_Smoney_til = New System.Windows.Forms.Label()
        Me.TextBox_print_rank = New System.Windows.Forms.TextBox()
        Me.Label_print_arnk = New System.Windows.Forms.Label()
        Me.TextBox_UNO = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_invoice_sn = New System.Windows.Forms.TextBox()
        Me.TextBox_ct_name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_ur_name = New System.Windows.Forms.TextBox()
        Me.Label_ur_name = New System.Windows.Forms.Label()
        Me.TextBox_time = New System.Windows.Forms.TextBox()
        Me.TextBox_Date = New System.Windows.Forms.TextBox()
        Me.Label_time = New System.Windows.Forms.Label()
        Me.Label_Date = New System.Windows.Forms.Label()
        Me.Panel_top = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListView_buy = New System.Windows.Forms.ListView()
        Me.GroupBox_sell.SuspendLayout()
        Me.Panel_pay.SuspendLayout()
        Me.Panel_top.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button2.Location = New System.Drawing.Point(287, 372)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 31)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox_sell
        '
        Me.GroupBox_sell.Controls.Add(Me.Panel_top)
        Me.GroupBox_sell.Controls.Add(Me.Button2)
        Me.GroupBox_sell.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_sell.Name = "GroupBox_sell"
        Me.GroupBox_sell.Size = New System.Drawing.Size(635, 409)
        Me.GroupBox_sell.TabIndex = 8
        Me.GroupBox_sell.TabStop = False
        Me.GroupBox_sell.Text = "編輯視窗"
        '
        'Panel_pay
        '
        Me.Panel_pay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_pay.Controls.Add(Me.Label_paymoney_val)
        Me.Panel_pay.Controls.Add(Me.Label_Odiscount_val)
        Me.Panel_pay.Controls.Add(Me.Label_Sdiscount_val)
        Me.Panel_pay.Controls.Add(Me.Label_Smoney_val)
        Me.Panel_pay.Controls.Add(Me.Label_paymoney_til)
        Me.Panel_pay.Controls.Add(Me.Label_Odiscount_til)
        Me.Panel_pay.Controls.Add(Me.Label_Sdiscount_til)
        Me.Panel_pay.Controls.Add(Me.Label_Smoney_til)
        Me.Panel_pay.Location = New System.Drawing.Point(12, 242)
        Me.Panel_pay.Name = "Panel_pay"
        Me.Panel_pay.Size = New System.Drawing.Size(533, 40)
        Me.Panel_pay.TabIndex = 49
        '
        'Label_paymoney_val
        '
        Me.Label_paymoney_val.AutoSize = True
        Me.Label_paymoney_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_paymoney_val.Location = New System.Drawing.Point(453, 7)
        Me.Label_paymoney_val.Name = "Label_paymoney_val"
        Me.Label_paymoney_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_paymoney_val.TabIndex = 7
        Me.Label_paymoney_val.Text = "0"
        '
        'Label_Odiscount_val
        '
        Me.Label_Odiscount_val.AutoSize = True
        Me.Label_Odiscount_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Odiscount_val.Location = New System.Drawing.Point(332, 6)
        Me.Label_Odiscount_val.Name = "Label_Odiscount_val"
        Me.Label_Odiscount_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_Odiscount_val.TabIndex = 6
        Me.Label_Odiscount_val.Text = "0"
        '
        'Label_Sdiscount_val
        '
        Me.Label_Sdiscount_val.AutoSize = True
        Me.Label_Sdiscount_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Sdiscount_val.Location = New System.Drawing.Point(203, 6)
        Me.Label_Sdiscount_val.Name = "Label_Sdiscount_val"
        Me.Label_Sdiscount_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_Sdiscount_val.TabIndex = 5
        Me.Label_Sdiscount_val.Text = "0"
        '
        'Label_Smoney_val
        '
        Me.Label_Smoney_val.AutoSize = True
        Me.Label_Smoney_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Smoney_val.Location = New System.Drawing.Point(58, 7)
        Me.Label_Smoney_val.Name = "Label_Smoney_val"
        Me.Label_Smoney_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_Smoney_val.TabIndex = 4
        Me.Label_Smoney_val.Text = "0"
        '
        'Label_paymoney_til
        '
        Me.Label_paymoney_til.AutoSize = True
        Me.Label_paymoney_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_paymoney_til.Location = New System.Drawing.Point(389, 7)
        Me.Label_paymoney_til.Name = "Label_paymoney_til"
        Me.Label_paymoney_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_paymoney_til.TabIndex = 3
        Me.Label_paymoney_til.Text = "應收"
        '
        'Label_Odiscount_til
        '
        Me.Label_Odiscount_til.AutoSize = True
        Me.Label_Odiscount_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Odiscount_til.Location = New System.Drawing.Point(268, 6)
        Me.Label_Odiscount_til.Name = "Label_Odiscount_til"
        Me.Label_Odiscount_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_Odiscount_til.TabIndex = 2
        Me.Label_Odiscount_til.Text = "折扣"
        '
        'Label_Sdiscount_til
        '
        Me.Label_Sdiscount_til.AutoSize = True
        Me.Label_Sdiscount_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Sdiscount_til.Location = New System.Drawing.Point(139, 6)
        Me.Label_Sdiscount_til.Name = "Label_Sdiscount_til"
        Me.Label_Sdiscount_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_Sdiscount_til.TabIndex = 1
        Me.Label_Sdiscount_til.Text = "折讓"
        '
        'Label_Smoney_til
        '
        Me.Label_Smoney_til.AutoSize = True
        Me.Label_Smoney_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Smoney_til.Location = New System.Drawing.Point(3, 7)
        Me.Label_Smoney_til.Name = "Label_Smoney_til"
        Me.Label_Smoney_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_Smoney_til.TabIndex = 0
        Me.Label_Smoney_til.Text = "小計"
        '
        'TextBox_print_rank
        '
        Me.TextBox_print_rank.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_print_rank.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_print_rank.Location = New System.Drawing.Point(77, 70)
        Me.TextBox_print_rank.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_print_rank.Name = "TextBox_print_rank"
        Me.TextBox_print_rank.ReadOnly = True
        Me.TextBox_print_rank.Size = New System.Drawing.Size(53, 23)
        Me.TextBox_print_rank.TabIndex = 48
        '
        'Label_print_arnk
        '
        Me.Label_print_arnk.AutoSize = True
        Me.Label_print_arnk.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_print_arnk.Location = New System.Drawing.Point(31, 70)
        Me.Label_print_arnk.Name = "Label_print_arnk"
        Me.Label_print_arnk.Size = New System.Drawing.Size(40, 16)
        Me.Label_print_arnk.TabIndex = 47
        Me.Label_print_arnk.Text = "總序"
        '
        'TextBox_UNO
        '
        Me.TextBox_UNO.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_UNO.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_UNO.Location = New System.Drawing.Point(456, 41)
        Me.TextBox_UNO.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_UNO.Name = "TextBox_UNO"
        Me.TextBox_UNO.ReadOnly = True
        Me.TextBox_UNO.Size = New System.Drawing.Size(76, 23)
        Me.TextBox_UNO.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(411, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "統編"
        '
        'TextBox_invoice_sn
        '
        Me.TextBox_invoice_sn.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_invoice_sn.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_invoice_sn.Location = New System.Drawing.Point(271, 41)
        Me.TextBox_invoice_sn.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_invoice_sn.Name = "TextBox_invoice_sn"
        Me.TextBox_invoice_sn.ReadOnly = True
        Me.TextBox_invoice_sn.Size = New System.Drawing.Size(78, 23)
        Me.TextBox_invoice_sn.TabIndex = 44
        '
        'TextBox_ct_name
        '
        Me.TextBox_ct_name.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_ct_name.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_ct_name.Location = New System.Drawing.Point(77, 41)
        Me.TextBox_ct_name.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_ct_name.Name = "TextBox_ct_name"
        Me.TextBox_ct_name.ReadOnly = True
        Me.TextBox_ct_name.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_ct_name.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(227, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "發票"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(31, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "客戶"
        '
        'TextBox_ur_name
        '
        Me.TextBox_ur_name.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_ur_name.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_ur_name.Location = New System.Drawing.Point(457, 12)
        Me.TextBox_ur_name.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_ur_name.Name = "TextBox_ur_name"
        Me.TextBox_ur_name.ReadOnly = True
        Me.TextBox_ur_name.Size = New System.Drawing.Size(75, 23)
        Me.TextBox_ur_name.TabIndex = 40
        '
        'Label_ur_name
        '
        Me.Label_ur_name.AutoSize = True
        Me.Label_ur_name.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_ur_name.Location = New System.Drawing.Point(411, 15)
        Me.Label_ur_name.Name = "Label_ur_name"
        Me.Label_ur_name.Size = New System.Drawing.Size(40, 16)
        Me.Label_ur_name.TabIndex = 39
        Me.Label_ur_name.Text = "收銀"
        '
        'TextBox_time
        '
        Me.TextBox_time.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_time.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_time.Location = New System.Drawing.Point(271, 12)
        Me.TextBox_time.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_time.Name = "TextBox_time"
        Me.TextBox_time.ReadOnly = True
        Me.TextBox_time.Size = New System.Drawing.Size(56, 23)
        Me.TextBox_time.TabIndex = 38
        '
        'TextBox_Date
        '
        Me.TextBox_Date.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_Date.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_Date.Location = New System.Drawing.Point(77, 12)
        Me.TextBox_Date.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Date.Name = "TextBox_Date"
        Me.TextBox_Date.ReadOnly = True
        Me.TextBox_Date.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_Date.TabIndex = 37
        '
        'Label_time
        '
        Me.Label_time.AutoSize = True
        Me.Label_time.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_time.Location = New System.Drawing.Point(227, 15)
        Me.Label_time.Name = "Label_time"
        Me.Label_time.Size = New System.Drawing.Size(40, 16)
        Me.Label_time.TabIndex = 36
        Me.Label_time.Text = "時間"
        '
        'Label_Date
        '
        Me.Label_Date.AutoSize = True
        Me.Label_Date.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Date.Location = New System.Drawing.Point(31, 15)
        Me.Label_Date.Name = "Label_Date"
        Me.Label_Date.Size = New System.Drawing.Size(40, 16)
        Me.Label_Date.TabIndex = 35
        Me.Label_Date.Text = "日期"
        '
        'Panel_top
        '
        Me.Panel_top.Controls.Add(Me.Panel1)
        Me.Panel_top.Controls.Add(Me.TextBox_ct_name)
        Me.Panel_top.Controls.Add(Me.ListView_buy)
        Me.Panel_top.Controls.Add(Me.Panel_pay)
        Me.Panel_top.Controls.Add(Me.Label_Date)
        Me.Panel_top.Controls.Add(Me.TextBox_print_rank)
        Me.Panel_top.Controls.Add(Me.Label_time)
        Me.Panel_top.Controls.Add(Me.Label_print_arnk)
        Me.Panel_top.Controls.Add(Me.TextBox_Date)
        Me.Panel_top.Controls.Add(Me.TextBox_UNO)
        Me.Panel_top.Controls.Add(Me.TextBox_time)
        Me.Panel_top.Controls.Add(Me.Label6)
        Me.Panel_top.Controls.Add(Me.Label_ur_name)
        Me.Panel_top.Controls.Add(Me.TextBox_invoice_sn)
        Me.Panel_top.Controls.Add(Me.TextBox_ur_name)
        Me.Panel_top.Controls.Add(Me.Label8)
        Me.Panel_top.Controls.Add(Me.Label7)
        Me.Panel_top.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Panel_top.Location = New System.Drawing.Point(7, 21)
        Me.Panel_top.Name = "Panel_top"
        Me.Panel_top.Size = New System.Drawing.Size(564, 332)
        Me.Panel_top.TabIndex = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 111)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(533, 29)
        Me.Panel1.TabIndex = 52
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(472, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 21)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "金額"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(389, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 21)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "單價"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(309, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 21)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "數量"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 21)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "商品名稱"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 21)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "項"
        '
        'ListView_buy
        '
        Me.ListView_buy.BackColor = System.Drawing.Color.White
        Me.ListView_buy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_buy.Location = New System.Drawing.Point(12, 146)
        Me.ListView_buy.Name = "ListView_buy"
        Me.ListView_buy.Size = New System.Drawing.Size(533, 90)
        Me.ListView_buy.TabIndex = 51
        Me.ListView_buy.UseCompatibleStateImageBehavior = False
        '
        'Form_SELLREPORT_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(595, 433)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_sell)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_SELLREPORT_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "人員權限[編輯]"
        Me.GroupBox_sell.ResumeLayout(False)
        Me.GroupBox_sell.PerformLayout()
        Me.Panel_pay.ResumeLayout(False)
        Me.Panel_pay.PerformLayout()
        Me.Panel_top.ResumeLayout(False)
        Me.Panel_top.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_sell As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_print_rank As System.Windows.Forms.TextBox
    Friend WithEvents Label_print_arnk As System.Windows.Forms.Label
    Friend WithEvents TextBox_UNO As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_invoice_sn As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ct_name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ur_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_ur_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_time As System.Windows.Forms.TextBox
    Friend WithEvents Label_time As System.Windows.Forms.Label
    Friend WithEvents Label_Date As System.Windows.Forms.Label
    Friend WithEvents TextBox_Date As System.Windows.Forms.TextBox
    Friend WithEvents Panel_pay As System.Windows.Forms.Panel
    Friend WithEvents Label_paymoney_val As System.Windows.Forms.Label
    Friend WithEvents Label_Odiscount_val As System.Windows.Forms.Label
    Friend WithEvents Label_Sdiscount_val As System.Windows.Forms.Label
    Friend WithEvents Label_Smoney_val As System.Windows.Forms.Label
    Friend WithEvents Label_paymoney_til As System.Windows.Forms.Label
    Friend WithEvents Label_Odiscount_til As System.Windows.Forms.Label
    Friend WithEvents Label_Sdiscount_til As System.Windows.Forms.Label
    Friend WithEvents Label_Smoney_til As System.Windows.Forms.Label
    Friend WithEvents Panel_top As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListView_buy As System.Windows.Forms.ListView
End Class
