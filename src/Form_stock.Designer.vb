<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_stock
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
		Me.Button_s = New System.Windows.Forms.Button
		Me.Button_c = New System.Windows.Forms.Button
		Me.Label_amt = New System.Windows.Forms.Label
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.Label_doc = New System.Windows.Forms.Label
		Me.DataGridView1 = New System.Windows.Forms.DataGridView
		Me.Label_page = New System.Windows.Forms.Label
		Me.Button_np = New System.Windows.Forms.Button
		Me.Button_up = New System.Windows.Forms.Button
		Me.Label_stock = New System.Windows.Forms.Label
		Me.Label_name = New System.Windows.Forms.Label
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Button_s
		'
		Me.Button_s.Location = New System.Drawing.Point(126, 312)
		Me.Button_s.Name = "Button_s"
		Me.Button_s.Size = New System.Drawing.Size(75, 23)
		Me.Button_s.TabIndex = 1
		Me.Button_s.Text = "SAVE"
		Me.Button_s.UseVisualStyleBackColor = True
		'
		'Button_c
		'
		Me.Button_c.Location = New System.Drawing.Point(306, 312)
		Me.Button_c.Name = "Button_c"
		Me.Button_c.Size = New System.Drawing.Size(75, 23)
		Me.Button_c.TabIndex = 2
		Me.Button_c.Text = "CANCEL"
		Me.Button_c.UseVisualStyleBackColor = True
		'
		'Label_amt
		'
		Me.Label_amt.AutoEllipsis = True
		Me.Label_amt.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label_amt.Location = New System.Drawing.Point(2, 36)
		Me.Label_amt.Name = "Label_amt"
		Me.Label_amt.Size = New System.Drawing.Size(80, 24)
		Me.Label_amt.TabIndex = 2
		Me.Label_amt.Text = "Label_amt"
		Me.Label_amt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox1
		'
		Me.TextBox1.Location = New System.Drawing.Point(88, 34)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(53, 27)
		Me.TextBox1.TabIndex = 0
		'
		'Label_doc
		'
		Me.Label_doc.AutoEllipsis = True
		Me.Label_doc.ForeColor = System.Drawing.Color.Red
		Me.Label_doc.Location = New System.Drawing.Point(147, 36)
		Me.Label_doc.Name = "Label_doc"
		Me.Label_doc.Size = New System.Drawing.Size(288, 24)
		Me.Label_doc.TabIndex = 4
		Me.Label_doc.Text = "Label1"
		Me.Label_doc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowUserToAddRows = False
		Me.DataGridView1.AllowUserToDeleteRows = False
		Me.DataGridView1.AllowUserToResizeColumns = False
		Me.DataGridView1.AllowUserToResizeRows = False
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.Location = New System.Drawing.Point(5, 99)
		Me.DataGridView1.MultiSelect = False
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.ReadOnly = True
		Me.DataGridView1.RowTemplate.Height = 24
		Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DataGridView1.Size = New System.Drawing.Size(504, 195)
		Me.DataGridView1.TabIndex = 5
		'
		'Label_page
		'
		Me.Label_page.AutoEllipsis = True
		Me.Label_page.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label_page.Location = New System.Drawing.Point(62, 72)
		Me.Label_page.Name = "Label_page"
		Me.Label_page.Size = New System.Drawing.Size(58, 12)
		Me.Label_page.TabIndex = 8
		Me.Label_page.Text = "0/0"
		Me.Label_page.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Button_np
		'
		Me.Button_np.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Button_np.Location = New System.Drawing.Point(126, 67)
		Me.Button_np.Name = "Button_np"
		Me.Button_np.Size = New System.Drawing.Size(54, 23)
		Me.Button_np.TabIndex = 7
		Me.Button_np.Text = "下一頁"
		Me.Button_np.UseVisualStyleBackColor = True
		'
		'Button_up
		'
		Me.Button_up.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Button_up.Location = New System.Drawing.Point(2, 67)
		Me.Button_up.Name = "Button_up"
		Me.Button_up.Size = New System.Drawing.Size(54, 23)
		Me.Button_up.TabIndex = 6
		Me.Button_up.Text = "上一頁"
		Me.Button_up.UseVisualStyleBackColor = True
		'
		'Label_stock
		'
		Me.Label_stock.AutoEllipsis = True
		Me.Label_stock.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label_stock.Location = New System.Drawing.Point(383, 72)
		Me.Label_stock.Name = "Label_stock"
		Me.Label_stock.Size = New System.Drawing.Size(126, 24)
		Me.Label_stock.TabIndex = 9
		Me.Label_stock.Text = "Label2"
		Me.Label_stock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_name
		'
		Me.Label_name.AutoEllipsis = True
		Me.Label_name.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.Label_name.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.Label_name.Location = New System.Drawing.Point(2, 9)
		Me.Label_name.Name = "Label_name"
		Me.Label_name.Size = New System.Drawing.Size(507, 24)
		Me.Label_name.TabIndex = 10
		Me.Label_name.Text = "Label1"
		Me.Label_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Form_stock
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(508, 343)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label_name)
		Me.Controls.Add(Me.Label_stock)
		Me.Controls.Add(Me.Label_page)
		Me.Controls.Add(Me.Button_np)
		Me.Controls.Add(Me.Button_up)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.Label_doc)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.Label_amt)
		Me.Controls.Add(Me.Button_c)
		Me.Controls.Add(Me.Button_s)
		Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.Name = "Form_stock"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Form_stock"
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Button_s As System.Windows.Forms.Button
	Friend WithEvents Button_c As System.Windows.Forms.Button
	Friend WithEvents Label_amt As System.Windows.Forms.Label
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents Label_doc As System.Windows.Forms.Label
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents Label_page As System.Windows.Forms.Label
	Friend WithEvents Button_np As System.Windows.Forms.Button
	Friend WithEvents Button_up As System.Windows.Forms.Button
	Friend WithEvents Label_stock As System.Windows.Forms.Label
	Friend WithEvents Label_name As System.Windows.Forms.Label
End Class
