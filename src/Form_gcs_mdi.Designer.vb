<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_gcs_mdi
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_c2_idx = New System.Windows.Forms.TextBox
        Me.TextBox_c2_name = New System.Windows.Forms.TextBox
        Me.Button1_save = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox_gcs_mdi = New System.Windows.Forms.GroupBox
        Me.ComboBox_gcm = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_del = New System.Windows.Forms.Button
        Me.Label_c2_id = New System.Windows.Forms.Label
        Me.TextBox_c2_id = New System.Windows.Forms.TextBox
        Me.GroupBox_gcs_mdi.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(167, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "順序"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(23, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "名稱"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_c2_idx
        '
        Me.TextBox_c2_idx.Location = New System.Drawing.Point(231, 18)
        Me.TextBox_c2_idx.Name = "TextBox_c2_idx"
        Me.TextBox_c2_idx.Size = New System.Drawing.Size(38, 22)
        Me.TextBox_c2_idx.TabIndex = 3
        '
        'TextBox_c2_name
        '
        Me.TextBox_c2_name.Location = New System.Drawing.Point(79, 52)
        Me.TextBox_c2_name.Name = "TextBox_c2_name"
        Me.TextBox_c2_name.Size = New System.Drawing.Size(67, 22)
        Me.TextBox_c2_name.TabIndex = 5
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(8, 97)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(67, 23)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(180, 97)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox_gcs_mdi
        '
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label_c2_id)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_c2_id)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_gcm)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label2)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button_del)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label3)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_c2_name)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_c2_idx)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button1_save)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label1)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button2)
        Me.GroupBox_gcs_mdi.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_gcs_mdi.Name = "GroupBox_gcs_mdi"
        Me.GroupBox_gcs_mdi.Size = New System.Drawing.Size(275, 126)
        Me.GroupBox_gcs_mdi.TabIndex = 8
        Me.GroupBox_gcs_mdi.TabStop = False
        Me.GroupBox_gcs_mdi.Text = "編輯視窗"
        '
        'ComboBox_gcm
        '
        Me.ComboBox_gcm.FormattingEnabled = True
        Me.ComboBox_gcm.Location = New System.Drawing.Point(79, 17)
        Me.ComboBox_gcm.Name = "ComboBox_gcm"
        Me.ComboBox_gcm.Size = New System.Drawing.Size(82, 20)
        Me.ComboBox_gcm.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "主類別"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(94, 97)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(67, 23)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        '
        'Label_c2_id
        '
        Me.Label_c2_id.Location = New System.Drawing.Point(167, 54)
        Me.Label_c2_id.Name = "Label_c2_id"
        Me.Label_c2_id.Size = New System.Drawing.Size(56, 20)
        Me.Label_c2_id.TabIndex = 12
        Me.Label_c2_id.Text = "c2_id"
        Me.Label_c2_id.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_c2_id
        '
        Me.TextBox_c2_id.Location = New System.Drawing.Point(232, 52)
        Me.TextBox_c2_id.Name = "TextBox_c2_id"
        Me.TextBox_c2_id.Size = New System.Drawing.Size(37, 22)
        Me.TextBox_c2_id.TabIndex = 11
        '
        'Form_gcs_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(299, 149)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_gcs_mdi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_gcs_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "人員權限[編輯]"
        Me.GroupBox_gcs_mdi.ResumeLayout(False)
        Me.GroupBox_gcs_mdi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_c2_idx As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_c2_name As System.Windows.Forms.TextBox
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_gcs_mdi As System.Windows.Forms.GroupBox
    Friend WithEvents Button_del As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_gcm As System.Windows.Forms.ComboBox
    Friend WithEvents Label_c2_id As System.Windows.Forms.Label
    Friend WithEvents TextBox_c2_id As System.Windows.Forms.TextBox
End Class
