<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PrintINV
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
        Me.Button_set = New System.Windows.Forms.Button
        Me.Button_preview = New System.Windows.Forms.Button
        Me.Button_print = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Panel_center = New System.Windows.Forms.Panel
        Me.Label_CompTel = New System.Windows.Forms.Label
        Me.Panel_list = New System.Windows.Forms.Panel
        Me.Label1_CustName = New System.Windows.Forms.Label
        Me.Label_Date_Uno = New System.Windows.Forms.Label
        Me.Label_NextPage = New System.Windows.Forms.Label
        Me.Label_tax_money = New System.Windows.Forms.Label
        Me.Label_Tmoney = New System.Windows.Forms.Label
        Me.Label_tax_pa = New System.Windows.Forms.Label
        Me.Label_pay_mode = New System.Windows.Forms.Label
        Me.Label_CompAdd = New System.Windows.Forms.Label
        Me.Label_CompName = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel_center.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        'Button_set
        Me.Button_set.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_set.AutoEllipsis = True
        Me.Button_set.Location = New System.Drawing.Point(0, 3)
        Me.Button_set.Name = "Button_set"
        Me.Button_set.Size = New System.Drawing.Size(74, 23)
        Me.Button_set.TabIndex = 0
        Me.Button_set.Text = "印表機設定"
        Me.Button_set.UseVisualStyleBackColor = True
        'Button_preview
        Me.Button_preview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_preview.AutoEllipsis = True
        Me.Button_preview.Location = New System.Drawing.Point(80, 3)
        Me.Button_preview.Name = "Button_preview"
        Me.Button_preview.Size = New System.Drawing.Size(40, 23)
        Me.Button_preview.TabIndex = 1
        Me.Button_preview.Text = "預覽"
        Me.Button_preview.UseVisualStyleBackColor = True
        'Button_print
        Me.Button_print.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_print.AutoEllipsis = True
        Me.Button_print.Location = New System.Drawing.Point(126, 3)
        Me.Button_print.Name = "Button_print"
        Me.Button_print.Size = New System.Drawing.Size(45, 23)
        Me.Button_print.TabIndex = 2
        Me.Button_print.Text = "列印"
        Me.Button_print.UseVisualStyleBackColor = True
        'Button4
        Me.Button4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.AutoEllipsis = True
        Me.Button4.Location = New System.Drawing.Point(177, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(44, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "關閉"
        Me.Button4.UseVisualStyleBackColor = True
        'Panel_center
        Me.Panel_center.Controls.Add(Me.Label_CompTel)
        Me.Panel_center.Controls.Add(Me.Panel_list)
        Me.Panel_center.Controls.Add(Me.Label1_CustName)
        Me.Panel_center.Controls.Add(Me.Label_Date_Uno)
        Me.Panel_center.Controls.Add(Me.Label_NextPage)
        Me.Panel_center.Controls.Add(Me.Label_tax_money)
        Me.Panel_center.Controls.Add(Me.Label_Tmoney)
        Me.Panel_center.Controls.Add(Me.Label_tax_pa)
        Me.Panel_center.Controls.Add(Me.Label_pay_mode)
        Me.Panel_center.Controls.Add(Me.Label_CompAdd)
        Me.Panel_center.Controls.Add(Me.Label_CompName)
        Me.Panel_center.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Panel_center.Location = New System.Drawing.Point(9, 30)
        Me.Panel_center.Name = "Panel_center"
        Me.Panel_center.Size = New System.Drawing.Size(239, 408)
        Me.Panel_center.TabIndex = 6
        'Label_CompTel
        Me.Label_CompTel.AutoEllipsis = True
        Me.Label_CompTel.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_CompTel.Location = New System.Drawing.Point(3, 44)
        Me.Label_CompTel.Name = "Label_CompTel"
        Me.Label_CompTel.Size = New System.Drawing.Size(233, 16)
        Me.Label_CompTel.TabIndex = 13
        Me.Label_CompTel.Text = "公司電話"
        Me.Label_CompTel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Panel_list
        Me.Panel_list.Location = New System.Drawing.Point(6, 101)
        Me.Panel_list.Name = "Panel_list"
        Me.Panel_list.Size = New System.Drawing.Size(230, 234)
        Me.Panel_list.TabIndex = 12
        'Label1_CustName
        Me.Label1_CustName.AutoSize = True
        Me.Label1_CustName.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1_CustName.Location = New System.Drawing.Point(55, 76)
        Me.Label1_CustName.Name = "Label1_CustName"
        Me.Label1_CustName.Size = New System.Drawing.Size(56, 16)
        Me.Label1_CustName.TabIndex = 11
        Me.Label1_CustName.Text = "買受人"
        'Label_Date_Uno
        Me.Label_Date_Uno.AutoSize = True
        Me.Label_Date_Uno.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Date_Uno.Location = New System.Drawing.Point(40, 60)
        Me.Label_Date_Uno.Name = "Label_Date_Uno"
        Me.Label_Date_Uno.Size = New System.Drawing.Size(112, 16)
        Me.Label_Date_Uno.TabIndex = 9
        Me.Label_Date_Uno.Text = "日期時間#統編"
        'Label_NextPage
        Me.Label_NextPage.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_NextPage.Location = New System.Drawing.Point(77, 344)
        Me.Label_NextPage.Name = "Label_NextPage"
        Me.Label_NextPage.Size = New System.Drawing.Size(101, 16)
        Me.Label_NextPage.TabIndex = 8
        Me.Label_NextPage.Text = "小計"
        Me.Label_NextPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label_tax_money
        Me.Label_tax_money.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_tax_money.Location = New System.Drawing.Point(172, 365)
        Me.Label_tax_money.Name = "Label_tax_money"
        Me.Label_tax_money.Size = New System.Drawing.Size(64, 16)
        Me.Label_tax_money.TabIndex = 7
        Me.Label_tax_money.Text = "營業稅$"
        Me.Label_tax_money.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label_Tmoney
        Me.Label_Tmoney.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Tmoney.Location = New System.Drawing.Point(175, 381)
        Me.Label_Tmoney.Name = "Label_Tmoney"
        Me.Label_Tmoney.Size = New System.Drawing.Size(61, 16)
        Me.Label_Tmoney.TabIndex = 6
        Me.Label_Tmoney.Text = "總計"
        Me.Label_Tmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label_Tmoney.Visible = False
        'Label_tax_pa
        Me.Label_tax_pa.AutoSize = True
        Me.Label_tax_pa.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_tax_pa.Location = New System.Drawing.Point(50, 365)
        Me.Label_tax_pa.Name = "Label_tax_pa"
        Me.Label_tax_pa.Size = New System.Drawing.Size(69, 16)
        Me.Label_tax_pa.TabIndex = 5
        Me.Label_tax_pa.Text = "營業稅%"
        'Label_pay_mode
        Me.Label_pay_mode.AutoSize = True
        Me.Label_pay_mode.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_pay_mode.Location = New System.Drawing.Point(50, 381)
        Me.Label_pay_mode.Name = "Label_pay_mode"
        Me.Label_pay_mode.Size = New System.Drawing.Size(40, 16)
        Me.Label_pay_mode.TabIndex = 4
        Me.Label_pay_mode.Text = "現金"
        Me.Label_pay_mode.Visible = False
        'Label_CompAdd
        Me.Label_CompAdd.AutoEllipsis = True
        Me.Label_CompAdd.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_CompAdd.Location = New System.Drawing.Point(3, 26)
        Me.Label_CompAdd.Name = "Label_CompAdd"
        Me.Label_CompAdd.Size = New System.Drawing.Size(233, 16)
        Me.Label_CompAdd.TabIndex = 3
        Me.Label_CompAdd.Text = "公司地址"
        Me.Label_CompAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label_CompName
        Me.Label_CompName.AutoEllipsis = True
        Me.Label_CompName.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_CompName.Location = New System.Drawing.Point(3, 7)
        Me.Label_CompName.Name = "Label_CompName"
        Me.Label_CompName.Size = New System.Drawing.Size(233, 16)
        Me.Label_CompName.TabIndex = 2
        Me.Label_CompName.Text = "公司名稱abcd"
        Me.Label_CompName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Panel2
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button_print)
        Me.Panel2.Controls.Add(Me.Button_preview)
        Me.Panel2.Controls.Add(Me.Button_set)
        Me.Panel2.Location = New System.Drawing.Point(9, 453)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(236, 34)
        Me.Panel2.TabIndex = 9
        'Form_PrintINV
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(265, 490)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_center)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_PrintINV"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "列印視窗"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.Panel_center.ResumeLayout(False)
        Me.Panel_center.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_set As System.Windows.Forms.Button
    Friend WithEvents Button_preview As System.Windows.Forms.Button
    Friend WithEvents Button_print As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel_center As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_CompName As System.Windows.Forms.Label
    Friend WithEvents Label_NextPage As System.Windows.Forms.Label
    Friend WithEvents Label_tax_money As System.Windows.Forms.Label
    Friend WithEvents Label_Tmoney As System.Windows.Forms.Label
    Friend WithEvents Label_tax_pa As System.Windows.Forms.Label
    Friend WithEvents Label_pay_mode As System.Windows.Forms.Label
    Friend WithEvents Label_CompAdd As System.Windows.Forms.Label
    Friend WithEvents Label_Date_Uno As System.Windows.Forms.Label
    Friend WithEvents Label1_CustName As System.Windows.Forms.Label
    Friend WithEvents Panel_list As System.Windows.Forms.Panel
    Friend WithEvents Label_CompTel As System.Windows.Forms.Label
End Class
