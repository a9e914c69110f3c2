' Lets the user set the interface language and configure the invoice and label printers for this
' machine, then saves those settings and reloads the main window. Load fills every caption from
' _LANGDATA, reads the saved settings into the controls and lists the installed printers. The two
' checkboxes turn their groups of printer fields on and off. Save writes each setting as an
' id/cont1 pair through _MyConfig, writes company title and address to the INI file, then clears
' the shared caches and redraws main_win.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Public Class Form_sys
    ''' <summary>
    ''' Scratch record reused by Save; it is cleared before each setting so every replace_config
    ''' call receives only that setting's id and cont1.
    ''' </summary>
    Dim Config_tmp As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
    ''' <summary>
    ''' Config key for this machine's invoice number; Load sets it and Save writes under it, so Save
    ''' relies on Load having run first.
    ''' </summary>
    Dim MacVar As Object
    Private Sub Form_sys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MdiParent = main_win
        WindowState = FormWindowState.Maximized
        GroupBox_sys.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        ' "/" yields a Double that is converted to Integer by rounding, e.g. (1000 - 401) / 2 =
        ' 299.5 becomes 300.
        GroupBox_sys.Location = New Point((Me.Size.Width - GroupBox_sys.Width) / 2, (Me.Size.Height - GroupBox_sys.Height) / 2)

        ' Language data must be loaded before the captions below read _LANGDATA.
        PelratecUtil.SetLang("get")
        Me.Text = _LANGDATA("SYS_MENU")
        GroupBox_sys.Text = _LANGDATA("SYS_MENU")
        Label3.Text = _LANGDATA("CHOICELANGUAGE")
        Button_sys_save.Text = _LANGDATA("SAVE")
        Label_inv.Text = _LANGDATA("INVOICE_PRINT")
        Label_Lprint.Text = _LANGDATA("LABEL_PRINT")
        Label_CNAME.Text = _LANGDATA("COMP") & " " & _LANGDATA("NAME0")
        Label_CADD.Text = _LANGDATA("COMP") & " " & _LANGDATA("ADDRESS")
        Label_inv_doc.Text = "*." & _LANGDATA("PaperSize") & ":7.6 cm * 14 cm"
        Label_lb_doc.Text = "*." & _LANGDATA("PaperSize") & ":3.5 cm * 2.8 cm"

        Label_inv_tel.Text = _LANGDATA("COMP") & " " & _LANGDATA("TEL0")
        Label_inv_no.Text = _LANGDATA("COMP") & " " & _LANGDATA("SET_OM_NSN")
        Label_mac.Text = _LANGDATA("INVOICE_PRINT") & " No"
        Button_poskeyset.Text = _LANGDATA("POS_KEY_SET")

        '檢查發票機是否啟動
        If _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") = 1 Then
            ' Setting Checked here raises CheckedChanged, which also records 1 as the temporary
            ' value.
            CheckBox_inv.Checked = True
            ComboBox_inv.Enabled = True
            TextBox_CompTitle.Enabled = True
            TextBox_CompAdd.Enabled = True
            TextBox_CompTel.Enabled = True
            TextBox_CompInvNo.Enabled = True
            TextBox_mac.Enabled = True
        End If
        '檢查標籤機是否啟動
        If _MyConfig.get_config("LABEL_PRINT_YN", "cont1") = 1 Then
            CheckBox_LP.Checked = True
            ComboBox_LP.Enabled = True
            TextBox_LB_TIL.Enabled = True
        End If

        TextBox_LB_TIL.Text = _MyConfig.get_config("LABEL_PRINT_TITLE", "cont1")
        '取得機器裡面所有印表機
        Dim LpArr As Dictionary(Of Integer, Object) = New Dictionary(Of Integer, Object)
        Dim i = 0
        ' Printers are keyed 0, 1, 2 and so on, in the order InstalledPrinters returns them, with
        ' names trimmed so they can match the saved driver names.
        For Each LpVar As Object In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            LpArr(i) = Trim(LpVar)
            i = i + 1
        Next

        ' Both combo boxes get the same printer list, each with its own saved driver name.
        SetComboBox(ComboBox_inv, LpArr, _MyConfig.get_config("INVOICE_PRINT_DRIVE", "cont1"), "")
        SetComboBox(ComboBox_LP, LpArr, _MyConfig.get_config("LABEL_PRINT_DRIVE", "cont1"), "")

        Me.TextBox_CompTitle.Text = _MyConfig.get_config("INVOICE_PRINT_TITLE", "")
        Me.TextBox_CompAdd.Text = _MyConfig.get_config("INVOICE_PRINT_ADD", "")
        Me.TextBox_CompTel.Text = _MyConfig.get_config("INVOICE_PRINT_TEL", "cont1")
        Me.TextBox_CompInvNo.Text = _MyConfig.get_config("INVOICE_PRINT_InvNo", "cont1")
        ' The key is built from the stored MAC value, e.g. a value of A1 gives MAC_A1, so each
        ' machine keeps its own invoice number.
        MacVar = "MAC_" & _MyConfig.get_config("MAC", "")
        Me.TextBox_mac.Text = _MyConfig.get_config(MacVar, "cont1")
    End Sub

    Private Sub Button_sys_save_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sys_save.Click
        '先儲存語言代號
        PelratecUtil.SetLang("write")

        '儲存發票機
        Config_tmp.Clear()
        Config_tmp("id") = "INVOICE_PRINT_YN"
        ' The saved on/off flag is the one the checkbox shows.
        Config_tmp("cont1") = If(CheckBox_inv.Checked, 1, 0)
        _MyConfig.replace_config(Config_tmp)

        Config_tmp.Clear()
        Config_tmp("id") = "INVOICE_PRINT_DRIVE"
        Config_tmp("cont1") = Trim(Me.ComboBox_inv.Text)
        _MyConfig.replace_config(Config_tmp)

        '儲存標籤機
        Config_tmp.Clear()
        Config_tmp("id") = "LABEL_PRINT_YN"
        Config_tmp("cont1") = If(CheckBox_LP.Checked, 1, 0)
        _MyConfig.replace_config(Config_tmp)

        Config_tmp.Clear()
        Config_tmp("id") = "LABEL_PRINT_DRIVE"
        Config_tmp("cont1") = Trim(Me.ComboBox_LP.Text)
        _MyConfig.replace_config(Config_tmp)

        Config_tmp.Clear()
        Config_tmp("id") = "LABEL_PRINT_TITLE"
        Config_tmp("cont1") = Trim(Me.TextBox_LB_TIL.Text)
        _MyConfig.replace_config(Config_tmp)

        ' Title and address go to the INI file through my_cod64V3 rather than to _MyConfig; a
        ' blank field skips the write and leaves the earlier INI value in place.
        Dim CompTitleObj As Object = Trim(Me.TextBox_CompTitle.Text)
        If CompTitleObj <> "" Then
            oIniInfo.MdiIniValue("DATA", "INV_PTi", PelratecUtil.my_cod64V3(CompTitleObj, ""))
        End If

        Dim CompAddObj As Object = Trim(TextBox_CompAdd.Text)
        If TextBox_CompAdd.Text.Trim <> "" Then
            oIniInfo.MdiIniValue("DATA", "INV_PAd", PelratecUtil.my_cod64V3(CompAddObj, ""))
        End If

        Config_tmp.Clear()
        Config_tmp("id") = "INVOICE_PRINT_TEL"
        Config_tmp("cont1") = Trim(Me.TextBox_CompTel.Text)
        _MyConfig.replace_config(Config_tmp)

        Config_tmp.Clear()
        Config_tmp("id") = "INVOICE_PRINT_InvNo"
        Config_tmp("cont1") = Trim(Me.TextBox_CompInvNo.Text)
        _MyConfig.replace_config(Config_tmp)

        Config_tmp.Clear()
        Config_tmp("id") = MacVar
        Config_tmp("cont1") = Trim(Me.TextBox_mac.Text)
        _MyConfig.replace_config(Config_tmp)

        ' Caches must be cleared and the MySQL object disposed before main_Load, so that the main
        ' window rebuilds its language, menus and permissions from the settings just saved.
        reset_system()
        '重新 draw 畫面
        main_win.main_Load("", e)
    End Sub

    ''' <summary>
    ''' Empties the language, form, menu and permission dictionaries and reloads the language, then
    ''' disposes the MySQL object; it always returns an empty string.
    ''' </summary>
    Function reset_system()
        _LANGDATA.Clear()
        Forms_info.Clear()
        Menu_info.Clear()

        Power_info.Clear()
        Pow_tmp.Clear()
        PostA2.Clear()
        PelratecUtil.SetLang("write")

        objMysql.Dispose_mysql()
        Return ""
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_inv.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The invoice checkbox is the only switch for all six invoice fields. It runs both when the
    ''' user clicks it and when Load sets Checked, so the fields follow the checkbox either way.
    ''' </summary>
    Private Sub CheckBox_inv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_inv.CheckedChanged
        Dim barvar = 0
        If sender.Checked = True Then
            barvar = 1
            ComboBox_inv.Enabled = True
            TextBox_CompTitle.Enabled = True
            TextBox_CompAdd.Enabled = True
            TextBox_CompTel.Enabled = True
            TextBox_CompInvNo.Enabled = True
            TextBox_mac.Enabled = True
        Else
            ComboBox_inv.Enabled = False
            TextBox_CompTitle.Enabled = False
            TextBox_CompAdd.Enabled = False
            TextBox_CompTel.Enabled = False
            TextBox_CompInvNo.Enabled = False
            TextBox_mac.Enabled = False
        End If
        ' The choice is also kept as a temporary value; Save stores the checkbox itself.
        _MyConfig.TmpTo_config("INVOICE_PRINT_TMP", barvar)
    End Sub

    ''' <summary>
    ''' The label printer checkbox works the same way as the invoice one, but switches only the
    ''' driver list and the label title.
    ''' </summary>
    Private Sub CheckBox_LP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_LP.CheckedChanged
        Dim barvar = 0
        If sender.Checked = True Then
            barvar = 1
            ComboBox_LP.Enabled = True
            TextBox_LB_TIL.Enabled = True
        Else
            ComboBox_LP.Enabled = False
            TextBox_LB_TIL.Enabled = False
        End If
        ' The choice is also kept as a temporary value; Save stores the checkbox itself.
        _MyConfig.TmpTo_config("LABEL_PRINT_TMP", barvar)
    End Sub

    Private Sub Button_poskeyset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_poskeyset.Click
        Dim Form_PosKeySet_Class As Form_PosKeySet = New Form_PosKeySet()
        ' ShowDialog blocks until the key-setting form closes. A form shown this way is not
        ' disposed when it closes, so Dispose is called here.
        Form_PosKeySet_Class.ShowDialog()
        Form_PosKeySet_Class.Dispose()
    End Sub
End Class
