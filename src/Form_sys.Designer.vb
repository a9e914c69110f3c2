<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_sys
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
        Me.Button_sys_save = New System.Windows.Forms.Button
        Me.GroupBox_sys = New System.Windows.Forms.GroupBox
        Me.Button_poskeyset = New System.Windows.Forms.Button
        Me.TextBox_CompInvNo = New System.Windows.Forms.TextBox
        Me.Label_inv_no = New System.Windows.Forms.Label
        Me.TextBox_CompTel = New System.Windows.Forms.TextBox
        Me.Label_inv_tel = New System.Windows.Forms.Label
        Me.TextBox_LB_TIL = New System.Windows.Forms.TextBox
        Me.Label_LB_TIL = New System.Windows.Forms.Label
        Me.Label_lb_doc = New System.Windows.Forms.Label
        Me.TextBox_CompAdd = New System.Windows.Forms.TextBox
        Me.Label_CADD = New System.Windows.Forms.Label
        Me.TextBox_CompTitle = New System.Windows.Forms.TextBox
        Me.Label_CNAME = New System.Windows.Forms.Label
        Me.ComboBox_LP = New System.Windows.Forms.ComboBox
        Me.CheckBox_LP = New System.Windows.Forms.CheckBox
        Me.Label_inv_doc = New System.Windows.Forms.Label
        Me.ComboBox_inv = New System.Windows.Forms.ComboBox
        Me.CheckBox_inv = New System.Windows.Forms.CheckBox
        Me.Label_Lprint = New System.Windows.Forms.Label
        Me.Label_inv = New System.Windows.Forms.Label
        Me.RadioButton_en = New System.Windows.Forms.RadioButton
        Me.RadioButton_cn = New System.Windows.Forms.RadioButton
        Me.RadioButton_tw = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_mac = New System.Windows.Forms.TextBox
        Me.Label_mac = New System.Windows.Forms.Label
        Me.GroupBox_sys.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_sys_save
        '
        Me.Button_sys_save.Location = New System.Drawing.Point(108, 321)
        Me.Button_sys_save.Name = "Button_sys_save"
        Me.Button_sys_save.Size = New System.Drawing.Size(198, 32)
        Me.Button_sys_save.TabIndex = 6
        Me.Button_sys_save.Text = "儲存"
        Me.Button_sys_save.UseVisualStyleBackColor = True
        '
        'GroupBox_sys
        '
        Me.GroupBox_sys.Controls.Add(Me.TextBox_mac)
        Me.GroupBox_sys.Controls.Add(Me.Label_mac)
        Me.GroupBox_sys.Controls.Add(Me.Button_poskeyset)
        Me.GroupBox_sys.Controls.Add(Me.TextBox_CompInvNo)
        Me.GroupBox_sys.Controls.Add(Me.Label_inv_no)
        Me.GroupBox_sys.Controls.Add(Me.TextBox_CompTel)
        Me.GroupBox_sys.Controls.Add(Me.Label_inv_tel)
        Me.GroupBox_sys.Controls.Add(Me.TextBox_LB_TIL)
        Me.GroupBox_sys.Controls.Add(Me.Label_LB_TIL)
        Me.GroupBox_sys.Controls.Add(Me.Label_lb_doc)
        Me.GroupBox_sys.Controls.Add(Me.TextBox_CompAdd)
        Me.GroupBox_sys.Controls.Add(Me.Label_CADD)
        Me.GroupBox_sys.Controls.Add(Me.TextBox_CompTitle)
        Me.GroupBox_sys.Controls.Add(Me.Label_CNAME)
        Me.GroupBox_sys.Controls.Add(Me.ComboBox_LP)
        Me.GroupBox_sys.Controls.Add(Me.CheckBox_LP)
        Me.GroupBox_sys.Controls.Add(Me.Label_inv_doc)
        Me.GroupBox_sys.Controls.Add(Me.ComboBox_inv)
        Me.GroupBox_sys.Controls.Add(Me.CheckBox_inv)
        Me.GroupBox_sys.Controls.Add(Me.Label_Lprint)
        Me.GroupBox_sys.Controls.Add(Me.Label_inv)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_en)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_cn)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_tw)
        Me.GroupBox_sys.Controls.Add(Me.Label3)
        Me.GroupBox_sys.Controls.Add(Me.Button_sys_save)
        Me.GroupBox_sys.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_sys.Name = "GroupBox_sys"
        Me.GroupBox_sys.Size = New System.Drawing.Size(425, 359)
        Me.GroupBox_sys.TabIndex = 7
        Me.GroupBox_sys.TabStop = False
        Me.GroupBox_sys.Text = "系統設定"
        '
        'Button_poskeyset
        '
        Me.Button_poskeyset.AutoEllipsis = True
        Me.Button_poskeyset.Location = New System.Drawing.Point(234, 144)
        Me.Button_poskeyset.Name = "Button_poskeyset"
        Me.Button_poskeyset.Size = New System.Drawing.Size(175, 23)
        Me.Button_poskeyset.TabIndex = 31
        Me.Button_poskeyset.Text = "pos key set"
        Me.Button_poskeyset.UseVisualStyleBackColor = True
        '
        'TextBox_CompInvNo
        '
        Me.TextBox_CompInvNo.Enabled = False
        Me.TextBox_CompInvNo.Location = New System.Drawing.Point(100, 173)
        Me.TextBox_CompInvNo.Name = "TextBox_CompInvNo"
        Me.TextBox_CompInvNo.Size = New System.Drawing.Size(101, 22)
        Me.TextBox_CompInvNo.TabIndex = 30
        '
        'Label_inv_no
        '
        Me.Label_inv_no.AutoEllipsis = True
        Me.Label_inv_no.Location = New System.Drawing.Point(6, 174)
        Me.Label_inv_no.Name = "Label_inv_no"
        Me.Label_inv_no.Size = New System.Drawing.Size(88, 16)
        Me.Label_inv_no.TabIndex = 29
        Me.Label_inv_no.Text = "inv_no"
        Me.Label_inv_no.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_CompTel
        '
        Me.TextBox_CompTel.Enabled = False
        Me.TextBox_CompTel.Location = New System.Drawing.Point(100, 143)
        Me.TextBox_CompTel.Name = "TextBox_CompTel"
        Me.TextBox_CompTel.Size = New System.Drawing.Size(101, 22)
        Me.TextBox_CompTel.TabIndex = 28
        '
        'Label_inv_tel
        '
        Me.Label_inv_tel.AutoEllipsis = True
        Me.Label_inv_tel.Location = New System.Drawing.Point(6, 144)
        Me.Label_inv_tel.Name = "Label_inv_tel"
        Me.Label_inv_tel.Size = New System.Drawing.Size(88, 16)
        Me.Label_inv_tel.TabIndex = 27
        Me.Label_inv_tel.Text = "inv_tel"
        Me.Label_inv_tel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_LB_TIL
        '
        Me.TextBox_LB_TIL.Enabled = False
        Me.TextBox_LB_TIL.Location = New System.Drawing.Point(100, 270)
        Me.TextBox_LB_TIL.Name = "TextBox_LB_TIL"
        Me.TextBox_LB_TIL.Size = New System.Drawing.Size(101, 22)
        Me.TextBox_LB_TIL.TabIndex = 26
        '
        'Label_LB_TIL
        '
        Me.Label_LB_TIL.AutoEllipsis = True
        Me.Label_LB_TIL.Location = New System.Drawing.Point(6, 270)
        Me.Label_LB_TIL.Name = "Label_LB_TIL"
        Me.Label_LB_TIL.Size = New System.Drawing.Size(88, 16)
        Me.Label_LB_TIL.TabIndex = 25
        Me.Label_LB_TIL.Text = "LABEL_TITLE"
        Me.Label_LB_TIL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_lb_doc
        '
        Me.Label_lb_doc.Location = New System.Drawing.Point(249, 245)
        Me.Label_lb_doc.Name = "Label_lb_doc"
        Me.Label_lb_doc.Size = New System.Drawing.Size(170, 16)
        Me.Label_lb_doc.TabIndex = 24
        Me.Label_lb_doc.Text = "*.紙張尺寸"
        '
        'TextBox_CompAdd
        '
        Me.TextBox_CompAdd.Enabled = False
        Me.TextBox_CompAdd.Location = New System.Drawing.Point(100, 112)
        Me.TextBox_CompAdd.Name = "TextBox_CompAdd"
        Me.TextBox_CompAdd.Size = New System.Drawing.Size(183, 22)
        Me.TextBox_CompAdd.TabIndex = 23
        '
        'Label_CADD
        '
        Me.Label_CADD.AutoEllipsis = True
        Me.Label_CADD.Location = New System.Drawing.Point(6, 113)
        Me.Label_CADD.Name = "Label_CADD"
        Me.Label_CADD.Size = New System.Drawing.Size(88, 16)
        Me.Label_CADD.TabIndex = 22
        Me.Label_CADD.Text = "公司地址"
        Me.Label_CADD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_CompTitle
        '
        Me.TextBox_CompTitle.Enabled = False
        Me.TextBox_CompTitle.Location = New System.Drawing.Point(100, 80)
        Me.TextBox_CompTitle.Name = "TextBox_CompTitle"
        Me.TextBox_CompTitle.Size = New System.Drawing.Size(183, 22)
        Me.TextBox_CompTitle.TabIndex = 21
        '
        'Label_CNAME
        '
        Me.Label_CNAME.AutoEllipsis = True
        Me.Label_CNAME.Location = New System.Drawing.Point(6, 81)
        Me.Label_CNAME.Name = "Label_CNAME"
        Me.Label_CNAME.Size = New System.Drawing.Size(88, 16)
        Me.Label_CNAME.TabIndex = 20
        Me.Label_CNAME.Text = "公司名稱"
        Me.Label_CNAME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_LP
        '
        Me.ComboBox_LP.Enabled = False
        Me.ComboBox_LP.FormattingEnabled = True
        Me.ComboBox_LP.Location = New System.Drawing.Point(122, 241)
        Me.ComboBox_LP.Name = "ComboBox_LP"
        Me.ComboBox_LP.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_LP.TabIndex = 19
        '
        'CheckBox_LP
        '
        Me.CheckBox_LP.AutoSize = True
        Me.CheckBox_LP.Location = New System.Drawing.Point(101, 243)
        Me.CheckBox_LP.Name = "CheckBox_LP"
        Me.CheckBox_LP.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_LP.TabIndex = 18
        Me.CheckBox_LP.UseVisualStyleBackColor = True
        '
        'Label_inv_doc
        '
        Me.Label_inv_doc.Location = New System.Drawing.Point(249, 54)
        Me.Label_inv_doc.Name = "Label_inv_doc"
        Me.Label_inv_doc.Size = New System.Drawing.Size(170, 16)
        Me.Label_inv_doc.TabIndex = 17
        Me.Label_inv_doc.Text = "*.紙張尺寸"
        '
        'ComboBox_inv
        '
        Me.ComboBox_inv.Enabled = False
        Me.ComboBox_inv.FormattingEnabled = True
        Me.ComboBox_inv.Location = New System.Drawing.Point(122, 50)
        Me.ComboBox_inv.Name = "ComboBox_inv"
        Me.ComboBox_inv.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_inv.TabIndex = 16
        '
        'CheckBox_inv
        '
        Me.CheckBox_inv.AutoSize = True
        Me.CheckBox_inv.Location = New System.Drawing.Point(101, 52)
        Me.CheckBox_inv.Name = "CheckBox_inv"
        Me.CheckBox_inv.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_inv.TabIndex = 15
        Me.CheckBox_inv.UseVisualStyleBackColor = True
        '
        'Label_Lprint
        '
        Me.Label_Lprint.AutoEllipsis = True
        Me.Label_Lprint.Location = New System.Drawing.Point(6, 241)
        Me.Label_Lprint.Name = "Label_Lprint"
        Me.Label_Lprint.Size = New System.Drawing.Size(88, 16)
        Me.Label_Lprint.TabIndex = 14
        Me.Label_Lprint.Text = "標籤機"
        Me.Label_Lprint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_inv
        '
        Me.Label_inv.AutoEllipsis = True
        Me.Label_inv.Location = New System.Drawing.Point(6, 50)
        Me.Label_inv.Name = "Label_inv"
        Me.Label_inv.Size = New System.Drawing.Size(88, 16)
        Me.Label_inv.TabIndex = 13
        Me.Label_inv.Text = "發票機"
        Me.Label_inv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton_en
        '
        Me.RadioButton_en.AutoSize = True
        Me.RadioButton_en.Location = New System.Drawing.Point(248, 20)
        Me.RadioButton_en.Name = "RadioButton_en"
        Me.RadioButton_en.Size = New System.Drawing.Size(58, 16)
        Me.RadioButton_en.TabIndex = 12
        Me.RadioButton_en.TabStop = True
        Me.RadioButton_en.Text = "English"
        Me.RadioButton_en.UseVisualStyleBackColor = True
        '
        'RadioButton_cn
        '
        Me.RadioButton_cn.AutoSize = True
        Me.RadioButton_cn.Location = New System.Drawing.Point(177, 19)
        Me.RadioButton_cn.Name = "RadioButton_cn"
        Me.RadioButton_cn.Size = New System.Drawing.Size(51, 16)
        Me.RadioButton_cn.TabIndex = 11
        Me.RadioButton_cn.TabStop = True
        Me.RadioButton_cn.Text = "China"
        Me.RadioButton_cn.UseVisualStyleBackColor = True
        '
        'RadioButton_tw
        '
        Me.RadioButton_tw.AutoSize = True
        Me.RadioButton_tw.Location = New System.Drawing.Point(100, 20)
        Me.RadioButton_tw.Name = "RadioButton_tw"
        Me.RadioButton_tw.Size = New System.Drawing.Size(57, 16)
        Me.RadioButton_tw.TabIndex = 10
        Me.RadioButton_tw.TabStop = True
        Me.RadioButton_tw.Text = "Taiwan"
        Me.RadioButton_tw.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "選擇語言"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_mac
        '
        Me.TextBox_mac.Enabled = False
        Me.TextBox_mac.Location = New System.Drawing.Point(100, 204)
        Me.TextBox_mac.Name = "TextBox_mac"
        Me.TextBox_mac.Size = New System.Drawing.Size(101, 22)
        Me.TextBox_mac.TabIndex = 33
        '
        'Label_mac
        '
        Me.Label_mac.AutoEllipsis = True
        Me.Label_mac.Location = New System.Drawing.Point(6, 205)
        Me.Label_mac.Name = "Label_mac"
        Me.Label_mac.Size = New System.Drawing.Size(88, 16)
        Me.Label_mac.TabIndex = 32
        Me.Label_mac.Text = "inv_mac"
        Me.Label_mac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_sys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 383)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_sys)
        Me.Name = "Form_sys"
        Me.Text = "系統設定"
        Me.GroupBox_sys.ResumeLayout(False)
        Me.GroupBox_sys.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_sys_save As System.Windows.Forms.Button
    Friend WithEvents GroupBox_sys As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_en As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_cn As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_tw As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_inv_doc As System.Windows.Forms.Label
    Friend WithEvents ComboBox_inv As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_inv As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Lprint As System.Windows.Forms.Label
    Friend WithEvents Label_inv As System.Windows.Forms.Label
    Friend WithEvents ComboBox_LP As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_LP As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_CompAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label_CADD As System.Windows.Forms.Label
    Friend WithEvents TextBox_CompTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label_CNAME As System.Windows.Forms.Label
    Friend WithEvents Label_lb_doc As System.Windows.Forms.Label
    Friend WithEvents TextBox_LB_TIL As System.Windows.Forms.TextBox
    Friend WithEvents Label_LB_TIL As System.Windows.Forms.Label
    Friend WithEvents TextBox_CompTel As System.Windows.Forms.TextBox
    Friend WithEvents Label_inv_tel As System.Windows.Forms.Label
    Friend WithEvents TextBox_CompInvNo As System.Windows.Forms.TextBox
    Friend WithEvents Label_inv_no As System.Windows.Forms.Label
    Friend WithEvents Button_poskeyset As System.Windows.Forms.Button
    Friend WithEvents TextBox_mac As System.Windows.Forms.TextBox
    Friend WithEvents Label_mac As System.Windows.Forms.Label
End Class
