<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DETAIL_REORT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox_goods = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DateTimePicker_S = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimePicker_E = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_dela = New System.Windows.Forms.Button
        Me.Button_export = New System.Windows.Forms.Button
        Me.Button_print = New System.Windows.Forms.Button
        Me.Panel_count = New System.Windows.Forms.Panel
        Me.Label_Trec = New System.Windows.Forms.Label
        Me.Label_om_Smoney = New System.Windows.Forms.Label
        Me.Label_om_Sdiscount = New System.Windows.Forms.Label
        Me.Label_om_Odiscount = New System.Windows.Forms.Label
        Me.Label_om_money = New System.Windows.Forms.Label
        Me.Label_page = New System.Windows.Forms.Label
        Me.Button_np = New System.Windows.Forms.Button
        Me.Button_up = New System.Windows.Forms.Button
        Me.DataGridView_list = New System.Windows.Forms.DataGridView
        Me.Button_mdi = New System.Windows.Forms.Button
        Me.GroupBox_goods.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_count.SuspendLayout()
        CType(Me.DataGridView_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_goods
        '
        Me.GroupBox_goods.Controls.Add(Me.Panel1)
        Me.GroupBox_goods.Controls.Add(Me.Button_dela)
        Me.GroupBox_goods.Controls.Add(Me.Button_export)
        Me.GroupBox_goods.Controls.Add(Me.Button_print)
        Me.GroupBox_goods.Controls.Add(Me.Panel_count)
        Me.GroupBox_goods.Controls.Add(Me.Label_page)
        Me.GroupBox_goods.Controls.Add(Me.Button_np)
        Me.GroupBox_goods.Controls.Add(Me.Button_up)
        Me.GroupBox_goods.Controls.Add(Me.DataGridView_list)
        Me.GroupBox_goods.Controls.Add(Me.Button_mdi)
        Me.GroupBox_goods.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_goods.Location = New System.Drawing.Point(12, 22)
        Me.GroupBox_goods.Name = "GroupBox_goods"
        Me.GroupBox_goods.Size = New System.Drawing.Size(659, 378)
        Me.GroupBox_goods.TabIndex = 0
        Me.GroupBox_goods.TabStop = False
        Me.GroupBox_goods.Text = "DEPREORT"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DateTimePicker_S)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DateTimePicker_E)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(190, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 28)
        Me.Panel1.TabIndex = 15
        Me.Panel1.Visible = False
        '
        'DateTimePicker_S
        '
        Me.DateTimePicker_S.CalendarFont = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.DateTimePicker_S.Location = New System.Drawing.Point(45, 1)
        Me.DateTimePicker_S.Name = "DateTimePicker_S"
        Me.DateTimePicker_S.Size = New System.Drawing.Size(97, 27)
        Me.DateTimePicker_S.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "區間"
        '
        'DateTimePicker_E
        '
        Me.DateTimePicker_E.CalendarFont = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.DateTimePicker_E.Location = New System.Drawing.Point(170, 1)
        Me.DateTimePicker_E.Name = "DateTimePicker_E"
        Me.DateTimePicker_E.Size = New System.Drawing.Size(97, 27)
        Me.DateTimePicker_E.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(148, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "~"
        '
        'Button_dela
        '
        Me.Button_dela.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_dela.Location = New System.Drawing.Point(479, 59)
        Me.Button_dela.Name = "Button_dela"
        Me.Button_dela.Size = New System.Drawing.Size(114, 23)
        Me.Button_dela.TabIndex = 14
        Me.Button_dela.Text = "DEL_AREA"
        Me.Button_dela.UseVisualStyleBackColor = True
        '
        'Button_export
        '
        Me.Button_export.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_export.Location = New System.Drawing.Point(539, 25)
        Me.Button_export.Name = "Button_export"
        Me.Button_export.Size = New System.Drawing.Size(54, 23)
        Me.Button_export.TabIndex = 12
        Me.Button_export.Text = "匯出"
        Me.Button_export.UseVisualStyleBackColor = True
        '
        'Button_print
        '
        Me.Button_print.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_print.Location = New System.Drawing.Point(599, 26)
        Me.Button_print.Name = "Button_print"
        Me.Button_print.Size = New System.Drawing.Size(54, 23)
        Me.Button_print.TabIndex = 11
        Me.Button_print.Text = "列印"
        Me.Button_print.UseVisualStyleBackColor = True
        Me.Button_print.Visible = False
        '
        'Panel_count
        '
        Me.Panel_count.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Panel_count.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_count.Controls.Add(Me.Label_Trec)
        Me.Panel_count.Controls.Add(Me.Label_om_Smoney)
        Me.Panel_count.Controls.Add(Me.Label_om_Sdiscount)
        Me.Panel_count.Controls.Add(Me.Label_om_Odiscount)
        Me.Panel_count.Controls.Add(Me.Label_om_money)
        Me.Panel_count.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Panel_count.Location = New System.Drawing.Point(6, 343)
        Me.Panel_count.Name = "Panel_count"
        Me.Panel_count.Size = New System.Drawing.Size(647, 29)
        Me.Panel_count.TabIndex = 1
        '
        'Label_Trec
        '
        Me.Label_Trec.AutoSize = True
        Me.Label_Trec.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Trec.Location = New System.Drawing.Point(2, 4)
        Me.Label_Trec.Name = "Label_Trec"
        Me.Label_Trec.Size = New System.Drawing.Size(51, 16)
        Me.Label_Trec.TabIndex = 9
        Me.Label_Trec.Text = "Label3"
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
        Me.Label_om_Smoney.Visible = False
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
        Me.Label_om_Sdiscount.Visible = False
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
        Me.Label_om_Odiscount.Visible = False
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
        Me.Label_om_money.Visible = False
        '
        'Label_page
        '
        Me.Label_page.AutoSize = True
        Me.Label_page.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_page.Location = New System.Drawing.Point(66, 58)
        Me.Label_page.Name = "Label_page"
        Me.Label_page.Size = New System.Drawing.Size(20, 12)
        Me.Label_page.TabIndex = 5
        Me.Label_page.Text = "0/0"
        '
        'Button_np
        '
        Me.Button_np.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_np.Location = New System.Drawing.Point(130, 53)
        Me.Button_np.Name = "Button_np"
        Me.Button_np.Size = New System.Drawing.Size(54, 23)
        Me.Button_np.TabIndex = 4
        Me.Button_np.Text = "下一頁"
        Me.Button_np.UseVisualStyleBackColor = True
        '
        'Button_up
        '
        Me.Button_up.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_up.Location = New System.Drawing.Point(6, 53)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(54, 23)
        Me.Button_up.TabIndex = 3
        Me.Button_up.Text = "上一頁"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'DataGridView_list
        '
        Me.DataGridView_list.AllowUserToAddRows = False
        Me.DataGridView_list.AllowUserToDeleteRows = False
        Me.DataGridView_list.AllowUserToResizeColumns = False
        Me.DataGridView_list.AllowUserToResizeRows = False
        Me.DataGridView_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_list.Location = New System.Drawing.Point(6, 87)
        Me.DataGridView_list.MultiSelect = False
        Me.DataGridView_list.Name = "DataGridView_list"
        Me.DataGridView_list.ReadOnly = True
        Me.DataGridView_list.RowTemplate.Height = 24
        Me.DataGridView_list.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_list.Size = New System.Drawing.Size(647, 239)
        Me.DataGridView_list.TabIndex = 2
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_mdi.Location = New System.Drawing.Point(479, 25)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(54, 23)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "詳情"
        Me.Button_mdi.UseVisualStyleBackColor = True
        Me.Button_mdi.Visible = False
        '
        'Form_DETAIL_REORT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(677, 412)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_goods)
        Me.Name = "Form_DETAIL_REORT"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "銷售明細"
        Me.GroupBox_goods.ResumeLayout(False)
        Me.GroupBox_goods.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_count.ResumeLayout(False)
        Me.Panel_count.PerformLayout()
        CType(Me.DataGridView_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_goods As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_list As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Panel_count As System.Windows.Forms.Panel
    Friend WithEvents Label_om_money As System.Windows.Forms.Label
    Friend WithEvents Label_om_Sdiscount As System.Windows.Forms.Label
    Friend WithEvents Label_om_Odiscount As System.Windows.Forms.Label
    Friend WithEvents Label_om_Smoney As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_S As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_E As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_print As System.Windows.Forms.Button
    Friend WithEvents Button_export As System.Windows.Forms.Button
    Friend WithEvents Button_dela As System.Windows.Forms.Button
    Friend WithEvents Label_Trec As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
