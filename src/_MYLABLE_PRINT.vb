''' <summary>
''' Prints one goods label on a TSC label printer through tsclib.dll. The constructor that takes a
''' printer name sets InitFlag to 1 and keeps the name only when PrinterSettings reports that the
''' name is valid. The parameterless constructor leaves InitFlag at 0, so PrintLb does nothing.
''' Callers set Title and Mode, then pass PrintLb a keyed object with NameStr and PriceStr, plus
''' BarCode when Mode is 1. PrintLb opens the port, sets up and clears the label, draws either text
''' rows or a barcode, prints one copy and closes the port.
''' </summary>
Public Class _MYLABLE_PRINT
    '建構式函數*****************************************************************
    Public Sub New()
        InitFlag = 0
    End Sub
    Public Sub New(ByVal Drive As String)
        '檢測驅動
        Dim pd As New PrintDialog
        pd.PrinterSettings.PrinterName = Drive
        ' Setting PrinterName and then reading IsValid tells whether a printer by that name is
        ' installed.
        If pd.PrinterSettings.IsValid = False Then
            InitFlag = 0
        Else
            InitFlag = 1
            MyDrive = Drive
        End If

    End Sub
    '外掛式APIs，於 tsclib.dll**************************************************
    Private Declare Sub openport Lib "tsclib.dll" (ByVal PrinterName As String)
    Private Declare Sub closeport Lib "tsclib.dll" ()
    Private Declare Sub sendcommand Lib "tsclib.dll" (ByVal command As String)
    Private Declare Sub setup Lib "tsclib.dll" (ByVal LabelWidth As String, ByVal LabelHeight As String, ByVal Speed As String, ByVal Density As String, ByVal Sensor As String, ByVal Vertical As String, ByVal Offset As String)
    Private Declare Sub downloadpcx Lib "tsclib.dll" (ByVal Filename As String, ByVal ImageName As String)
    Private Declare Sub barcode Lib "tsclib.dll" (ByVal X As String, ByVal Y As String, ByVal CodeType As String, ByVal Height As String, ByVal Readable As String, ByVal rotation As String, ByVal Narrow As String, ByVal Wide As String, ByVal Code As String)
    Private Declare Sub printerfont Lib "tsclib.dll" (ByVal X As String, ByVal Y As String, ByVal FontName As String, ByVal rotation As String, ByVal Xmul As String, ByVal Ymul As String, ByVal Content As String)
    Private Declare Sub clearbuffer Lib "tsclib.dll" ()
    Private Declare Sub printlabel Lib "tsclib.dll" (ByVal NumberOfSet As String, ByVal NumberOfCopy As String)
    Private Declare Sub formfeed Lib "tsclib.dll" ()
    Private Declare Sub nobackfeed Lib "tsclib.dll" ()
    ' Plain LPStr: Mono cuts a VB Declare string copied back after the call at its length in
    ' characters, which breaks Chinese text.
    Private Declare Sub windowsfont Lib "tsclib.dll" (ByVal X As Integer, ByVal Y As Integer, ByVal fontheight As Integer, ByVal rotation As Integer, ByVal fontstyle As Integer, ByVal fontunderline As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal FaceName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal TextContent As String)

    '宣告內部變數***************************************************************
    Dim MyDrive
    '要求外層存取*********************************************************
    Public InitFlag = 0
    Public Title = ""
    Public Mode = 0
    '列印標籤函數
    Public Function PrintLb(ByVal InfoObj)
        ' Returns without printing unless a valid printer name was given to the constructor.
        If InitFlag <> 1 Then Return Nothing
        '檢查測試 
        Dim PrnName, NameStr, PriceStr, RankStr
        Dim BcodeStr
        '載入資料
        PrnName = Title

        NameStr = InfoObj("NameStr")
        PriceStr = InfoObj("PriceStr")
        RankStr = InfoObj("RankStr")
        BcodeStr = ""
        If Me.Mode = 1 Then
            BcodeStr = InfoObj("BarCode")
            ' In barcode mode a blank code skips the whole label instead of printing an empty
            ' barcode.
            If BcodeStr.trim = "" Then Return Nothing
        End If
        '設定LABNLE初值*********************************************************
        Dim DefaultX, DefaultY, MyCurY, DefaultFontHeight, DefaultFaceName
        '性質設定檔
        DefaultX = 10
        DefaultY = 28
        ' MyCurY is the running vertical position. Each row is placed by adding the previous row's
        ' font height.
        MyCurY = DefaultY
        DefaultFontHeight = 24
        DefaultFaceName = "細明體"
        Try
            '開啟 TSC Port
            openport(Me.MyDrive)

            ' The arguments map in order to label width 30, height 28, speed 3, density 13, and
            ' sensor, vertical and offset all 0.
            setup("30", "28", "3", "13", "0", "0", "0")

            ' Clearing the buffer keeps the previous label's drawing from printing with this one.
            clearbuffer()
            '打印A列 
            windowsfont(DefaultX, DefaultY, DefaultFontHeight, 0, 0, 0, DefaultFaceName, PrnName)
            '*******************************************************************
            If Me.Mode <> 1 Then
                ' Text mode trace: the title is at y=28 and the date at 52. The price is at 76,
                ' shifted to x=170 with height 36. The name is at 112, also with height 36.
                MyCurY = MyCurY + DefaultFontHeight
                '列印日期
                Dim TextContent
                ' Prints the two-digit month and day, then hour and minute.
                TextContent = String.Format("{0:MM/dd-HH:mm}", Date.Now)
                windowsfont(DefaultX, MyCurY, DefaultFontHeight, 0, 0, 0, DefaultFaceName, TextContent)
                '*******************************************************************
                MyCurY = MyCurY + DefaultFontHeight
                DefaultFontHeight = 36
                '價格
                windowsfont(DefaultX + 160, MyCurY, DefaultFontHeight, 0, 0, 0, DefaultFaceName, PriceStr)
                '*******************************************************************
                MyCurY = MyCurY + DefaultFontHeight
                '列印貨品編號
                windowsfont(DefaultX, MyCurY, DefaultFontHeight, 0, 0, 0, DefaultFaceName, NameStr)

            Else
                ' Barcode mode trace: Code 39 at y=28+24+3=55, 96 high, with readable text, narrow
                ' 2 and wide 4. The name follows at 55+96+30=181 with height 24.
                MyCurY += DefaultFontHeight + 3
                Dim MyHeight
                '列印繪製條碼
                MyHeight = 96
                barcode(DefaultX, MyCurY, "39", MyHeight, "1", "0", "2", "4", BcodeStr)
                '*******************************************************************
                MyCurY += MyHeight + 30
                DefaultFontHeight = 24
                '列印貨品編號
                windowsfont(DefaultX, MyCurY, DefaultFontHeight, 0, 0, 0, DefaultFaceName, NameStr)
            End If
            '列印***********************************************************
            printlabel("1", "1")
            closeport()
        Catch excep As Exception
            MsgBox(excep.Message)
        End Try
        ' Always returns Nothing, so the caller cannot tell a printed label from a skipped one.
        Return Nothing
    End Function
End Class
