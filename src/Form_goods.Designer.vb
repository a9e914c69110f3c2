<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class Form_goods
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
        Me.GroupBox_goods = New System.Windows.Forms.GroupBox
        Me.Button_STOCK = New System.Windows.Forms.Button
        Me.Button_pnt = New System.Windows.Forms.Button
        Me.TextBox_sch = New System.Windows.Forms.TextBox
        Me.Button_add = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label_page = New System.Windows.Forms.Label
        Me.ButtonSch = New System.Windows.Forms.Button
        Me.Button_np = New System.Windows.Forms.Button
        Me.ComboBox_gcs = New System.Windows.Forms.ComboBox
        Me.Button_up = New System.Windows.Forms.Button
        Me.ComboBox_gcm = New System.Windows.Forms.ComboBox
        Me.DataGridView_goods = New System.Windows.Forms.DataGridView
        Me.Label_gcs = New System.Windows.Forms.Label
        Me.Button_mdi = New System.Windows.Forms.Button
        Me.Label_gcm = New System.Windows.Forms.Label
        Me.GroupBox_goods.SuspendLayout()
        CType(Me.DataGridView_goods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_goods
        '
        Me.GroupBox_goods.Controls.Add(Me.Button_STOCK)
        Me.GroupBox_goods.Controls.Add(Me.Button_pnt)
        Me.GroupBox_goods.Controls.Add(Me.TextBox_sch)
        Me.GroupBox_goods.Controls.Add(Me.Button_add)
        Me.GroupBox_goods.Controls.Add(Me.Label1)
        Me.GroupBox_goods.Controls.Add(Me.Label_page)
        Me.GroupBox_goods.Controls.Add(Me.ButtonSch)
        Me.GroupBox_goods.Controls.Add(Me.Button_np)
        Me.GroupBox_goods.Controls.Add(Me.ComboBox_gcs)
        Me.GroupBox_goods.Controls.Add(Me.Button_up)
        Me.GroupBox_goods.Controls.Add(Me.ComboBox_gcm)
        Me.GroupBox_goods.Controls.Add(Me.DataGridView_goods)
        Me.GroupBox_goods.Controls.Add(Me.Label_gcs)
        Me.GroupBox_goods.Controls.Add(Me.Button_mdi)
        Me.GroupBox_goods.Controls.Add(Me.Label_gcm)
        Me.GroupBox_goods.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_goods.Location = New System.Drawing.Point(12, 40)
        Me.GroupBox_goods.Name = "GroupBox_goods"
        Me.GroupBox_goods.Size = New System.Drawing.Size(704, 379)
        Me.GroupBox_goods.TabIndex = 0
        Me.GroupBox_goods.TabStop = False
        Me.GroupBox_goods.Text = "商品資料"
        '
        'Button_STOCK
        '
        Me.Button_STOCK.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_STOCK.Location = New System.Drawing.Point(524, 73)
        Me.Button_STOCK.Name = "Button_STOCK"
        Me.Button_STOCK.Size = New System.Drawing.Size(54, 23)
        Me.Button_STOCK.TabIndex = 13
        Me.Button_STOCK.Text = "STOCK"
        Me.Button_STOCK.UseVisualStyleBackColor = True
        '
        'Button_pnt
        '
        Me.Button_pnt.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_pnt.Location = New System.Drawing.Point(644, 32)
        Me.Button_pnt.Name = "Button_pnt"
        Me.Button_pnt.Size = New System.Drawing.Size(54, 23)
        Me.Button_pnt.TabIndex = 12
        Me.Button_pnt.Text = "pnt"
        Me.Button_pnt.UseVisualStyleBackColor = True
        '
        'TextBox_sch
        '
        Me.TextBox_sch.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_sch.Location = New System.Drawing.Point(434, 36)
        Me.TextBox_sch.Name = "TextBox_sch"
        Me.TextBox_sch.Size = New System.Drawing.Size(80, 22)
        Me.TextBox_sch.TabIndex = 11
        '
        'Button_add
        '
        Me.Button_add.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_add.Location = New System.Drawing.Point(584, 73)
        Me.Button_add.Name = "Button_add"
        Me.Button_add.Size = New System.Drawing.Size(54, 23)
        Me.Button_add.TabIndex = 6
        Me.Button_add.Text = "新增"
        Me.Button_add.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(360, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "sch_str"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_page
        '
        Me.Label_page.AutoSize = True
        Me.Label_page.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_page.Location = New System.Drawing.Point(68, 78)
        Me.Label_page.Name = "Label_page"
        Me.Label_page.Size = New System.Drawing.Size(20, 12)
        Me.Label_page.TabIndex = 5
        Me.Label_page.Text = "0/0"
        '
        'ButtonSch
        '
        Me.ButtonSch.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonSch.Location = New System.Drawing.Point(524, 32)
        Me.ButtonSch.Name = "ButtonSch"
        Me.ButtonSch.Size = New System.Drawing.Size(54, 23)
        Me.ButtonSch.TabIndex = 7
        Me.ButtonSch.Text = "sch"
        Me.ButtonSch.UseVisualStyleBackColor = True
        '
        'Button_np
        '
        Me.Button_np.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_np.Location = New System.Drawing.Point(132, 73)
        Me.Button_np.Name = "Button_np"
        Me.Button_np.Size = New System.Drawing.Size(54, 23)
        Me.Button_np.TabIndex = 4
        Me.Button_np.Text = "下一頁"
        Me.Button_np.UseVisualStyleBackColor = True
        '
        'ComboBox_gcs
        '
        Me.ComboBox_gcs.FormattingEnabled = True
        Me.ComboBox_gcs.Location = New System.Drawing.Point(269, 36)
        Me.ComboBox_gcs.Name = "ComboBox_gcs"
        Me.ComboBox_gcs.Size = New System.Drawing.Size(85, 24)
        Me.ComboBox_gcs.TabIndex = 10
        '
        'Button_up
        '
        Me.Button_up.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_up.Location = New System.Drawing.Point(8, 73)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(54, 23)
        Me.Button_up.TabIndex = 3
        Me.Button_up.Text = "上一頁"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'ComboBox_gcm
        '
        Me.ComboBox_gcm.FormattingEnabled = True
        Me.ComboBox_gcm.Location = New System.Drawing.Point(103, 37)
        Me.ComboBox_gcm.Name = "ComboBox_gcm"
        Me.ComboBox_gcm.Size = New System.Drawing.Size(85, 24)
        Me.ComboBox_gcm.TabIndex = 9
        '
        'DataGridView_goods
        '
        Me.DataGridView_goods.AllowUserToAddRows = False
        Me.DataGridView_goods.AllowUserToDeleteRows = False
        Me.DataGridView_goods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_goods.Location = New System.Drawing.Point(6, 102)
        Me.DataGridView_goods.Name = "DataGridView_goods"
        Me.DataGridView_goods.ReadOnly = True
        Me.DataGridView_goods.RowTemplate.Height = 24
        Me.DataGridView_goods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_goods.Size = New System.Drawing.Size(692, 271)
        Me.DataGridView_goods.TabIndex = 2
        '
        'Label_gcs
        '
        Me.Label_gcs.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_gcs.Location = New System.Drawing.Point(195, 43)
        Me.Label_gcs.Name = "Label_gcs"
        Me.Label_gcs.Size = New System.Drawing.Size(68, 12)
        Me.Label_gcs.TabIndex = 8
        Me.Label_gcs.Text = "次類別"
        Me.Label_gcs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_mdi.Location = New System.Drawing.Point(644, 73)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(54, 23)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "編輯"
        Me.Button_mdi.UseVisualStyleBackColor = True
        '
        'Label_gcm
        '
        Me.Label_gcm.AutoEllipsis = True
        Me.Label_gcm.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_gcm.Location = New System.Drawing.Point(45, 43)
        Me.Label_gcm.Name = "Label_gcm"
        Me.Label_gcm.Size = New System.Drawing.Size(52, 12)
        Me.Label_gcm.TabIndex = 7
        Me.Label_gcm.Text = "主類別"
        Me.Label_gcm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_goods
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 431)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_goods)
        Me.Name = "Form_goods"
        Me.Text = "商品資料"
        Me.GroupBox_goods.ResumeLayout(False)
        Me.GroupBox_goods.PerformLayout()
        CType(Me.DataGridView_goods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_goods As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_goods As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Button_add As System.Windows.Forms.Button
    Friend WithEvents ComboBox_gcs As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_gcm As System.Windows.Forms.ComboBox
    Friend WithEvents Label_gcs As System.Windows.Forms.Label
    Friend WithEvents Label_gcm As System.Windows.Forms.Label
    Friend WithEvents ButtonSch As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_sch As System.Windows.Forms.TextBox
    Friend WithEvents Button_pnt As System.Windows.Forms.Button
    Friend WithEvents Button_STOCK As System.Windows.Forms.Button
End Class
