<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_goods_cat_main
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
        Me.GroupBox_gcm = New System.Windows.Forms.GroupBox()
        Me.Button_add = New System.Windows.Forms.Button()
        Me.Label_page = New System.Windows.Forms.Label()
        Me.Button_np = New System.Windows.Forms.Button()
        Me.Button_up = New System.Windows.Forms.Button()
        Me.DataGridView_gcm = New System.Windows.Forms.DataGridView()
        Me.Button_mdi = New System.Windows.Forms.Button()
        Me.GroupBox_gcs = New System.Windows.Forms.GroupBox()
        Me.Button_add2 = New System.Windows.Forms.Button()
        Me.Label_page2 = New System.Windows.Forms.Label()
        Me.Button_np2 = New System.Windows.Forms.Button()
        Me.Button_up2 = New System.Windows.Forms.Button()
        Me.DataGridView_gcs = New System.Windows.Forms.DataGridView()
        Me.Button_mdi2 = New System.Windows.Forms.Button()
        Me.GroupBox_gcm.SuspendLayout()
        CType(Me.DataGridView_gcm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_gcs.SuspendLayout()
        CType(Me.DataGridView_gcs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_gcm
        '
        Me.GroupBox_gcm.Controls.Add(Me.Button_add)
        Me.GroupBox_gcm.Controls.Add(Me.Label_page)
        Me.GroupBox_gcm.Controls.Add(Me.Button_np)
        Me.GroupBox_gcm.Controls.Add(Me.Button_up)
        Me.GroupBox_gcm.Controls.Add(Me.DataGridView_gcm)
        Me.GroupBox_gcm.Controls.Add(Me.Button_mdi)
        Me.GroupBox_gcm.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_gcm.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox_gcm.Name = "GroupBox_gcm"
        Me.GroupBox_gcm.Size = New System.Drawing.Size(313, 332)
        Me.GroupBox_gcm.TabIndex = 0
        Me.GroupBox_gcm.TabStop = False
        Me.GroupBox_gcm.Text = "商品主類"
        '
        'Button_add
        '
        Me.Button_add.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_add.Location = New System.Drawing.Point(190, 26)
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
        'DataGridView_gcm
        '
        Me.DataGridView_gcm.AllowUserToAddRows = False
        Me.DataGridView_gcm.AllowUserToDeleteRows = False
        Me.DataGridView_gcm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_gcm.Location = New System.Drawing.Point(6, 55)
        Me.DataGridView_gcm.Name = "DataGridView_gcm"
        Me.DataGridView_gcm.ReadOnly = True
        Me.DataGridView_gcm.RowTemplate.Height = 24
        Me.DataGridView_gcm.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_gcm.Size = New System.Drawing.Size(298, 271)
        Me.DataGridView_gcm.TabIndex = 2
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_mdi.Location = New System.Drawing.Point(250, 26)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(54, 23)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "編輯"
        Me.Button_mdi.UseVisualStyleBackColor = True
        '
        'GroupBox_gcs
        '
        Me.GroupBox_gcs.Controls.Add(Me.Button_add2)
        Me.GroupBox_gcs.Controls.Add(Me.Label_page2)
        Me.GroupBox_gcs.Controls.Add(Me.Button_np2)
        Me.GroupBox_gcs.Controls.Add(Me.Button_up2)
        Me.GroupBox_gcs.Controls.Add(Me.DataGridView_gcs)
        Me.GroupBox_gcs.Controls.Add(Me.Button_mdi2)
        Me.GroupBox_gcs.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_gcs.Location = New System.Drawing.Point(331, 42)
        Me.GroupBox_gcs.Name = "GroupBox_gcs"
        Me.GroupBox_gcs.Size = New System.Drawing.Size(313, 332)
        Me.GroupBox_gcs.TabIndex = 1
        Me.GroupBox_gcs.TabStop = False
        Me.GroupBox_gcs.Text = "商品次類"
        '
        'Button_add2
        '
        Me.Button_add2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_add2.Location = New System.Drawing.Point(190, 26)
        Me.Button_add2.Name = "Button_add2"
        Me.Button_add2.Size = New System.Drawing.Size(54, 23)
        Me.Button_add2.TabIndex = 6
        Me.Button_add2.Text = "新增"
        Me.Button_add2.UseVisualStyleBackColor = True
        '
        'Label_page2
        '
        Me.Label_page2.AutoSize = True
        Me.Label_page2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_page2.Location = New System.Drawing.Point(66, 31)
        Me.Label_page2.Name = "Label_page2"
        Me.Label_page2.Size = New System.Drawing.Size(20, 12)
        Me.Label_page2.TabIndex = 5
        Me.Label_page2.Text = "0/0"
        '
        'Button_np2
        '
        Me.Button_np2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_np2.Location = New System.Drawing.Point(130, 26)
        Me.Button_np2.Name = "Button_np2"
        Me.Button_np2.Size = New System.Drawing.Size(54, 23)
        Me.Button_np2.TabIndex = 4
        Me.Button_np2.Text = "下一頁"
        Me.Button_np2.UseVisualStyleBackColor = True
        '
        'Button_up2
        '
        Me.Button_up2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_up2.Location = New System.Drawing.Point(6, 26)
        Me.Button_up2.Name = "Button_up2"
        Me.Button_up2.Size = New System.Drawing.Size(54, 23)
        Me.Button_up2.TabIndex = 3
        Me.Button_up2.Text = "上一頁"
        Me.Button_up2.UseVisualStyleBackColor = True
        '
        'DataGridView_gcs
        '
        Me.DataGridView_gcs.AllowUserToAddRows = False
        Me.DataGridView_gcs.AllowUserToDeleteRows = False
        Me.DataGridView_gcs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_gcs.Location = New System.Drawing.Point(6, 55)
        Me.DataGridView_gcs.Name = "DataGridView_gcs"
        Me.DataGridView_gcs.ReadOnly = True
        Me.DataGridView_gcs.RowTemplate.Height = 24
        Me.DataGridView_gcs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_gcs.Size = New System.Drawing.Size(298, 271)
        Me.DataGridView_gcs.TabIndex = 2
        '
        'Button_mdi2
        '
        Me.Button_mdi2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button_mdi2.Location = New System.Drawing.Point(250, 26)
        Me.Button_mdi2.Name = "Button_mdi2"
        Me.Button_mdi2.Size = New System.Drawing.Size(54, 23)
        Me.Button_mdi2.TabIndex = 0
        Me.Button_mdi2.Text = "編輯"
        Me.Button_mdi2.UseVisualStyleBackColor = True
        '
        'Form_goods_cat_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 386)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_gcs)
        Me.Controls.Add(Me.GroupBox_gcm)
        Me.Name = "Form_goods_cat_main"
        Me.Text = "商品類別資料"
        Me.GroupBox_gcm.ResumeLayout(False)
        Me.GroupBox_gcm.PerformLayout()
        CType(Me.DataGridView_gcm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_gcs.ResumeLayout(False)
        Me.GroupBox_gcs.PerformLayout()
        CType(Me.DataGridView_gcs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_gcm As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_gcm As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Button_add As System.Windows.Forms.Button
    Friend WithEvents GroupBox_gcs As System.Windows.Forms.GroupBox
    Friend WithEvents Button_add2 As System.Windows.Forms.Button
    Friend WithEvents Label_page2 As System.Windows.Forms.Label
    Friend WithEvents Button_np2 As System.Windows.Forms.Button
    Friend WithEvents Button_up2 As System.Windows.Forms.Button
    Friend WithEvents DataGridView_gcs As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi2 As System.Windows.Forms.Button
End Class
