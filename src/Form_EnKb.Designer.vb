<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_EnKb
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
        Me.components = New System.ComponentModel.Container
        Me.Panel_en_kb = New System.Windows.Forms.Panel
        Me.TableLayoutPanel_gc = New System.Windows.Forms.TableLayoutPanel
        Me.Label_input = New System.Windows.Forms.Label
        Me.TextBox_input = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Panel_en_kb
        '
        Me.Panel_en_kb.Location = New System.Drawing.Point(5, 66)
        Me.Panel_en_kb.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel_en_kb.Name = "Panel_en_kb"
        Me.Panel_en_kb.Size = New System.Drawing.Size(255, 226)
        Me.Panel_en_kb.TabIndex = 20
        '
        'TableLayoutPanel_gc
        '
        Me.TableLayoutPanel_gc.ColumnCount = 1
        Me.TableLayoutPanel_gc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_gc.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_gc.Name = "TableLayoutPanel_gc"
        Me.TableLayoutPanel_gc.RowCount = 1
        Me.TableLayoutPanel_gc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_gc.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel_gc.TabIndex = 0
        '
        'Label_input
        '
        Me.Label_input.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_input.Location = New System.Drawing.Point(1, 15)
        Me.Label_input.Name = "Label_input"
        Me.Label_input.Size = New System.Drawing.Size(97, 24)
        Me.Label_input.TabIndex = 21
        Me.Label_input.Text = "輸入"
        Me.Label_input.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_input
        '
        Me.TextBox_input.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_input.Location = New System.Drawing.Point(104, 12)
        Me.TextBox_input.Name = "TextBox_input"
        Me.TextBox_input.Size = New System.Drawing.Size(156, 36)
        Me.TextBox_input.TabIndex = 0
        '
        'Timer1
        '
        '
        'Form_EnKb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 305)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox_input)
        Me.Controls.Add(Me.Label_input)
        Me.Controls.Add(Me.Panel_en_kb)
        Me.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "Form_EnKb"
        Me.ShowInTaskbar = False
        Me.Text = "Form_EnKb"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_en_kb As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel_gc As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label_input As System.Windows.Forms.Label
    Friend WithEvents TextBox_input As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
