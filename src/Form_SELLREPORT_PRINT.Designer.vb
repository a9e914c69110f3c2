<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SELLREPORT_PRINT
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_top = New System.Windows.Forms.Panel
        Me.Label_title = New System.Windows.Forms.Label
        Me.Panel_center = New System.Windows.Forms.Panel
        Me.Panel_count = New System.Windows.Forms.Panel
        Me.Label_om_Smoney = New System.Windows.Forms.Label
        Me.Label_om_Sdiscount = New System.Windows.Forms.Label
        Me.Label_om_Odiscount = New System.Windows.Forms.Label
        Me.Label_om_money = New System.Windows.Forms.Label
        Me.DataGridView_list = New System.Windows.Forms.DataGridView
        Me.Panel1.SuspendLayout()
        Me.Panel_top.SuspendLayout()
        Me.Panel_center.SuspendLayout()
        Me.Panel_count.SuspendLayout()
        CType(Me.DataGridView_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_set
        '
        Me.Button_set.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_set.Location = New System.Drawing.Point(3, 8)
        Me.Button_set.Name = "Button_set"
        Me.Button_set.Size = New System.Drawing.Size(75, 23)
        Me.Button_set.TabIndex = 0
        Me.Button_set.Text = "印表機設定"
        Me.Button_set.UseVisualStyleBackColor = True
        '
        'Button_preview
        '
        Me.Button_preview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_preview.Location = New System.Drawing.Point(153, 8)
        Me.Button_preview.Name = "Button_preview"
        Me.Button_preview.Size = New System.Drawing.Size(75, 23)
        Me.Button_preview.TabIndex = 1
        Me.Button_preview.Text = "列印預覽"
        Me.Button_preview.UseVisualStyleBackColor = True
        '
        'Button_print
        '
        Me.Button_print.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_print.Location = New System.Drawing.Point(303, 8)
        Me.Button_print.Name = "Button_print"
        Me.Button_print.Size = New System.Drawing.Size(75, 23)
        Me.Button_print.TabIndex = 2
        Me.Button_print.Text = "直接列印"
        Me.Button_print.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(436, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "關閉"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.Controls.Add(Me.Button_set)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button_preview)
        Me.Panel1.Controls.Add(Me.Button_print)
        Me.Panel1.Location = New System.Drawing.Point(88, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(514, 34)
        Me.Panel1.TabIndex = 4
        '
        'Panel_top
        '
        Me.Panel_top.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel_top.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_top.Controls.Add(Me.Label_title)
        Me.Panel_top.Location = New System.Drawing.Point(88, 47)
        Me.Panel_top.Name = "Panel_top"
        Me.Panel_top.Size = New System.Drawing.Size(553, 39)
        Me.Panel_top.TabIndex = 5
        '
        'Label_title
        '
        Me.Label_title.AutoSize = True
        Me.Label_title.Font = New System.Drawing.Font("標楷體", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_title.Location = New System.Drawing.Point(233, 11)
        Me.Label_title.Name = "Label_title"
        Me.Label_title.Size = New System.Drawing.Size(75, 19)
        Me.Label_title.TabIndex = 0
        Me.Label_title.Text = "Label1"
        '
        'Panel_center
        '
        Me.Panel_center.Controls.Add(Me.Panel_count)
        Me.Panel_center.Controls.Add(Me.DataGridView_list)
        Me.Panel_center.Location = New System.Drawing.Point(12, 89)
        Me.Panel_center.Name = "Panel_center"
        Me.Panel_center.Size = New System.Drawing.Size(679, 323)
        Me.Panel_center.TabIndex = 6
        '
        'Panel_count
        '
        Me.Panel_count.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Panel_count.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_count.Controls.Add(Me.Label_om_Smoney)
        Me.Panel_count.Controls.Add(Me.Label_om_Sdiscount)
        Me.Panel_count.Controls.Add(Me.Label_om_Odiscount)
        Me.Panel_count.Controls.Add(Me.Label_om_money)
        Me.Panel_count.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Panel_count.Location = New System.Drawing.Point(3, 291)
        Me.Panel_count.Name = "Panel_count"
        Me.Panel_count.Size = New System.Drawing.Size(663, 29)
        Me.Panel_count.TabIndex = 4
        '
        'Label_om_Smoney
        '
        Me.Label_om_Smoney.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_om_Smoney.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_om_Smoney.Location = New System.Drawing.Point(459, 3)
        Me.Label_om_Smoney.Name = "Label_om_Smoney"
        Me.Label_om_Smoney.Size = New System.Drawing.Size(46, 19)
        Me.Label_om_Smoney.TabIndex = 8
        Me.Label_om_Smoney.Text = "0"
        Me.Label_om_Smoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_om_Sdiscount
        '
        Me.Label_om_Sdiscount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_om_Sdiscount.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_om_Sdiscount.Location = New System.Drawing.Point(396, 3)
        Me.Label_om_Sdiscount.Name = "Label_om_Sdiscount"
        Me.Label_om_Sdiscount.Size = New System.Drawing.Size(46, 19)
        Me.Label_om_Sdiscount.TabIndex = 7
        Me.Label_om_Sdiscount.Text = "0"
        Me.Label_om_Sdiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_om_Odiscount
        '
        Me.Label_om_Odiscount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_om_Odiscount.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_om_Odiscount.Location = New System.Drawing.Point(334, 3)
        Me.Label_om_Odiscount.Name = "Label_om_Odiscount"
        Me.Label_om_Odiscount.Size = New System.Drawing.Size(46, 19)
        Me.Label_om_Odiscount.TabIndex = 6
        Me.Label_om_Odiscount.Text = "0"
        Me.Label_om_Odiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_om_money
        '
        Me.Label_om_money.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_om_money.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_om_money.Location = New System.Drawing.Point(273, 3)
        Me.Label_om_money.Name = "Label_om_money"
        Me.Label_om_money.Size = New System.Drawing.Size(46, 19)
        Me.Label_om_money.TabIndex = 0
        Me.Label_om_money.Text = "0"
        Me.Label_om_money.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridView_list
        '
        Me.DataGridView_list.AllowUserToAddRows = False
        Me.DataGridView_list.AllowUserToDeleteRows = False
        Me.DataGridView_list.AllowUserToResizeColumns = False
        Me.DataGridView_list.AllowUserToResizeRows = False
        Me.DataGridView_list.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_list.Enabled = False
        Me.DataGridView_list.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_list.MultiSelect = False
        Me.DataGridView_list.Name = "DataGridView_list"
        Me.DataGridView_list.ReadOnly = True
        Me.DataGridView_list.RowTemplate.Height = 24
        Me.DataGridView_list.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView_list.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_list.Size = New System.Drawing.Size(663, 282)
        Me.DataGridView_list.TabIndex = 3
        '
        'Form_SELLREPORT_PRINT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(723, 462)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_center)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_top)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_SELLREPORT_PRINT"
        Me.ShowInTaskbar = False
        Me.Text = "列印視窗"
        Me.Panel1.ResumeLayout(False)
        Me.Panel_top.ResumeLayout(False)
        Me.Panel_top.PerformLayout()
        Me.Panel_center.ResumeLayout(False)
        Me.Panel_count.ResumeLayout(False)
        CType(Me.DataGridView_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_set As System.Windows.Forms.Button
    Friend WithEvents Button_preview As System.Windows.Forms.Button
    Friend WithEvents Button_print As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_top As System.Windows.Forms.Panel
    Friend WithEvents Label_title As System.Windows.Forms.Label
    Friend WithEvents Panel_center As System.Windows.Forms.Panel
    Friend WithEvents DataGridView_list As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_count As System.Windows.Forms.Panel
    Friend WithEvents Label_om_Smoney As System.Windows.Forms.Label
    Friend WithEvents Label_om_Sdiscount As System.Windows.Forms.Label
    Friend WithEvents Label_om_Odiscount As System.Windows.Forms.Label
    Friend WithEvents Label_om_money As System.Windows.Forms.Label
End Class
