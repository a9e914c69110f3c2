' Shared state and helpers for a desktop point-of-sale style front end: module-level dictionaries
' hold menus, permissions, product categories, language text and defaults, and the module
' constructor reads my.ini and creates the single MyMysqlCpu instance that the rest of the code
' queries through. Category pickers depend on call order: SetGcmSel in "init" mode must fill
' GcmData before SetGcs can build GcsData from it, and both later fill combo boxes with MyChkbItem
' entries. MyMysqlCpu opens the connection on demand and funnels MySQL failures into SQLHandling,
' whose error counter ends the program on the third failure. IniClass wraps the kernel32
' profile-string calls used to read and write the settings file.
Imports MySql.Data.MySqlClient
Module Module1
    ''' <summary>
    ''' MySQL server error number for a duplicate key; a likely ChkNo argument for my_SQLHandling.
    ''' </summary>
    Public Const SQL_DUPLICATE = 1062
    Public Menu_info As New Dictionary(Of String, Object)() '顯示用選單資料
    Public Power_info As New Dictionary(Of String, Boolean)() '權限資料
    Public Pow_tmp As New Dictionary(Of String, Boolean)() '權限資料-暫存
    Public Forms_info As New Dictionary(Of String, Object)() '所有視窗資料
    ''' <summary>
    ''' Indexes 0 to 20 exist, but SetPostA1 reads only from index 1 upward.
    ''' </summary>
    Public PostA1(20) As String 'PostA1 Info
    Public PostA2 As New Dictionary(Of String, Object)() '所有視窗資料
    Public GcmData As New Dictionary(Of String, Object)() '商品-商品母分類
    Public GcsData As New Dictionary(Of String, Object)() '商品-商品子分類
    Public _LANGDATA As New Dictionary(Of String, String)() '語言檔資料
    Public _MEMBER_INFO As New Dictionary(Of String, String)() '會員資料
    Public _MyDefault As New Dictionary(Of String, String)() '其他預設資料
    Public Declare Auto Function PlaySound Lib "winmm.dll" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

    Public Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)
    '播放聲音用-----------------------------------------------------------
    Public Const SND_SYNC = &H0
    Public Const SND_ASYNC = &H1
    Public Const SND_ALIAS = &H10000
    Public Const SND_FILENAME = &H20000
    '播放聲音用-----------------------------------------------------------

    Public Const SPC_Y_SN = -1 '商品分類用特殊識別碼
    Public Const SPC_N_SN = -2 '商品分類用特殊識別碼
    ''' <summary>
    ''' Flag for keybd_event that sends the key release rather than the key press.
    ''' </summary>
    Public Const KEYEVENTF_KEYUP = &H2
    Public PayMoneyInfo As New Dictionary(Of String, Object)()
    Public _POS_SHOP_LIST As New Dictionary(Of Integer, Object)()
    Public oIniInfo
    Public _MyConfig
    Public PelratecUtil As New _PelratecUtil
    Public HostIP As String
    Public HostPort As String
    Public MainDB As String

    Public objMysql

    Public Const PipeStr = "_'*"

    ''' <summary>
    ''' Module constructor, run before the first use of any module member. The host, port and
    ''' database strings are stored in my.ini in encoded form and pass through my_cod64V3 with
    ''' "decode". They must be set before objMysql is created, because conn_mysql reads them. my.ini
    ''' is resolved against the current working directory.
    ''' </summary>
    Sub New()
        oIniInfo = New IniClass(".\my.ini") '讀取my.ini
        HostIP = PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("VER", "HI"), "decode")
        HostPort = PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("VER", "HP"), "decode")
        MainDB = PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("VER", "HD"), "decode")
        objMysql = New MyMysqlCpu()
    End Sub

    ''' <summary>
    ''' No bounds are applied: "+" adds one and any other mode subtracts one, so a page of 1 with
    ''' "-" gives 0.
    ''' </summary>
    Public Function Tmy_ChgPage(ByVal mode, ByVal now_page_tmp)
        If mode = "+" Then
            Tmy_ChgPage = CInt(now_page_tmp + 1)
        Else
            Tmy_ChgPage = CInt(now_page_tmp - 1)
        End If
    End Function

    ''' <summary>
    ''' Returns 1 whenever a message was shown and 0 otherwise. A ChkNo of 0 or a blank ShowMsg
    ''' shows the generic text for any exception. With ChkNo = 1062 and a duplicate-key
    ''' MySqlException, ShowMsg is shown; any other MySqlException number shows the generic text. A
    ''' non-MySQL exception with a nonzero ChkNo and a message shows nothing and returns 0.
    ''' </summary>
    Public Function my_SQLHandling(ByVal ExObj, ByVal ChkNo, ByVal ShowMsg)
        Dim ChkResult As Integer = 0 '預設為未攔截
        If ChkNo = 0 Or Trim(ShowMsg) = "" Then
            '全包
            MessageBox.Show("SQL Error: " & ExObj.Message)
            ChkResult = 1
        ElseIf TypeOf ExObj Is MySqlException Then
            '檢查是否有錯誤號
            If ExObj.Number = ChkNo Then
                MsgBox(ShowMsg)
                ChkResult = 1 '表示已攔截
            Else
                MessageBox.Show("SQL Error: " & ExObj.Message)
                ChkResult = 1
            End If
        End If
        Return ChkResult
    End Function

    ''' <summary>
    ''' Appends without clearing first, so calling it twice lists every entry twice. With an empty
    ''' DefData, the first non-Nothing entry from index 1 on becomes the shown text.
    ''' </summary>
    Public Function SetPostA1(ByVal A1Obj, ByVal DefData)
        Dim ReData = Nothing
        For j = 1 To PostA1.Length - 1
            A1Obj.Items.Add(PostA1(j))
            If ReData Is Nothing Then
                ReData = PostA1(j)
            End If
        Next
        A1Obj.DropDownStyle = ComboBoxStyle.DropDownList
        If DefData <> "" Then
            A1Obj.Text = DefData
        Else
            A1Obj.Text = ReData
        End If
        Return ""
    End Function

    Public Function SetPostA2(ByVal A1Obj2, ByVal SelectKey, ByVal DefData)
        Dim ReData
        ' A SelectKey missing from PostA2 makes Item throw, and the exception is not caught here.
        Dim ChgData = PostA2.Item(SelectKey)
        Dim j2
        ReData = Nothing
        A1Obj2.Items.clear()
        If ChgData.count > 0 Then
            For Each j2 In ChgData
                A1Obj2.Items.Add(j2.value)
                If ReData Is Nothing Then
                    ReData = j2.value
                End If
            Next
        End If
        If DefData <> "" Then
            A1Obj2.Text = DefData
        Else
            A1Obj2.Text = ReData
        End If
        A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function

    ''' <summary>
    ''' In "init" mode, only reloads GcmData from goods_cat_main, keyed by ca_sn, and returns
    ''' without touching the control. A repeated ca_sn would make Add throw.
    ''' </summary>
    Public Function SetGcmSel(ByVal A1Obj, ByVal DefData, ByVal mode)
        If mode = "init" Then
            Dim sql As String = "SELECT * FROM goods_cat_main ORDER BY ca_idx "
            Dim GetGcmData = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
            'Clear the Data container
            GcmData.Clear()
            Dim i
            For Each i In GetGcmData
                Dim tmp = i.value
                GcmData.Add(tmp("ca_sn"), tmp("ca_name"))
            Next
            Return ""
        End If
        Dim i2 = 0 '計算用資料
        Dim SetDefKey = 0 '預設值key位置
        Dim GcmCount = GcmData.Count
        A1Obj.Items.clear()
        '--------------------------------------------------- 設定資料清單
        If mode = "set_spc" Then
            A1Obj.Items.Add(New MyChkbItem(0, "")) '清除選項
            i2 = 1 ' the data items start after the blank one
        End If
        If GcmCount > 0 Then
            Dim j
            For Each j In GcmData
                A1Obj.Items.Add(New MyChkbItem(j.key, j.value))
                If j.key = DefData Then
                    SetDefKey = i2
                End If
                i2 += 1
            Next
        End If
        '--------------------------------------------------- 設定資料清單

        '設定預設值
        Try
            ' An unmatched DefData leaves 0, which selects the blank entry in "set_spc" mode or
            ' the first category otherwise. An empty list makes index 0 invalid, and that
            ' exception is swallowed.
            A1Obj.SelectedIndex = SetDefKey
        Catch ex As Exception
            '查無預設分類 ID
        End Try
        A1Obj.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function

    Public Function SetGcs(ByVal A1Obj2, ByVal SelectKey, ByVal DefData, ByVal mode)
        ' GcsData is rebuilt from the current GcmData, one goods_cat_2 query per main category,
        ' keeping only c2_sn above 0. If GcmData is empty, GcsData stays empty and is rebuilt
        ' again on the next call.
        If GcsData.Count = 0 Or mode = "init" Then
            GcsData.Clear()
            For Each i In GcmData
                Dim key = i.key
                Dim sql As String = "SELECT * FROM goods_cat_2 WHERE ca_sn=" & objMysql.check_text(key) & " and c2_sn>0 ORDER BY c2_idx "
                Dim GetGcsData = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
                Dim DataBox As New Dictionary(Of String, String)
                For Each j In GetGcsData
                    Dim tmp = j.value
                    DataBox.Add(tmp("c2_sn"), tmp("c2_name"))
                Next
                GcsData.Add(key, DataBox)
            Next
            If mode = "init" Then
                Return ""
            End If

        End If
        Dim DataBoxData
        Try
            ' An unknown SelectKey throws KeyNotFoundException; the catch turns it into an empty
            ' list, so the control is simply cleared.
            DataBoxData = GcsData.Item(SelectKey)
        Catch ex As Exception
            DataBoxData = New Dictionary(Of String, String)
        End Try

        Dim i2 = 0 '計算用資料
        Dim SetDefKey = 0 '預設值key位置
        A1Obj2.Items.clear()

        '--------------------------------------------------- 設定資料清單
        If mode = "set_spc" Then
            A1Obj2.Items.Add(New MyChkbItem(0, "")) '清除選項
            i2 = 1 ' the data items start after the blank one
        End If
        If DataBoxData.count > 0 Then
            Dim j
            For Each j In DataBoxData
                A1Obj2.Items.Add(New MyChkbItem(j.key, j.value))
                If DefData = j.key Then
                    SetDefKey = i2
                End If
                i2 += 1
            Next
        End If
        '--------------------------------------------------- 設定資料清單

        '設定預設值
        Try
            A1Obj2.SelectedIndex = SetDefKey
        Catch ex As Exception
            '查無預設分類 ID
        End Try

        A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function

    ''' <summary>
    ''' Returns False for digits and True for most other keys. A "." gives True on empty text, False
    ''' when no point exists yet, and True once the text already has one. A "-" gives False only
    ''' while the trimmed text is empty.
    ''' </summary>
    Public Function num_KeyPress(ByVal KeyPressEventArgs, ByVal TarObj)
        Dim PointPos As Integer
        Dim TextCount As Integer
        Dim KeyVal = Asc(KeyPressEventArgs.KeyChar)
        Dim chkpass
        Dim j
        num_KeyPress = True
        If KeyVal = 46 Then
            '判斷小數點
            PointPos = InStr(TarObj.Text, ".") '取得小數點的位置
            TextCount = Len(Trim(TarObj.Text))
            If TextCount = 0 Then
                num_KeyPress = True
            ElseIf PointPos = 0 Then
                num_KeyPress = False 'No point find , Can point more points
            Else
                num_KeyPress = True 'Had point do nothings
            End If
        ElseIf KeyVal = 45 Then
            TextCount = Len(Trim(TarObj.Text))
            If (TextCount = 0) Then
                num_KeyPress = False
            Else
                num_KeyPress = True
            End If
        Else
            j = 0
            chkpass = KeyVal >= 48 AndAlso KeyVal <= 57
            If chkpass Then
                num_KeyPress = False
            Else
                Select Case KeyVal
                    ' j is set to 0 just above, so backspace always takes the False branch.
                    Case 8
                        If j = 1 Then
                            TarObj.Text = Mid(TarObj.Text, 1, TextCount - 1)
                            num_KeyPress = True
                        Else
                            num_KeyPress = False
                        End If
                    ' Escape clears the text and keeps the initial True.
                    Case 27
                        TarObj.text = ""
                    Case Else
                        num_KeyPress = True
                End Select
            End If
        End If
    End Function

    ''' <summary>
    ''' In mode 1 the function edits the text itself: backspace drops the last character, and a
    ''' letter, digit or "-" is appended, each returning True. In other modes those keys return
    ''' False and the control's own text is left alone. Escape clears the text, and any other key
    ''' keeps the initial True.
    ''' </summary>
    Public Function EnNum_KeyPress(ByVal KeyPressEventArgs As Object, ByVal TarObj As Object, ByVal mode As Integer)
        Dim EnCh = KeyPressEventArgs.KeyChar
        Dim KeyVal = Asc(EnCh)
        Dim IsEn As Boolean
        Dim IsNum As Boolean
        Dim TextCount
        EnNum_KeyPress = True
        IsEn = KeyVal >= 65 AndAlso KeyVal <= 90 OrElse KeyVal >= 97 AndAlso KeyVal <= 122
        IsNum = KeyVal >= 48 AndAlso KeyVal <= 57
        TextCount = Len(TarObj.Text)
        Select Case KeyVal
            Case 8
                If mode = 1 Then
                    If TextCount > 0 Then TarObj.Text = Mid(TarObj.Text, 1, TextCount - 1)
                    EnNum_KeyPress = True
                Else
                    EnNum_KeyPress = False
                End If
            Case 27
                TarObj.text = ""
            Case Else
                If IsEn = True OrElse IsNum = True OrElse EnCh = "-" Then
                    If mode = 1 Then
                        TarObj.Text += EnCh
                        EnNum_KeyPress = True
                    Else
                        EnNum_KeyPress = False '不處理的做法
                    End If
                End If
        End Select

    End Function

    ''' <summary>
    ''' Each CRLF-separated line of the form key:=value adds one entry, and a literal \n in the
    ''' value becomes a line break. Text after a second ":=" is dropped. A key repeated in the file,
    ''' or a second load into the filled _LANGDATA, makes Add throw.
    ''' </summary>
    Public Function GetLangInfo(ByVal langFile)
        Dim i
        Dim line
        Dim pair
        Dim text = My.Computer.FileSystem.ReadAllText(langFile)
        Dim lines = Split(text, vbCrLf)
        Dim LineCount = lines.Length()
        For i = 0 To (LineCount - 1)
            line = lines(i)
            pair = Split(line, ":=")
            If pair.length > 1 Then
                _LANGDATA.Add(pair(0), Replace(pair(1), "\n", vbCrLf))
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Builds a format such as "{0},{1},{2}" for three arguments and writes them to the console.
    ''' With no arguments, Mid is given a length of -1, which it rejects.
    ''' </summary>
    Public Function Tdebug_show(ParamArray list() As [Object])
        Dim list_sh = ""
        Dim sysout()
        ReDim sysout(UBound(list) + 1)
        For i As Integer = 0 To list.Length - 1
            sysout(i) = list(i)
            list_sh = list_sh & "{" & i & "},"
        Next
        list_sh = Mid(list_sh, 1, Len(list_sh) - 1)
        System.Console.WriteLine(list_sh, sysout)
        Return ""
    End Function


    Public Function PlayKeySound()
        Dim sndname As String
        sndname = "./sound/mykey.wav"
        ' SND_FILENAME without SND_ASYNC plays synchronously, so the call returns only after the
        ' sound ends. The path is relative to the working directory.
        PlaySound(sndname, 0, SND_FILENAME)
        Return ""
    End Function

    ''' <summary>
    ''' Adds SucData items by index without clearing the control first. With an empty DefData, the
    ''' first non-Nothing item becomes the shown text.
    ''' </summary>
    Public Function SetComboBox(ByVal ComboBoxObj, ByVal SucData, ByVal DefData, ByVal Mode)
        Dim ReData = Nothing
        For j = 0 To SucData.count - 1
            ComboBoxObj.Items.Add(SucData(j))
            If ReData Is Nothing Then
                ReData = SucData(j)
            End If
        Next
        If DefData <> "" Then
            ComboBoxObj.Text = DefData
        Else
            ComboBoxObj.Text = ReData
        End If
        ComboBoxObj.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function

    ''' <summary>
    ''' Works like the category pickers but takes any key/value collection. In "set_spc" mode a
    ''' blank entry keyed "" goes at index 0, and an unmatched DefData selects index 0.
    ''' </summary>
    Public Function SetComboBox2(ByVal ComboBoxObj, ByVal SucData, ByVal DefData, ByVal Mode)
        Dim SetIndex = 0
        Dim j2
        Dim tmpind
        ComboBoxObj.Items.clear()
        ComboBoxObj.DropDownStyle = ComboBoxStyle.DropDownList
        '設定第一個設定
        If Mode = "set_spc" Then
            ComboBoxObj.Items.Add(New MyChkbItem("", ""))
            tmpind = 1
        Else
            tmpind = 0
        End If
        For Each j2 In SucData
            ComboBoxObj.Items.Add(New MyChkbItem(j2.key, j2.value))
            If j2.key = DefData Then
                SetIndex = tmpind
            End If
            tmpind = tmpind + 1
        Next
        '設定預設值
        Try
            ComboBoxObj.SelectedIndex = SetIndex
        Catch ex As Exception
            '查無預設分類 ID
        End Try
        Return ""
    End Function



    ''' <summary>
    ''' Places the caret after the last character with nothing selected, so further typing appends.
    ''' </summary>
    Public Function FocusTextInp(ByVal obj)
        obj.Focus()
        obj.SelectionStart = Len(obj.Text)
        obj.SelectionLength = 0
        Return ""
    End Function

    ''' <summary>
    ''' One instance, objMysql, is shared by the whole program. Every query runs on the single conn
    ''' field, which is opened lazily by query_mysql.
    ''' </summary>
    Class MyMysqlCpu
        Public conn As MySqlConnection

        Public Function conn_mysql(ByVal showmsg)
            Dim ConnBuilder As New MySqlConnectionStringBuilder()
            Try
                ConnBuilder.Server = HostIP
                ' HostPort is a string, so it is converted implicitly here; a value that does not
                ' convert lands in the catch below.
                ConnBuilder.Port = HostPort
                ConnBuilder.UserID = PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("VER", "UI"), "decode")
                ConnBuilder.Password = PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("VER", "UP"), "decode")
                ConnBuilder.Database = MainDB
            Catch ex As Exception
                Return SQLHandling(ex, MsgBoxResult.No)
            End Try
            Dim connStr As String = ConnBuilder.ConnectionString
            conn = New MySqlConnection(connStr)
            Try
                conn.Open()
                If showmsg Then
                    MessageBox.Show("SQL segment finished")
                End If
                Return True
            Catch ex As Exception
                ' Shown and returned, not counted: SQLHandling would reconnect from here until its
                ' third error ends the program, and main_Load could never open Form_config.
                MsgBox(ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' After this, conn is Nothing and the next query_mysql call opens a new connection.
        ''' </summary>
        Public Function Dispose_mysql()
            conn.Dispose()
            conn = Nothing
            Return True
        End Function

        ''' <summary>
        ''' The mode picks the result. "adapter" returns a MySqlDataAdapter, "all" returns every
        ''' row, "one" returns the first column of the first row, and any other mode runs a
        ''' non-query and returns "". A MySqlException is returned as the exception object when ret
        ''' is Yes; otherwise it goes to SQLHandling and False is returned. Other exception types
        ''' propagate to the caller.
        ''' </summary>
        Public Function query_mysql(ByVal str, ByVal mode, ByVal ret)
            Dim AllData As New Dictionary(Of String, Object)() '所有視窗資料
            Dim reader As MySqlDataReader = Nothing
            Dim re_data = ""
            ' Reconnects silently before each query when the connection is missing or not open.
            If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then
                conn_mysql(0)
            End If
            Try
                Select Case mode.ToLower
                    Case "adapter"
                        Return New MySqlDataAdapter(str, conn)
                    Case "all"
                        Dim j = 0                               '大項計數用
                        Dim cnt = 0                             '計算欄位數用
                        Dim in_k = 0                            '小項計數用
                        Dim cmd2 As New MySqlCommand(str, conn)
                        Dim in_k_str
                        Dim in_v_str
                        Dim in_o_c As Dictionary(Of String, String)
                        reader = cmd2.ExecuteReader()
                        cnt = reader.FieldCount
                        While reader.Read()
                            in_o_c = New Dictionary(Of String, String)()
                            For in_k = 0 To cnt - 1
                                in_k_str = reader.GetName(in_k)
                                Try
                                    in_v_str = reader.Item(in_k_str)
                                    If (IsDBNull(in_v_str)) Then
                                        in_v_str = ""
                                    End If
                                    in_o_c.Add(in_k_str, in_v_str)
                                Catch ex As Exception
                                    SQLHandling(ex, MsgBoxResult.Yes)
                                End Try
                            Next
                            ' j is an integer but the dictionary key is a string, so rows are
                            ' keyed "0", "1", and so on in read order. Each row maps column names
                            ' to values, with DBNull turned into "".
                            AllData.Add(j, in_o_c)
                            in_o_c = Nothing
                            j = j + 1
                        End While
                        cmd2.Dispose()
                        Return AllData
                    Case "one"
                        Dim cmd As New MySqlCommand(str, conn)
                        reader = cmd.ExecuteReader
                        ' Returns Nothing when there are no rows or when GetString fails on the
                        ' first column, for example on a NULL.
                        If reader.HasRows Then
                            reader.Read()
                            Try
                                re_data = reader.GetString(0)
                            Catch ex As Exception
                                re_data = Nothing
                            End Try
                        Else
                            re_data = Nothing
                        End If
                        cmd.Dispose()
                        Return re_data
                    Case Else
                        Dim cmd As New MySqlCommand(str, conn)
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                End Select
            Catch ex As MySqlException
                If ret = MsgBoxResult.Yes Then
                    '不正常結束
                    Return ex
                Else
                    '正常結束
                    SQLHandling(ex, MsgBoxResult.Yes)
                    Return False
                End If
            Finally
                ' The reader is closed on every path, including the early returns, so the
                ' connection is free for the next command.
                If Not reader Is Nothing Then reader.Close()
            End Try
            Return ""
        End Function

        ''' <summary>
        ''' Val reads the leading number, so "12abc" gives 12 and "abc" gives 0; the result is a
        ''' Double.
        ''' </summary>
        Public Function check_integer(ByVal str As String)
            Dim NewStr = Val(str)
            Return NewStr
        End Function

        ''' <summary>
        ''' Returns an SQL literal: backslashes are doubled, quotes are doubled, and the text is
        ''' wrapped in trim('...'). Example: O'Neil becomes trim('O''Neil'). Blank or
        ''' whitespace-only input gives the empty literal ''.
        ''' </summary>
        Public Function check_text(ByVal str As String)
            Dim NewStr
            NewStr = "''"
            If Trim(str) <> "" Then
                NewStr = Replace(str, "\", "\\")
                NewStr = "trim('" & Replace(NewStr, "'", "''") & "')"
            End If
            Return NewStr
        End Function

        ''' <summary>
        ''' Escapes like check_text but wraps the text as '%...%' for LIKE. Blank input returns an
        ''' empty string with no quotes, so the caller must leave out the condition in that case.
        ''' </summary>
        Public Function check_like(ByVal str As String)
            Dim NewStr
            NewStr = ""
            If Trim(str) <> "" Then
                NewStr = Replace(str, "\", "\\")
                NewStr = "'%" & Replace(NewStr, "'", "''") & "%'"
            End If
            Return NewStr
        End Function

        ''' <summary>
        ''' Returns the unquoted word NULL when the input or its my_cod64V3 result is blank;
        ''' otherwise it returns trim('...') around that result.
        ''' </summary>
        Public Function check_mycod64(ByVal str, ByVal utilObj)
            Dim MyStr = "NULL"
            Dim MyStr1
            If Trim(str) <> "" Then
                MyStr1 = utilObj.my_cod64V3(str, "")
                If Trim(MyStr1) <> "" Then
                    MyStr = "trim('" & MyStr1 & "')"
                End If
            End If
            Return MyStr
        End Function

        ''' <summary>
        ''' Always returns False. Each call overwrites debug.txt with the time and the exception.
        ''' ErrCount is a Static local on the one shared instance and is never reset. A closed
        ''' connection or either shutdown message triggers a reconnect while the count is below 3;
        ''' otherwise the message is shown only when EchoYn is Yes. The third error, of any kind,
        ''' shows the final message and ends the process.
        ''' </summary>
        Public Function SQLHandling(ByVal e, ByVal EchoYn)
            Dim Result As Boolean = False '這表示繼續
            Static ErrCount As Integer = 0
            Dim ErrMsg = e.Message.trim
            Using sw As System.IO.StreamWriter = System.IO.File.CreateText("./debug.txt")
                sw.WriteLine(Now)
                sw.WriteLine(e)
                sw.Close()
            End Using

            ErrCount += 1
            ' A failed reconnect inside conn_mysql shows its error there and returns.
            If conn.State <> ConnectionState.Open OrElse ErrMsg = "Server shutdown in progress" OrElse ErrMsg = "Connection unexpectedly terminated." Then
                If ErrCount < 3 Then
                    conn_mysql(0)
                End If
            Else
                If EchoYn = MsgBoxResult.Yes Then
                    MsgBox(ErrMsg)
                End If
            End If

            If ErrCount >= 3 Then
                MsgBox("SQL 錯誤次數太多,強制結束程式執行")
                End
            End If
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' Reads and writes one settings file through the ANSI profile-string API. Values longer than
    ''' the 512-character buffer come back truncated.
    ''' </summary>
    Class IniClass

        Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As UInt32, ByVal lpFileName As String) As UInt32

        Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal lpFileName As String) As UInt32
        Private lReturnLen As UInt32
        Private nSize As UInt32 = Convert.ToUInt32(512)
        Private sinifilename As String

        ''' <summary>
        ''' An empty file name shows a message and ends the program at once.
        ''' </summary>
        Sub New(ByVal IniFile)
            If IniFile = "" Then
                MsgBox("請正確傳入設定檔")
                End
            Else
                sinifilename = IniFile
            End If
        End Sub

        Function GetIniValue(ByVal sSection As String, ByVal sKey As String)
            Dim sRetValue As System.Text.StringBuilder = New System.Text.StringBuilder(512)
            ' A missing section or key returns the "" default rather than throwing.
            lReturnLen = GetPrivateProfileString(sSection, sKey, "", sRetValue, nSize, sinifilename)
            Return sRetValue.ToString()
        End Function

        ''' <summary>
        ''' Writes the value under the section and key, creating them in the file when needed, and
        ''' always returns "".
        ''' </summary>
        Function MdiIniValue(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
            Dim sRetValue As System.Text.StringBuilder = New System.Text.StringBuilder(512)
            sRetValue = sRetValue.Append(sValue)
            lReturnLen = WritePrivateProfileString(sSection, sKey, sRetValue, sinifilename)
            Return ""
        End Function

    End Class

End Module
