<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PosKeySet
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
        Me.Button_s = New System.Windows.Forms.Button()
        Me.Button_c = New System.Windows.Forms.Button()
        Me.tbl = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_s
        '
        Me.Button_s.Location = New System.Drawing.Point(5, 8)
        Me.Button_s.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Button_s.Name = "Button_s"
        Me.Button_s.Size = New System.Drawing.Size(125, 36)
        Me.Button_s.TabIndex = 1
        Me.Button_s.Text = "save"
        Me.Button_s.UseVisualStyleBackColor = True
        '
        'Button_c
        '
        Me.Button_c.Location = New System.Drawing.Point(368, 5)
        Me.Button_c.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Button_c.Name = "Button_c"
        Me.Button_c.Size = New System.Drawing.Size(137, 36)
        Me.Button_c.TabIndex = 2
        Me.Button_c.Text = "CANCEL"
        Me.Button_c.UseVisualStyleBackColor = True
        '
        'tbl
        '
        Me.tbl.ColumnCount = 2
        Me.tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbl.Location = New System.Drawing.Point(17, 19)
        Me.tbl.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.tbl.Name = "tbl"
        Me.tbl.RowCount = 2
        Me.tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbl.Size = New System.Drawing.Size(510, 158)
        Me.tbl.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Button_c)
        Me.Panel1.Controls.Add(Me.Button_s)
        Me.Panel1.Location = New System.Drawing.Point(17, 194)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(510, 49)
        Me.Panel1.TabIndex = 4
        '
        'Form_PosKeySet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbl)
        Me.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.MinimizeBox = False
        Me.Name = "Form_PosKeySet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form_PosKeySet"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_s As System.Windows.Forms.Button
    Friend WithEvents Button_c As System.Windows.Forms.Button
    Friend WithEvents tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
