<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_cust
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
        Me.GroupBox_cust = New System.Windows.Forms.GroupBox()
        Me.Button_add = New System.Windows.Forms.Button()
        Me.Label_page = New System.Windows.Forms.Label()
        Me.Button_np = New System.Windows.Forms.Button()
        Me.Button_up = New System.Windows.Forms.Button()
        Me.DataGridView_cust = New System.Windows.Forms.DataGridView()
        Me.Button_mdi = New System.Windows.Forms.Button()
        Me.GroupBox_cust.SuspendLayout()
        CType(Me.DataGridView_cust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_cust
        '
        Me.GroupBox_cust.Controls.Add(Me.Button_add)
        Me.GroupBox_cust.Controls.Add(Me.Label_page)
        Me.GroupBox_cust.Controls.Add(Me.Button_np)
        Me.GroupBox_cust.Controls.Add(Me.Button_up)
        Me.GroupBox_cust.Controls.Add(Me.DataGridView_cust)
        Me.GroupBox_cust.Controls.Add(Me.Button_mdi)
        Me.GroupBox_cust.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_cust.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_cust.Name = "GroupBox_cust"
        Me.GroupBox_cust.Size = New System.Drawing.Size(492, 332)
        Me.GroupBox_cust.TabIndex = 0
        Me.GroupBox_cust.TabStop = False
        Me.GroupBox_cust.Text = "客戶資料"
        '
        'Button_add
        '
        Me.Button_add.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_add.Location = New System.Drawing.Point(318, 26)
        Me.Button_add.Name = "Button_add"
        Me.Button_add.Size = New System.Drawing.Size(54, 23)
        Me.Button_add.TabIndex = 6
        Me.Button_add.Text = "新增"
        Me.Button_add.UseVisualStyleBackColor = True
        '
        'Label_page
        '
        Me.Label_page.AutoSize = True
        Me.Label_page.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_page.Location = New System.Drawing.Point(66, 31)
        Me.Label_page.Name = "Label_page"
        Me.Label_page.Size = New System.Drawing.Size(20, 12)
        Me.Label_page.TabIndex = 5
        Me.Label_page.Text = "0/0"
        '
        'Button_np
        '
        Me.Button_np.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_np.Location = New System.Drawing.Point(130, 26)
        Me.Button_np.Name = "Button_np"
        Me.Button_np.Size = New System.Drawing.Size(54, 23)
        Me.Button_np.TabIndex = 4
        Me.Button_np.Text = "下一頁"
        Me.Button_np.UseVisualStyleBackColor = True
        '
        'Button_up
        '
        Me.Button_up.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_up.Location = New System.Drawing.Point(6, 26)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(54, 23)
        Me.Button_up.TabIndex = 3
        Me.Button_up.Text = "上一頁"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'DataGridView_cust
        '
        Me.DataGridView_cust.AllowUserToAddRows = False
        Me.DataGridView_cust.AllowUserToDeleteRows = False
        Me.DataGridView_cust.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_cust.Location = New System.Drawing.Point(6, 55)
        Me.DataGridView_cust.Name = "DataGridView_cust"
        Me.DataGridView_cust.ReadOnly = True
        Me.DataGridView_cust.RowTemplate.Height = 24
        Me.DataGridView_cust.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_cust.Size = New System.Drawing.Size(480, 271)
        Me.DataGridView_cust.TabIndex = 2
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_mdi.Location = New System.Drawing.Point(378, 26)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(54, 23)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "編輯"
        Me.Button_mdi.UseVisualStyleBackColor = True
        '
        'Form_cust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 356)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_cust)
        Me.Name = "Form_cust"
        Me.Text = "客戶資料"
        Me.GroupBox_cust.ResumeLayout(False)
        Me.GroupBox_cust.PerformLayout()
        CType(Me.DataGridView_cust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_cust As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_cust As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Button_add As System.Windows.Forms.Button

End Class
