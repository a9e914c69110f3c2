' Declares the fields of a Windows Forms window: labels and text boxes for date, time, names,
' input and money values, panels, paging buttons, a timer and a list view, plus public
' dictionaries that other code can fill with settings. The constructor calls InitializeComponent
' when the form is created, and Dispose releases the component container when the form closes. All
' control fields are WithEvents, so event handlers elsewhere in the class can attach to them.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True, meaning a Dispose call rather
        ' than finalization. The Nothing check covers a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own resources are released even when
        ' disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents allows methods in this class to handle these controls' events through Handles
    ''' clauses. Friend limits access to the same assembly.
    ''' </summary>
    Friend WithEvents Label_Date As System.Windows.Forms.Label
    Friend WithEvents Label_time As System.Windows.Forms.Label
    Friend WithEvents TextBox_Date As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_time As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label_ur_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_ur_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_input As System.Windows.Forms.Label
    Friend WithEvents TextBox_input As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_pay As System.Windows.Forms.Panel
    Friend WithEvents Panel_main_kb As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel_gc As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_gc_up As System.Windows.Forms.Button
    Friend WithEvents Button_gc_np As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel_gs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_gs_top As System.Windows.Forms.Button
    Friend WithEvents Button_gs_up As System.Windows.Forms.Button
    Friend WithEvents Button_gs_np As System.Windows.Forms.Button
    Friend WithEvents Button_gs_end As System.Windows.Forms.Button
    Friend WithEvents Label_gc_title As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label_Smoney_til As System.Windows.Forms.Label
    Friend WithEvents Label_paymoney_til As System.Windows.Forms.Label
    Friend WithEvents Label_Odiscount_til As System.Windows.Forms.Label
    Friend WithEvents Label_Sdiscount_til As System.Windows.Forms.Label
    Friend WithEvents Label_paymoney_val As System.Windows.Forms.Label
    Friend WithEvents Label_Odiscount_val As System.Windows.Forms.Label
    Friend WithEvents Label_Sdiscount_val As System.Windows.Forms.Label
    Friend WithEvents TextBox_UNO As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_invoice_sn As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ct_name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label_Smoney_val As System.Windows.Forms.Label
    Friend WithEvents Label_print_arnk As System.Windows.Forms.Label
    Friend WithEvents TextBox_print_rank As System.Windows.Forms.TextBox
    Friend WithEvents ListView_buy As System.Windows.Forms.ListView
    Friend WithEvents Label_SHOPING_DISCOUNT As System.Windows.Forms.Label

    ''' <summary>
    ''' Each dictionary is created with the form, so it starts empty rather than Nothing. Values are
    ''' typed Object, so readers must cast them to the expected type.
    ''' </summary>
    Public MyColorData As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
    ''' <summary>
    ''' With no As clause, this field's type is Object under Option Strict Off. It starts as a boxed
    ''' Integer 0.
    ''' </summary>
    Public G_CS_MODE = 0
    Public GC_SetData As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
    Public GS_SetData As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
    Public DepData As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

    ''' <summary>
    ''' Neither field has an initializer, so they start as 0 and Chr(0).
    ''' </summary>
    Protected miImeMode As Integer
    Protected msInvalidChar As Char

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are set up before any other use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
