Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main_win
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_win))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem_sys = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_member = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_cust = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_goods = New System.Windows.Forms.ToolStripMenuItem
        Me.類別管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.商品管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_POS = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_ALLREPORT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_SELLREPORT = New System.Windows.Forms.ToolStripMenuItem
        Me.DEPREORTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DETAILREORTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_logout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_readme = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_about = New System.Windows.Forms.ToolStripMenuItem
        Me.Button_test = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_sys, Me.ToolStripMenuItem_member, Me.ToolStripMenuItem_cust, Me.ToolStripMenuItem_goods, Me.ToolStripMenuItem_POS, Me.ToolStripMenuItem_ALLREPORT, Me.ToolStripMenuItem_logout, Me.ToolStripMenuItem_readme})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_sys
        '
        Me.ToolStripMenuItem_sys.Name = "ToolStripMenuItem_sys"
        Me.ToolStripMenuItem_sys.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem_sys.Text = "系統設定"
        '
        'ToolStripMenuItem_member
        '
        Me.ToolStripMenuItem_member.Name = "ToolStripMenuItem_member"
        Me.ToolStripMenuItem_member.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem_member.Text = "人員權限"
        '
        'ToolStripMenuItem_cust
        '
        Me.ToolStripMenuItem_cust.Name = "ToolStripMenuItem_cust"
        Me.ToolStripMenuItem_cust.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem_cust.Text = "客戶資料"
        '
        'ToolStripMenuItem_goods
        '
        Me.ToolStripMenuItem_goods.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.類別管理ToolStripMenuItem, Me.商品管理ToolStripMenuItem})
        Me.ToolStripMenuItem_goods.Name = "ToolStripMenuItem_goods"
        Me.ToolStripMenuItem_goods.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem_goods.Text = "商品相關"
        '
        '類別管理ToolStripMenuItem
        '
        Me.類別管理ToolStripMenuItem.Name = "類別管理ToolStripMenuItem"
        Me.類別管理ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.類別管理ToolStripMenuItem.Text = "類別管理"
        '
        '商品管理ToolStripMenuItem
        '
        Me.商品管理ToolStripMenuItem.Name = "商品管理ToolStripMenuItem"
        Me.商品管理ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.商品管理ToolStripMenuItem.Text = "商品管理"
        '
        'ToolStripMenuItem_POS
        '
        Me.ToolStripMenuItem_POS.Name = "ToolStripMenuItem_POS"
        Me.ToolStripMenuItem_POS.Size = New System.Drawing.Size(79, 20)
        Me.ToolStripMenuItem_POS.Text = "POS收銀"
        '
        'ToolStripMenuItem_ALLREPORT
        '
        Me.ToolStripMenuItem_ALLREPORT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_SELLREPORT, Me.DEPREORTToolStripMenuItem, Me.DETAILREORTToolStripMenuItem})
        Me.ToolStripMenuItem_ALLREPORT.Name = "ToolStripMenuItem_ALLREPORT"
        Me.ToolStripMenuItem_ALLREPORT.Size = New System.Drawing.Size(84, 20)
        Me.ToolStripMenuItem_ALLREPORT.Text = "各式報表"
        '
        'ToolStripMenuItem_SELLREPORT
        '
        Me.ToolStripMenuItem_SELLREPORT.Name = "ToolStripMenuItem_SELLREPORT"
        Me.ToolStripMenuItem_SELLREPORT.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_SELLREPORT.Text = "銷售明細表"
        '
        'DEPREORTToolStripMenuItem
        '
        Me.DEPREORTToolStripMenuItem.Name = "DEPREORTToolStripMenuItem"
        Me.DEPREORTToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DEPREORTToolStripMenuItem.Text = "DEP_REORT"
        '
        'DETAILREORTToolStripMenuItem
        '
        Me.DETAILREORTToolStripMenuItem.Name = "DETAILREORTToolStripMenuItem"
        Me.DETAILREORTToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DETAILREORTToolStripMenuItem.Text = "DETAIL_REORT"
        '
        'ToolStripMenuItem_logout
        '
        Me.ToolStripMenuItem_logout.Name = "ToolStripMenuItem_logout"
        Me.ToolStripMenuItem_logout.Size = New System.Drawing.Size(52, 20)
        Me.ToolStripMenuItem_logout.Text = "登出"
        '
        'ToolStripMenuItem_readme
        '
        Me.ToolStripMenuItem_readme.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_about})
        Me.ToolStripMenuItem_readme.Name = "ToolStripMenuItem_readme"
        Me.ToolStripMenuItem_readme.Size = New System.Drawing.Size(52, 20)
        Me.ToolStripMenuItem_readme.Text = "說明"
        '
        'ToolStripMenuItem_about
        '
        Me.ToolStripMenuItem_about.Name = "ToolStripMenuItem_about"
        Me.ToolStripMenuItem_about.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem_about.Text = "關於本程式"
        '
        'Button_test
        '
        Me.Button_test.Location = New System.Drawing.Point(24, 56)
        Me.Button_test.Name = "Button_test"
        Me.Button_test.Size = New System.Drawing.Size(75, 23)
        Me.Button_test.TabIndex = 6
        Me.Button_test.Text = "開發測試專用"
        Me.Button_test.UseVisualStyleBackColor = False
        Me.Button_test.Visible = False
        '
        'main_win
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 712)
        Me.Controls.Add(Me.Button_test)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "main_win"
        Me.Text = "Sample POS"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_cust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_goods As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_POS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_sys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_member As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_logout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 類別管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_ALLREPORT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SELLREPORT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_readme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_about As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_test As System.Windows.Forms.Button
    Friend WithEvents DEPREORTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DETAILREORTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
