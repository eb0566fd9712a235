Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' Looks up a patient in a Jet database, totals that patient's receipt payments and insurance
''' points over a range of months, and prints the result as a certificate, page by page. A second
''' mode, chosen with CheckBox1, instead sums drug quantities over the range for every record and
''' shows what share of them carry the flag "1". Months are typed as YYMM and turned into Heisei or
''' Reiwa date strings that bound the queries. In the first mode the data runs through hyou into
''' DataGridView1, is thinned by byoin_ck, grouped by month and hospital into DataGridView2 by hen,
''' totalled by kinga and given subtotal rows by sonyu, and only then does PrintPage read
''' DataGridView2. PrintPage runs once per page and keeps its place in form fields, resetting them
''' after the last page; paths, printer and heading choice come from an ini file under Documents and
''' are written back by the menu handlers.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Era years of the start and end month as set by Button1_Click: for Reiwa, YY-19+1 zero-padded
    ''' (2403 gives "06"); for Heisei, YY+12 (1803 gives "30").
    ''' </summary>
    Public nen1 As String = ""
    Public nen2 As String = ""
    Public nen3 As String = ""
    ''' <summary>
    ''' 1 when the start (reiwa1) or end (reiwa2) month is May 2019 or later, else 0; Button1_Click
    ''' and Button6_Click set both back to 0, and the printout reads them to choose the era name.
    ''' </summary>
    Public reiwa1 As Integer = 0
    Public reiwa2 As Integer = 0
    ''' <summary>
    ''' Quantity sums built by db5: kouhatsu only for rows flagged "1", goukei for all rows. db5
    ''' only adds to them, so shoki or all_cl must zero them before each run.
    ''' </summary>
    Public kouhatsu As Single = 0
    Public goukei As Single = 0
    ''' <summary>
    ''' 1 once hen has built DataGridView2, and 0 when hen or sonyu found no rows; Button2 and
    ''' Button3 print or preview only when it is 1.
    ''' </summary>
    Public pri_ok As Integer = 0
    ''' <summary>
    ''' Code and name of the patient picked in DataGridView3, read in Button1_Click; the code
    ''' filters hyou's query and the name is printed on the certificate.
    ''' </summary>
    Public k_code As Integer
    Public k_name As String
    ''' <summary>
    ''' Database whose ex_masta table db7_t loads into DataGridView7 at start-up; del_ck uses that
    ''' list to drop rows.
    ''' </summary>
    Public dir_ex As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\rpp_receipt\ex_me.mdb "
    ''' <summary>
    ''' Ini file that every IniFileRead and IniFileWrite call here reads or writes; Form1_Load sets
    ''' it.
    ''' </summary>
    Public documentPath As String
    Public p_os As String = ""
    Public printer As String
    ''' <summary>
    ''' Database that hyou, hyou5 and kanja open; it comes from the ini key RPPMAN/dir or a default
    ''' under Documents\RPPCAL.
    ''' </summary>
    Public dir_mdb As String
    Public dir_cfg As String
    Public printer_name1 As String = ""
    Public day1 As String
    Public day2 As String
    ''' <summary>
    ''' Fixed certificate titles; name3 comes from the ini, and head ("1", "2" or anything else)
    ''' picks which of the three is printed.
    ''' </summary>
    Public name1 As String = "自己負担金証明書"
    Public name2 As String = "期間領収書"
    Public name3 As String
    Public head As String
    ''' <summary>
    ''' Printable width and height taken from MarginBounds on each page; x_hight places the page
    ''' number 82 units above the bottom.
    ''' </summary>
    Public x_width As Integer
    Public x_hight As Integer
    ''' <summary>
    ''' Issue date in Japanese era form, built once in Form1_Load and printed at the top right of
    ''' the first page.
    ''' </summary>
    Public tDate
    ''' <summary>
    ''' Payment and point totals that kinga adds up from DataGridView2; they are printed in the
    ''' header box and on the grand-total line.
    ''' </summary>
    Public kingaku As Integer = 0
    Public tensu As Integer = 0
    ''' <summary>
    ''' Pharmacy address, name, pharmacist, phone and fax, filled by adress from the cfg text file.
    ''' </summary>
    Public yakyoku_name As String
    Public yakyoku_adress As String
    Public yakuzaishi As String
    Public tel As String
    Public fax As String
    ''' <summary>
    ''' 1-based count of DataGridView2 rows reached so far in the current print job, carried across
    ''' pages, so p_cou - 1 is the index of the row being drawn.
    ''' </summary>
    Public p_cou As Integer = 1
    ''' <summary>
    ''' Index of the DataGridView2 row the next page starts with; 0 means the first page, which is
    ''' the only one that draws the title block.
    ''' </summary>
    Public h_cou As Integer = 0
    ''' <summary>
    ''' Vertical shift for the table: 0 on the first page and 380 after any break, so the table
    ''' header moves from y 435 up to y 55 where the title block would have been.
    ''' </summary>
    Public tyo As Integer = 0
    ''' <summary>
    ''' Total page count, worked out at the top of every PrintPage call.
    ''' </summary>
    Public so_page As Integer
    ''' <summary>
    ''' Number of the last page drawn. While it is 0, the first-page break rule (p_cou against
    ''' kaipage) applies; after that, the line-count rule (i_gyo against kaipage2) applies.
    ''' </summary>
    Public ge_page As Integer = 0
    ''' <summary>
    ''' kaipage limits how many rows p_cou may pass on the first page; kaipage2 limits how many
    ''' lines a later page may hold.
    ''' </summary>
    Public kaipage As Integer = 26
    Public kaipage2 As Integer = 42
    Public db4_c As Integer = 0

#Region "ini読み込み書込み"
    '＊＊＊＊＊Readini＊＊＊＊＊
    Public Function IniFileRead(ByVal SecName As String, _
    ByVal KeyName As String, _
    ByVal DefValue As String, _
    ByVal Filename As String) As String

        Dim RtnStr As String
        Dim sBuf As String

        ' Pre-sized 255-character buffer for the API to fill; the text read is cut at the first
        ' null character below.
        sBuf = Space(255)

        GetPrivateProfileString _
            (SecName, KeyName, DefValue, sBuf, Len(sBuf), Filename)

        ' GetPrivateProfileString ends its text with a null, so everything before the first
        ' vbNullChar is the value, or DefValue when the key is missing.
        RtnStr = Microsoft.VisualBasic.Left(sBuf, InStr(sBuf, vbNullChar) - 1)

        Return RtnStr

    End Function

    '＊＊＊＊＊Writeini＊＊＊＊＊
    Public Sub IniFileWrite(ByVal SecName As String, _
    ByVal KeyName As String, _
    ByVal Param As String, _
    ByVal Filename As String)

        WritePrivateProfileString(SecName, KeyName, Param, Filename)

    End Sub
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
                   Alias "WritePrivateProfileStringA" _
                               (ByVal lpAppName As String, _
                               ByVal lpKeyName As String, _
                               ByVal lpString As String, _
                               ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Both entry points are the ANSI (A) versions. In a Declare statement a ByVal String is
    ''' marshalled so that text the API writes into it is copied back, which is how IniFileRead gets
    ''' sBuf filled.
    ''' </summary>
    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
                   Alias "GetPrivateProfileStringA" _
                               (ByVal lpAppName As String, _
                               ByVal lpKeyName As String, _
                               ByVal lpDefValue As String, _
                               ByVal lpReturnedString As String, _
                               ByVal nSize As Integer, _
                               ByVal lpFileName As String) As Integer
#End Region
#Region "Form_Load"
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing step below (MkDir on an existing folder, a missing database in db7_t, no A4
        ' paper) is passed over and loading goes on with the next statement.
        On Error Resume Next
        Dim OSInfo As System.OperatingSystem

        OSInfo = System.Environment.OSVersion

        'プラットフォームの種類を取得
        Select Case OSInfo.Platform
            Case System.PlatformID.Win32NT

                'メジャーバージョンを取得
                Select Case OSInfo.Version.Major
                    ' Only NT major version 6 is told apart: minor 0 sets "vista", minor 1 and
                    ' other minors leave p_os empty, and any other version or platform gives
                    ' "another".
                    Case 6
                        'マイナーバージョンを取得
                        Select Case OSInfo.Version.Minor
                            Case 0
                                '（Windows Vista）
                                p_os = "vista"
                            Case 1
                                '（Windows 7）
                        End Select
                    Case Else
                        p_os = "another"
                End Select

            Case Else
                p_os = "another"
        End Select
        Dim dir_mdb1 As String
        Dim dir_cfg1 As String
        documentPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\rpp_receipt\rpp_receipt.ini"
        ' MkDir raises an error when the folder already exists; On Error Resume Next lets that
        ' pass, so this line only matters on first run.
        MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\rpp_receipt")
        dir_mdb1 = IniFileRead("RPPMAN", "dir", "", documentPath)
        ' An empty ini value, including no ini file at all, falls back to recept.mdb in
        ' Documents\RPPCAL.
        If dir_mdb1 = "" Then
            dir_mdb = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\RPPCAL\recept.mdb"
        Else
            dir_mdb = dir_mdb1
        End If
        dir_cfg1 = IniFileRead("RPP_cfg", "cfg", "", documentPath)
        If dir_cfg1 = "" Then
            dir_cfg = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\RPPCAL\RPPCFG.txt"
        Else
            dir_cfg = dir_cfg1
        End If
        printer_name1 = IniFileRead("RPP_printer", "printer", "", documentPath)
        ' Without a saved printer name, PrintDocument1 keeps the system default printer.
        If printer_name1 <> "" Then
            PrintDocument1.PrinterSettings.PrinterName = printer_name1
        End If
        name3 = IniFileRead("RPP_heading", "heading_name", "", documentPath)
        head = IniFileRead("RPP_heading", "heading", "", documentPath)
        ' With no saved heading choice, name1 is printed.
        If head = "" Then
            head = "1"
        End If
        ' The header text is set right after each add, and the code everywhere reaches these
        ' columns by index: 0 month, 1 amount, 2 points, 3 hospital.
        DataGridView2.Columns.Add(1, "mon")
        DataGridView2.Columns(0).HeaderText = "月"
        DataGridView2.Columns.Add(1, "pay")
        DataGridView2.Columns(1).HeaderText = "金額"
        DataGridView2.Columns.Add(1, "ten")
        DataGridView2.Columns(2).HeaderText = "点数"
        DataGridView2.Columns.Add(1, "hp")
        DataGridView2.Columns(3).HeaderText = "病院"
        ' Zero margins make MarginBounds the whole page, so all drawing coordinates in PrintPage
        ' count from the paper edge.
        PrintDocument1.DefaultPageSettings.Landscape = False
        Dim margin As New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = margin
        Call a4()
        ' Now.ToString() is read by position as yyyy/MM/dd. From May 2019 the era is Reiwa (2019
        ' gives 令和元年, 2024/03/15 gives 令和6年03月15日); earlier dates are Heisei with year - 1988
        ' (2018 gives 平成30年).
        If (Val(Microsoft.VisualBasic.Left(Now.ToString(), 4)) >= 2019 And Val(Mid(Now.ToString(), 6, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(Now.ToString(), 4)) >= 2020 Then
            If Val(Microsoft.VisualBasic.Left(Now.ToString(), 4)) = 2019 Then
                tDate = "令和元年" + Mid(Now.ToString(), 6, 2) + "月" + Mid(Now.ToString(), 9, 2) + "日"
            Else
                tDate = "令和" + (Val(Microsoft.VisualBasic.Left(Now.ToString(), 4)) - 2018).ToString + "年" + Mid(Now.ToString(), 6, 2) + "月" + Mid(Now.ToString(), 9, 2) + "日"
            End If
        Else
            tDate = "平成" + (Val(Microsoft.VisualBasic.Left(Now.ToString(), 4)) - 2000 + 12).ToString + "年" + Mid(Now.ToString(), 6, 2) + "月" + Mid(Now.ToString(), 9, 2) + "日"
        End If
        ' Loads the pharmacy fields once here; PrintPage only reads them.
        Call adress()

        DataGridView5.Columns.Add(1, "knpplus")
        DataGridView5.Columns(0).HeaderText = "基金コード"
        DataGridView5.Columns.Add(1, "yakname")
        DataGridView5.Columns(1).HeaderText = "薬品名"
        DataGridView5.Columns.Add(1, "kazu")
        DataGridView5.Columns(2).HeaderText = "数量"
        DataGridView5.Columns.Add(1, "kouflag")
        DataGridView5.Columns(3).HeaderText = "後発"
        ' Loads the ex_masta code list now, because del_ck compares against DataGridView7 on every
        ' later run of db5.
        Call db7_t()
        Label6.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        TextBox3.Focus()
        GroupBox5.Visible = False
    End Sub
#End Region
#Region "set_button"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Era flags start at 0 for each run and are set to 1 below only for Reiwa months.
        reiwa1 = 0
        reiwa2 = 0
        ' Clears the last result grids and the db5 sums so this run starts empty; DataGridView3 is
        ' kept, so the patient picked from it survives.
        Call shoki()
        Label25.Visible = True
        Label26.Visible = True

        If DataGridView3.RowCount > 0 Then
            k_code = DataGridView3.SelectedCells(0).Value
            k_name = DataGridView3.SelectedCells(1).Value
        End If
        Dim Flag_error As Integer = 0

        ' Start month must be YYMM with month 01–12 and YY of at least 10. That keeps the Heisei
        ' year YY+12 at two digits, so date strings like H30/03/01 keep a fixed layout that later
        ' code reads by position.
        If TextBox1.TextLength <> 4 Then
            ErrorProvider1.SetError(Me.TextBox1, "開始月に数字４桁を入力してください")
            Flag_error = 1
            TextBox1.Focus()
        ElseIf Val(Microsoft.VisualBasic.Right(TextBox1.Text, 2)) < 1 Or Val(Microsoft.VisualBasic.Right(TextBox1.Text, 2)) > 12 Or Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) < 10 Then
            ErrorProvider1.SetError(Me.TextBox1, "開始月を入力しなおしてください")
            TextBox1.Focus()
            Flag_error = 1
        Else
            ErrorProvider1.SetError(Me.TextBox1, "")
        End If

        ' End month may be left empty, which means a single month; otherwise the same checks as
        ' for the start month apply.
        Select Case TextBox2.TextLength
            Case 4, 0 'すべてOK
                If TextBox2.Text = "" Then
                    ErrorProvider1.SetError(Me.TextBox2, "")
                ElseIf Val(Microsoft.VisualBasic.Right(TextBox2.Text, 2)) < 1 Or Val(Microsoft.VisualBasic.Right(TextBox2.Text, 2)) > 12 Or Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) < 10 Then

                    ErrorProvider1.SetError(Me.TextBox2, "終了月を入力しなおしてください")
                    TextBox2.Focus()
                    Flag_error = 1
                Else
                    ErrorProvider1.SetError(Me.TextBox2, "")
                End If
            Case Else
                ErrorProvider1.SetError(Me.TextBox2, "終了月に数字４桁を入力してください")
                Flag_error = 1
                TextBox2.Focus()
        End Select

        ' A patient is needed only in the normal mode; the CheckBox1 mode ranges over all records.
        If CheckBox1.Checked = False Then
            If k_name = "" Then
                ErrorProvider1.SetError(Me.TextBox3, "患者を選択してください")
                Flag_error = 1
                TextBox3.Focus()
            Else
                ErrorProvider1.SetError(Me.TextBox3, "")
            End If
        End If

        If Flag_error <> 1 Then
            ' YYMM compared as numbers keeps time order, because the year comes first: 2312 <
            ' 2401.
            If Val(TextBox1.Text) > Val(TextBox2.Text) And TextBox2.Text <> "" Then
                ErrorProvider1.SetError(Me.TextBox1, "開始月を入力しなおしてください")
                ErrorProvider1.SetError(Me.TextBox2, "終了月を入力しなおしてください")
                TextBox2.Focus()
                Exit Sub
            End If
            Dim hini1, hini2 As String
            hini1 = "" : hini2 = ""

            ' Reiwa test on YYMM: 1905 gives nen1 "01" and hini1 "R01/05/01", 1904 gives
            ' "H31/04/01", 2403 gives "R06/03/01".
            If (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 19 And Val(Microsoft.VisualBasic.Right(TextBox1.Text, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 20 Then
                nen1 = (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) - 19 + 1).ToString("00")
                hini1 = "R" + nen1 + "/" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "/01"
                reiwa1 = 1
            Else
                nen1 = (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) + 12).ToString()
                hini1 = "H" + nen1 + "/" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "/01"
            End If
            ' With no end month, the range closes at the end of the start month.
            If TextBox2.Text = "" Then
                If (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 19 And Val(Microsoft.VisualBasic.Right(TextBox1.Text, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 20 Then
                    nen2 = (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) - 19 + 1).ToString("00")
                    ' Every month is closed with day 31, which compares as text at or above any
                    ' day in that month. A range from Heisei into Reiwa still holds as text,
                    ' because "H" sorts before "R".
                    hini2 = "R" + nen2 + "/" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "/31"
                    reiwa2 = 1
                Else
                    nen2 = (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) + 12).ToString()
                    hini2 = "H" + nen2 + "/" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "/31"
                End If
            Else
                If (Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) >= 19 And Val(Microsoft.VisualBasic.Right(TextBox2.Text, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) >= 20 Then
                    nen2 = (Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) - 19 + 1).ToString("00")
                    hini2 = "R" + nen2 + "/" + Microsoft.VisualBasic.Right(TextBox2.Text, 2) + "/31"
                    reiwa2 = 1
                Else
                    nen2 = (Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) + 12).ToString()
                    hini2 = "H" + nen2 + "/" + Microsoft.VisualBasic.Right(TextBox2.Text, 2) + "/31"

                End If
            End If


            ' Normal mode writes the period to Label6/Label7 with 令和元年 for 2019; 令和 years are
            ' shown without the zero padding that nen1/nen2 carry.
            If CheckBox1.Checked = False Then
                Label8.Text = k_name + " 様"
                If TextBox2.Text = "" Or TextBox1.Text = TextBox2.Text Then
                    If (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 19 And Val(Microsoft.VisualBasic.Right(TextBox1.Text, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 20 Then
                        If Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) = 19 Then
                            Label6.Text = "令和元年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月分"
                        Else
                            Label6.Text = "令和" + Val(nen1).ToString("0") + "年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月分"
                        End If
                    Else
                        Label6.Text = "平成" + nen1 + "年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月分"
                    End If
                Else
                    If (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 19 And Val(Microsoft.VisualBasic.Right(TextBox1.Text, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) >= 20 Then
                        If Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) = 19 Then
                            Label6.Text = "令和元年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月 から"
                        Else
                            Label6.Text = "令和" + Val(nen1).ToString("0") + "年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月 から"
                        End If
                    Else
                        Label6.Text = "平成" + nen1 + "年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月 から"
                    End If
                    If (Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) >= 19 And Val(Microsoft.VisualBasic.Right(TextBox2.Text, 2)) >= 5) Or Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) >= 20 Then
                        If Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) = 19 Then
                            Label7.Text = "令和元年" + Microsoft.VisualBasic.Right(TextBox2.Text, 2) + "月 迄"
                        Else
                            Label7.Text = "令和" + Val(nen2).ToString("0") + "年" + Microsoft.VisualBasic.Right(TextBox2.Text, 2) + "月 迄"
                        End If
                    Else
                        Label7.Text = "平成" + nen2 + "年" + Microsoft.VisualBasic.Right(TextBox2.Text, 2) + "月 迄"
                    End If

                End If
            Else
                ' The CheckBox1 mode shows its period through wareki_nen in Label14/Label15
                ' instead.
                If TextBox2.Text = "" Then
                    Label14.Text = wareki_nen(reiwa1, nen1) + "年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月分"
                    Label15.Visible = False
                Else
                    Label14.Text = wareki_nen(reiwa1, nen1) + "年" + Microsoft.VisualBasic.Right(TextBox1.Text, 2) + "月 から"
                    Label15.Text = wareki_nen(reiwa2, nen2) + "年" + Microsoft.VisualBasic.Right(TextBox2.Text, 2) + "月 迄"

                End If
            End If
            ' Order matters: hyou fills DataGridView1, byoin_ck drops repeated r_stmcode rows, hen
            ' groups into DataGridView2, and kinga sums it before sonyu adds subtotal rows, which
            ' kinga would otherwise count a second time.
            If CheckBox1.Checked = False Then
                Call hyou(hini1, hini2)
                Call byoin_ck()
                Call hen()
                Call kinga()
                GroupBox1.Visible = True
                GroupBox4.Visible = False
                GroupBox5.Visible = False
                Call sonyu()
            Else
                ' Panel2 stays disabled and the "計算中" panel stays shown while the range query and
                ' the sums run.
                Panel2.Enabled = False
                Panel3.Visible = True
                Label23.Text = "計算中"
                Call hyou5(hini1, hini2)
                Call db5()

                Panel3.Visible = False
                Panel2.Enabled = True
            End If

        End If

    End Sub

    '元号と年（平成30、令和元、令和8）
    Private Function wareki_nen(ByVal reiwa As Integer, ByVal nen As String) As String
        ' Examples: (1, "01") gives 令和元, (1, "06") gives 令和6, (0, "30") gives 平成30.
        Return If(reiwa = 1, If(nen = "01", "令和元", "令和" + Val(nen).ToString("0")), "平成" + nen)
    End Function
#End Region
#Region "sub_hyou"
    Private Sub hyou(ByVal hini1 As String, ByVal hini2 As String)
        Dim odb_c As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dir_mdb)
        Dim cmd1 As OleDbCommand = odb_c.CreateCommand()
        'データアダプタを作成
        Dim adapter As New OleDbDataAdapter(cmd1)
        Dim dataTable As New DataTable()
        ' Columns come back as 0 stmday, 1 yakpay, 2 tenchk, 3 medname, 4 r_stmcode. Only rows
        ' with Val(yakpay) > 0 are kept, and sorting by Left(stmday, 7), such as "R06/03/", puts
        ' each month's rows together, then by hospital.
        cmd1.CommandText = "SELECT RPPSTMHIST.stmday,RPPSTMHIST.yakpay,RPPSTMHIST.tenchk,RPPSTMBYOIN.medname,RPPSTMBYOIN.r_stmcode From RPPSTMHIST LEFT JOIN RPPSTMBYOIN ON RPPSTMHIST.stmcode = RPPSTMBYOIN.r_stmcode WHERE (RPPSTMHIST.stmday >= ? And RPPSTMHIST.stmday <= ?) and Val(RPPSTMHIST.yakpay) > " + "0 " + " and RPPSTMHIST.patcod = " + k_code.ToString() + " ORDER BY Left(RPPSTMHIST.stmday, 7),RPPSTMBYOIN.medname,RPPSTMBYOIN.r_stmcode"
        cmd1.Parameters.AddWithValue("?", hini1)
        cmd1.Parameters.AddWithValue("?", hini2)
        adapter.Fill(dataTable)
        DataGridView1.DataSource = dataTable

        dataTable.Dispose()
        adapter.Dispose()
        cmd1.Dispose()
        odb_c.Dispose()
    End Sub
#End Region
    ''' <summary>
    ''' Folds runs of adjacent DataGridView1 rows with the same month (first six characters of
    ''' stmday, such as "R06/03") and the same hospital into one DataGridView2 row with summed
    ''' amount and points. i_row1 is the output row, written when a run ends.
    ''' </summary>
    Private Sub hen()
        Try
            Dim i_row As Integer = 0
            Dim dgv1row As Integer = DataGridView1.RowCount
            Dim hen_pay As Integer = 0
            Dim hen_ten As Integer = 0
            Dim i_row1 As Integer = 0

            ' With no rows, this read throws, and the Catch shows the no-receipts message with
            ' pri_ok = 0, so printing stays blocked.
            hen_pay = Val(DataGridView1.Item(1, 0).Value)
            hen_ten = Val(DataGridView1.Item(2, 0).Value)
            Do While i_row < dgv1row

                ' Reached for a single-row result or when the current row is the last, so the open
                ' run is written and the loop ends.
                If i_row + 1 >= dgv1row Then
                    DataGridView2.Rows.Add()
                    DataGridView2.Item(0, i_row1).Value = Microsoft.VisualBasic.Left(DataGridView1.Item(0, i_row).Value, 6)

                    DataGridView2.Item(1, i_row1).Value = hen_pay
                    DataGridView2.Item(2, i_row1).Value = hen_ten
                    DataGridView2.Item(3, i_row1).Value = DataGridView1.Item(3, i_row).Value
                    Exit Do
                Else
                    ' The query keeps only positive payments, so a zero here means the previous
                    ' run was just written and a new run starts at this row.
                    If hen_pay = 0 Then
                        hen_pay = Val(DataGridView1.Item(1, i_row).Value)
                        hen_ten = Val(DataGridView1.Item(2, i_row).Value)
                    End If

                    ' Example: (R06/03, A, 100), (R06/03, A, 200), (R06/04, A, 50). The first two
                    ' merge into 300, then R06/04 differs, so R06/03 A 300 is written and R06/04 A
                    ' 50 follows as the last row.
                    If Microsoft.VisualBasic.Left(DataGridView1.Item(0, i_row).Value, 6) = Microsoft.VisualBasic.Left(DataGridView1.Item(0, i_row + 1).Value, 6) And DataGridView1.Item(3, i_row).Value = DataGridView1.Item(3, i_row + 1).Value Then
                        hen_pay = hen_pay + Val(DataGridView1.Item(1, i_row + 1).Value)
                        hen_ten = hen_ten + Val(DataGridView1.Item(2, i_row + 1).Value)
                        ' The merged row was the last one, so the run is written now, because the
                        ' loop will not come back to it.
                        If DataGridView1.RowCount = i_row + 2 Then
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, i_row1).Value = Microsoft.VisualBasic.Left(DataGridView1.Item(0, i_row).Value, 6)
                            DataGridView2.Item(1, i_row1).Value = hen_pay
                            DataGridView2.Item(2, i_row1).Value = hen_ten
                            DataGridView2.Item(3, i_row1).Value = DataGridView1.Item(3, i_row).Value

                            Exit Do
                        End If
                    Else
                        ' Month or hospital changes here: the finished run goes to DataGridView2
                        ' and the sums are zeroed so the next row starts a new run.
                        DataGridView2.Rows.Add()
                        DataGridView2.Item(0, i_row1).Value = Microsoft.VisualBasic.Left(DataGridView1.Item(0, i_row).Value, 6)
                        DataGridView2.Item(1, i_row1).Value = hen_pay
                        DataGridView2.Item(2, i_row1).Value = hen_ten
                        DataGridView2.Item(3, i_row1).Value = DataGridView1.Item(3, i_row).Value
                        i_row1 = i_row1 + 1
                        hen_pay = 0
                        hen_ten = 0

                    End If
                End If
                i_row = i_row + 1
                ' Only reached right after a run was written: the lone last row is copied with its
                ' own values.
                If DataGridView1.RowCount = i_row + 1 Then
                    DataGridView2.Rows.Add()
                    DataGridView2.Item(0, i_row1).Value = Microsoft.VisualBasic.Left(DataGridView1.Item(0, i_row).Value, 6)
                    DataGridView2.Item(1, i_row1).Value = Val(DataGridView1.Item(1, i_row).Value)
                    DataGridView2.Item(2, i_row1).Value = Val(DataGridView1.Item(2, i_row).Value)
                    DataGridView2.Item(3, i_row1).Value = DataGridView1.Item(3, i_row).Value
                    Exit Do
                End If
            Loop
            pri_ok = 1
            Label2.Visible = False
        Catch ex As Exception
            Label2.Text = "指定期間に領収金は" + vbCrLf + "ありません"
            Label2.ForeColor = Color.Red
            Label2.Visible = True
            pri_ok = 0
        End Try


    End Sub
#Region "小計挿入"
    ''' <summary>
    ''' After each run of DataGridView2 rows with the same month, inserts a "＊ 小計" row holding that
    ''' run's amount and points. Example: M3 A 300, M3 B 100, M4 A 50 becomes M3 A, M3 B, ＊小計 400,
    ''' M4 A, ＊小計 50.
    ''' </summary>
    Public Sub sonyu()
        Try
            Dim tyo1, tyo2, chk_row1 As Integer
            tyo1 = 0
            tyo2 = 0
            chk_row1 = 0
            Dim dgv2row As Integer = DataGridView2.RowCount
            ' An empty DataGridView2 throws here, and the Catch marks the result as not printable.
            tyo1 = Val(DataGridView2.Item(1, 0).Value)
            tyo2 = Val(DataGridView2.Item(2, 0).Value)

            Do While chk_row1 < dgv2row
                ' Single remaining row or end of the grid: its subtotal goes right after it.
                If chk_row1 + 1 >= dgv2row Then
                    DataGridView2.Rows.Insert(chk_row1 + 1)
                    DataGridView2.Item(0, chk_row1 + 1).Value = "＊" + " 小計"
                    DataGridView2.Item(1, chk_row1 + 1).Value = tyo1
                    DataGridView2.Item(2, chk_row1 + 1).Value = tyo2
                    Exit Do
                End If


                ' Same month as the next row: its values join the running subtotal and the scan
                ' moves on. If that next row is the last one, the closing subtotal is inserted
                ' after it.
                If DataGridView2.Item(0, chk_row1).Value = DataGridView2.Item(0, chk_row1 + 1).Value Then
                    tyo1 = tyo1 + Val(DataGridView2.Item(1, chk_row1 + 1).Value)
                    tyo2 = tyo2 + Val(DataGridView2.Item(2, chk_row1 + 1).Value)
                    chk_row1 = chk_row1 + 1
                    If chk_row1 + 1 = dgv2row Then
                        DataGridView2.Rows.Insert(chk_row1 + 1)
                        DataGridView2.Item(0, chk_row1 + 1).Value = "＊" + " 小計"
                        DataGridView2.Item(1, chk_row1 + 1).Value = tyo1
                        DataGridView2.Item(2, chk_row1 + 1).Value = tyo2
                        Exit Do
                    End If
                Else
                    ' The month changes, so the subtotal is inserted between the two months.
                    ' dgv2row grows by one for the new row, and chk_row1 jumps two to land on the
                    ' first row of the next month, whose values seed the next subtotal.
                    DataGridView2.Rows.Insert(chk_row1 + 1)
                    DataGridView2.Item(0, chk_row1 + 1).Value = "＊" + " 小計"
                    DataGridView2.Item(1, chk_row1 + 1).Value = tyo1
                    DataGridView2.Item(2, chk_row1 + 1).Value = tyo2
                    tyo1 = 0
                    tyo2 = 0
                    dgv2row = dgv2row + 1
                    chk_row1 = chk_row1 + 2
                    If chk_row1 - 1 > dgv2row Then
                        Exit Do
                    Else
                        tyo1 = Val(DataGridView2.Item(1, chk_row1).Value)
                        tyo2 = Val(DataGridView2.Item(2, chk_row1).Value)
                    End If

                End If
            Loop
        Catch ex As Exception
            Label2.Text = "指定期間に領収金は" + vbCrLf + "ありません"
            Label2.ForeColor = Color.Red
            Label2.Visible = True
            pri_ok = 0
        End Try

    End Sub
#End Region
#Region "print_button"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If pri_ok = 1 Then
            ' The controller in place before the preview is put back after the dialog closes, so a
            ' later Button2 print runs with that same controller.
            Dim controller As PrintController = PrintDocument1.PrintController
            PrintPreviewDialog1.ShowDialog()
            PrintDocument1.PrintController = controller
        End If
    End Sub
#End Region
#Region "PrintDocument_Start"
    ''' <summary>
    ''' Called once per page, by the preview and by Print alike. It continues from h_cou and sets
    ''' e.HasMorePages when the rows overflow; paging state lives in form fields because locals are
    ''' lost between calls.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Pages after the first hold kaipage2 rows: 30 rows give Ceiling(4 / 42) + 1 = 2, and 20
        ' or 26 rows give 1.
        so_page = Math.Ceiling((DataGridView2.RowCount - kaipage) / kaipage2) + 1

        '印刷実行部分
        Dim box As Rectangle = e.MarginBounds
        x_width = box.Width
        x_hight = box.Height
        ' Title block, period, patient, totals and pharmacy details appear only on the first page,
        ' while h_cou is still 0.
        If h_cou <= 0 Then
            'タイトル
            Dim fon0 As New System.Drawing.Font("ＭＳ 明朝", 14, System.Drawing.FontStyle.Regular)
            Dim s0 As String = "発行日　" + tDate
            Dim w0 As Integer = e.Graphics.MeasureString(s0, fon0).Width
            ' Right-aligned: the measured text width plus 30 is taken from the printable width.
            Dim x0 As Integer = box.Width - w0 - 30
            e.Graphics.DrawString(s0, fon0, Brushes.Black, x0, 30)
            ' head selects the title: "1" gives name1, "2" gives name2, and anything else gives
            ' the ini value name3.
            If head = "1" Then

                Dim font As New System.Drawing.Font("ＭＳ 明朝", 18, System.Drawing.FontStyle.Bold)
                Dim w As Integer = e.Graphics.MeasureString(name1, font).Width
                Dim x As Integer = (box.Width - w) / 2
                e.Graphics.DrawString(name1, font, Brushes.Black, x, 110)
            ElseIf head = "2" Then
                Dim font As New System.Drawing.Font("ＭＳ 明朝", 18, System.Drawing.FontStyle.Bold)
                Dim w As Integer = e.Graphics.MeasureString(name2, font).Width
                Dim x As Integer = (box.Width - w) / 2
                e.Graphics.DrawString(name2, font, Brushes.Black, x, 110)
            Else
                Dim font As New System.Drawing.Font("ＭＳ 明朝", 18, System.Drawing.FontStyle.Bold)
                Dim w As Integer = e.Graphics.MeasureString(name3, font).Width
                Dim x As Integer = (box.Width - w) / 2
                e.Graphics.DrawString(name3, font, Brushes.Black, x, 110)
            End If

            'タイトル下期間
            If TextBox2.Text = "" Or TextBox1.Text = TextBox2.Text Then
                ' Single month: a leading zero is dropped from the month only when the month
                ' starts with 0, so "03" becomes "3" and "10" stays "10".
                Dim t1, t2 As String
                t1 = Microsoft.VisualBasic.Left(TextBox1.Text, 2)
                If Mid(TextBox1.Text, 3, 1) = "0" Then
                    t2 = Microsoft.VisualBasic.Right(TextBox1.Text, 2).Replace("0", "")
                Else
                    t2 = Microsoft.VisualBasic.Right(TextBox1.Text, 2)
                End If

                Dim s1 As String
                If reiwa1 = 1 Then
                    If Val(t1) = 19 Then
                        s1 = "令和元年" + t2 + "月分"
                    Else
                        ' Reiwa year is YY - 18, matching nen1 (2403 gives 令和6年); Heisei is YY +
                        ' 12.
                        s1 = "令和" + (Val(t1) - 18).ToString() + "年" + t2 + "月分"
                    End If
                Else
                    s1 = "平成" + (Val(t1) + 12).ToString() + "年" + t2 + "月分"
                End If

                Dim font1 As New System.Drawing.Font("ＭＳ 明朝", 14, System.Drawing.FontStyle.Regular)
                e.Graphics.DrawString(s1, font1, Brushes.Black, 50, 185)

            Else
                ' For a range, t1/t3 are the era years of start and end, with 元 for 2019 in Reiwa;
                ' t2/t4 are the months, with the leading zero dropped as above.
                Dim t1, t2, t3, t4 As String
                If Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) = 19 And reiwa1 = 1 Then
                    t1 = "元"
                ElseIf Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) > 19 And reiwa1 = 1 Then
                    t1 = (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) - 18).ToString()
                Else
                    t1 = (Val(Microsoft.VisualBasic.Left(TextBox1.Text, 2)) + 12).ToString()
                End If

                If Mid(TextBox1.Text, 3, 1) = "0" Then
                    t2 = Microsoft.VisualBasic.Right(TextBox1.Text, 2).Replace("0", "")
                Else
                    t2 = Microsoft.VisualBasic.Right(TextBox1.Text, 2)
                End If
                If Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) = 19 And reiwa2 = 1 Then
                    t3 = "元"
                ElseIf Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) > 19 And reiwa2 = 1 Then
                    t3 = (Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) - 18).ToString()
                Else
                    t3 = (Val(Microsoft.VisualBasic.Left(TextBox2.Text, 2)) + 12).ToString()
                End If
                If Mid(TextBox2.Text, 3, 1) = "0" Then
                    t4 = Microsoft.VisualBasic.Right(TextBox2.Text, 2).Replace("0", "")
                Else
                    t4 = Microsoft.VisualBasic.Right(TextBox2.Text, 2)
                End If


                ' Button1_Click makes the start no later than the end, so a Reiwa start always has
                ' a Reiwa end, and these three branches cover every pair of flags.
                If reiwa1 = 0 And reiwa2 = 0 Then
                    Dim s1 As String = "平成" + t1 + "年" + t2 + "月" + "  から" + "  平成" + t3 + "年" + t4 + "月 迄"
                    Dim font1 As New System.Drawing.Font("ＭＳ 明朝", 14, System.Drawing.FontStyle.Regular)
                    e.Graphics.DrawString(s1, font1, Brushes.Black, 50, 185)
                ElseIf reiwa1 = 0 And reiwa2 = 1 Then
                    Dim s1 As String = "平成" + t1 + "年" + t2 + "月" + "  から" + "  令和" + t3 + "年" + t4 + "月 迄"
                    Dim font1 As New System.Drawing.Font("ＭＳ 明朝", 14, System.Drawing.FontStyle.Regular)
                    e.Graphics.DrawString(s1, font1, Brushes.Black, 50, 185)
                ElseIf reiwa1 = 1 Then
                    Dim s1 As String = "令和" + t1 + "年" + t2 + "月" + "  から" + "  令和" + t3 + "年" + t4 + "月 迄"
                    Dim font1 As New System.Drawing.Font("ＭＳ 明朝", 14, System.Drawing.FontStyle.Regular)
                    e.Graphics.DrawString(s1, font1, Brushes.Black, 50, 185)
                End If

            End If
            '患者名
            Dim font2 As New System.Drawing.Font("ＭＳ 明朝", 17, System.Drawing.FontStyle.Regular)
            Dim s2 As String = k_name + "　" + "様"
            Dim w2 As Integer = e.Graphics.MeasureString(s2, font2).Width
            Dim x2 As Integer = 40
            e.Graphics.DrawString(s2, font2, Brushes.Black, x2, 55)
            'アンダーバー
            Dim blackPen As New Pen(Color.Black, 1)
            ' Underline runs from 4 units left of the name to 4 units past its measured width.
            e.Graphics.DrawLine(blackPen, 36, 86, (w2 + 36 + 4), 86)


            '合計金額
            Dim font4 As New System.Drawing.Font("ＭＳ 明朝", 17, System.Drawing.FontStyle.Bold)
            Dim s4 As String = "合計負担金額" + "　　" + Str(kingaku) + " 円"

            Dim w4 As Integer = e.Graphics.MeasureString(s4, font4).Width
            Dim x4 As Integer = (box.Width - w4) / 2
            e.Graphics.DrawString(s4, font4, Brushes.Black, x4, 225)
            'ボックスのライン
            Dim blackPen1 As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(blackPen1, x4 - 10, 250, x4 + w4 + 10, 250)

            '保険点数
            Dim font5 As New System.Drawing.Font("ＭＳ 明朝", 15, System.Drawing.FontStyle.Bold)
            Dim s5 As String = "（ 保険合計点数" + "　　" + Str(tensu) + " 点 ）"
            Dim w5 As Integer = e.Graphics.MeasureString(s5, font5).Width
            Dim x5 As Integer = (box.Width - w5) / 2
            e.Graphics.DrawString(s5, font5, Brushes.Black, x5, 260)
            '上記金額の証明
            Dim font6 As New System.Drawing.Font("ＭＳ 明朝", 13, System.Drawing.FontStyle.Regular)
            Dim s6 As String = "上記の金額を証明致します。"
            Dim w6 As Integer = e.Graphics.MeasureString(s6, font6).Width
            Dim x6 As Integer = (box.Width - w6) / 2
            e.Graphics.DrawString(s6, font6, Brushes.Black, x6, 300)

            '薬局の場所や名称
            '罫線
            Dim blackPen5 As New Pen(Color.Black, 1)
            ' Frame around the period, totals and statement, inset 40 units from each side, from y
            ' 170 to y 325.
            e.Graphics.DrawLine(blackPen5, 40, 170, box.Width - 40, 170)
            e.Graphics.DrawLine(blackPen5, 40, 325, box.Width - 40, 325)
            e.Graphics.DrawLine(blackPen5, 40, 170, 40, 325)
            e.Graphics.DrawLine(blackPen5, box.Width - 40, 170, box.Width - 40, 325)

            Dim font7 As New System.Drawing.Font("ＭＳ 明朝", 10, System.Drawing.FontStyle.Regular)
            Dim x7 As Integer = e.Graphics.MeasureString(yakyoku_adress, font7).Width
            ' Pharmacy lines are right-aligned, 60 or 95 units in from the right edge.
            Dim x7_1 As Integer = box.Width - x7 - 60
            e.Graphics.DrawString(yakyoku_adress, font7, Brushes.Black, x7_1, 335)
            Dim font8 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
            Dim x8 As Integer = e.Graphics.MeasureString(yakyoku_name, font8).Width
            Dim x8_1 As Integer = box.Width - x8 - 95
            e.Graphics.DrawString(yakyoku_name, font8, Brushes.Black, x8_1, 355)

            Dim font9 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
            Dim x9 As Integer = e.Graphics.MeasureString(yakuzaishi, font9).Width
            Dim x9_1 As Integer = box.Width - x9 - 95
            e.Graphics.DrawString(yakuzaishi, font9, Brushes.Black, x9_1, 375)

            ' A tel left unset by adress compares equal to "" in VB, so the phone/fax line is
            ' skipped.
            If tel <> "" Then
                Dim font20 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
                Dim s20 As String = "TEL:" + tel + " " + "FAX:" + fax
                Dim x20 As Integer = e.Graphics.MeasureString(s20, font20).Width
                Dim x20_1 As Integer = box.Width - x20 - 60
                e.Graphics.DrawString(s20, font20, Brushes.Black, x20_1, 395)
            End If
        End If
        '明細
        '調剤月
        Dim font10 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
        Dim s10 As String = "調剤月"
        ' The table header is drawn on every page; tyo lifts it to the top on pages after the
        ' first.
        e.Graphics.DrawString(s10, font10, Brushes.Black, 40, 435 - tyo)

        '負担金額
        Dim font11 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
        Dim s11 As String = "負担金額"
        e.Graphics.DrawString(s11, font11, Brushes.Black, 190, 435 - tyo)
        '保険点数
        Dim font12 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
        Dim s12 As String = "保険点数"
        e.Graphics.DrawString(s12, font12, Brushes.Black, 315, 435 - tyo)
        '医療機関
        Dim font13 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
        Dim s13 As String = "医療機関"
        e.Graphics.DrawString(s13, font13, Brushes.Black, 470, 435 - tyo)

        '罫線
        Dim blackPen4 As New Pen(Color.Black, 1)
        e.Graphics.DrawLine(blackPen4, 40, 457 - tyo, box.Width - 40, 457 - tyo)
        'ヘッダーの下の線

        Dim i_row3 As Integer = h_cou
        Dim i_gyo As Integer = 0

        Dim font14 As New System.Drawing.Font("ＭＳ 明朝", 12, System.Drawing.FontStyle.Regular)
        '明細の処理 
        While i_row3 < DataGridView2.RowCount
            ' Subtotal rows already hold their printable label in column 0.
            If Microsoft.VisualBasic.Left(DataGridView2.Item(0, i_row3).Value, 1) = "＊" Then
                Dim s20 As String = DataGridView2.Item(0, i_row3).Value

                e.Graphics.DrawString(s20, font14, Brushes.Black, 40, 460 + 22 * i_gyo - tyo)

            Else
                Dim s10_1, s10_2 As String
                ' Column 0 holds values like "R06/03": characters 2–3 are the era year and the
                ' last two the month, with a leading zero dropped as in the title.
                s10_1 = Mid(DataGridView2.Item(0, i_row3).Value, 2, 2)
                If Mid(DataGridView2.Item(0, i_row3).Value, 5, 1) = "0" Then
                    s10_2 = Microsoft.VisualBasic.Right(DataGridView2.Item(0, i_row3).Value, 2).Replace("0", "")
                Else
                    s10_2 = Microsoft.VisualBasic.Right(DataGridView2.Item(0, i_row3).Value, 2)
                End If
                Dim rei_d As String = "平成" + s10_1 + "年" + s10_2 + "月"
                If Mid(DataGridView2.Item(0, i_row3).Value, 1, 1) = "R" Then
                    ' Era year 1 in Reiwa prints as 令和元年; other years are printed from the stored
                    ' digits.
                    If Val(s10_1) = 1 Then
                        rei_d = "令和元年" + s10_2 + "月"
                    Else
                        rei_d = "令和" + s10_1 + "年" + s10_2 + "月"
                    End If

                Else
                    rei_d = "平成" + s10_1 + "年" + s10_2 + "月"

                End If


                e.Graphics.DrawString(rei_d, font14, Brushes.Black, 40, 460 + 22 * i_gyo - tyo)

            End If

            Dim fuda As String
            Dim hotem As String
            Dim hrem As String
            '同じ調剤月の行は月を描かずに金額のみ描く
            Do
                ' Each pass draws one row's amount and points, right-aligned at x 250 and 380,
                ' plus the hospital. It then moves to the next row while that row has the same
                ' column-0 value, so the month is drawn only once for all hospitals in it.
                fuda = Str(DataGridView2.Item(1, i_row3).Value) + "円"
                e.Graphics.DrawString(fuda, font14, Brushes.Black, 250 - e.Graphics.MeasureString(fuda, font14).Width, 460 + 22 * i_gyo - tyo)
                hotem = Str(DataGridView2.Item(2, i_row3).Value) + "点"
                e.Graphics.DrawString(hotem, font14, Brushes.Black, 380 - e.Graphics.MeasureString(hotem, font14).Width, 460 + 22 * i_gyo - tyo)
                hrem = DataGridView2.Item(3, i_row3).Value
                e.Graphics.DrawString(hrem, font14, Brushes.Black, 470, 460 + 22 * i_gyo - tyo)

                ' The last row closes the table with a double rule and the grand totals from
                ' kinga, then ends the page.
                If DataGridView2.RowCount = i_row3 + 1 Then
                    blackPen4.DashStyle = Drawing2D.DashStyle.Solid
                    e.Graphics.DrawLine(blackPen4, 40, 460 + 22 * i_gyo + 19 - tyo, box.Width - 40, 460 + 22 * i_gyo + 19 - tyo)
                    e.Graphics.DrawLine(blackPen4, 40, 460 + 22 * i_gyo + 22 - tyo, box.Width - 40, 460 + 22 * i_gyo + 22 - tyo)
                    i_gyo = i_gyo + 1
                    Dim fd As String = "( 総合計 )"
                    e.Graphics.DrawString(fd, font14, Brushes.Black, 40, 460 + 22 * i_gyo + 3 - tyo)
                    Dim hotem1 As String = Str(kingaku) + "円"
                    e.Graphics.DrawString(hotem1, font14, Brushes.Black, 250 - e.Graphics.MeasureString(hotem1, font14).Width, 460 + 22 * i_gyo + 3 - tyo)
                    Dim hrem1 As String = Str(tensu) + "点"
                    e.Graphics.DrawString(hrem1, font14, Brushes.Black, 380 - e.Graphics.MeasureString(hrem1, font14).Width, 460 + 22 * i_gyo + 3 - tyo)
                    Exit While

                ElseIf DataGridView2.Item(0, i_row3).Value = DataGridView2.Item(0, i_row3 + 1).Value Then
                    ' The next row shares the month label, so the line and row counters move on
                    ' before its amounts are drawn in the next pass.
                    i_row3 = i_row3 + 1
                    p_cou = p_cou + 1
                    i_gyo = i_gyo + 1
                    ' Page break inside a month: h_cou = p_cou - 1 equals i_row3, the row just
                    ' reached but not yet drawn, so the next page starts with it.
                    If ge_page = 0 Then
                        If p_cou > kaipage Then
                            h_cou = p_cou - 1
                            i_gyo = i_gyo - 1
                            e.Graphics.DrawLine(blackPen4, 40, 460 + 22 * i_gyo + 19 - tyo, box.Width - 40, 460 + 22 * i_gyo + 19 - tyo)
                            ' Every page after the first uses the shifted layout.
                            tyo = 380
                            e.HasMorePages = True
                            Exit While
                        End If

                    Else
                        If i_gyo > kaipage2 - 1 Then
                            h_cou = p_cou - 1
                            tyo = 380
                            i_gyo = i_gyo - 1
                            e.Graphics.DrawLine(blackPen4, 40, 460 + 22 * i_gyo + 19 - tyo, box.Width - 40, 460 + 22 * i_gyo + 19 - tyo)
                            e.HasMorePages = True
                            Exit While
                        End If

                    End If
                Else
                    Exit Do
                End If
            Loop

            ' Rule under each month group: dash-dot-dot when a subtotal row follows, solid before
            ' the next month.
            If i_row3 + 1 < DataGridView2.RowCount Then
                If Microsoft.VisualBasic.Left(DataGridView2.Item(0, i_row3 + 1).Value, 1) = "＊" Then
                    blackPen4.DashStyle = Drawing2D.DashStyle.DashDotDot
                    e.Graphics.DrawLine(blackPen4, 40, 460 + 22 * i_gyo + 19 - tyo, box.Width - 40, 460 + 22 * i_gyo + 19 - tyo)
                Else
                    blackPen4.DashStyle = Drawing2D.DashStyle.Solid
                    e.Graphics.DrawLine(blackPen4, 40, 460 + 22 * i_gyo + 19 - tyo, box.Width - 40, 460 + 22 * i_gyo + 19 - tyo)
                End If
            End If

            ' Page break after a full group: h_cou = p_cou, which is i_row3 + 1, the next row not
            ' yet drawn.
            If ge_page = 0 Then
                If p_cou > kaipage Then
                    h_cou = p_cou
                    i_gyo = i_gyo - 1
                    tyo = 380
                    e.HasMorePages = True
                    Exit While
                End If

            Else
                If i_gyo > kaipage2 - 1 Then
                    h_cou = p_cou
                    tyo = 380
                    i_gyo = i_gyo - 1
                    e.HasMorePages = True
                    Exit While

                End If
            End If

            i_row3 = i_row3 + 1
            p_cou = p_cou + 1
            i_gyo = i_gyo + 1
        End While
        ' With more than one page, ge_page counts the page being finished and prints "n / total";
        ' otherwise "1 / 1" is printed.
        If so_page > 1 Then
            ''ページ数表示
            ge_page = ge_page + 1
            Dim font23 As New System.Drawing.Font("ＭＳ 明朝", 11, System.Drawing.FontStyle.Regular)
            Dim s23 As String = Str(ge_page) + " / " + Str(so_page)
            Dim l23 As Integer
            l23 = e.Graphics.MeasureString(s23, font23).Width
            Dim r23 As Integer
            r23 = (box.Width - l23) / 2
            e.Graphics.DrawString(s23, font23, Brushes.Black, r23, x_hight - 82)
        Else
            Dim font23 As New System.Drawing.Font("ＭＳ 明朝", 11, System.Drawing.FontStyle.Regular)
            Dim s23 As String = "1 / 1"
            Dim l23 As Integer
            l23 = e.Graphics.MeasureString(s23, font23).Width
            Dim r23 As Integer
            r23 = (box.Width - l23) / 2
            e.Graphics.DrawString(s23, font23, Brushes.Black, r23, x_hight - 82)
        End If
        ' After the last page, the shared paging fields go back to their start values, so the next
        ' preview or print begins with the first-page layout at row 0.
        If Not e.HasMorePages Then
            so_page = 0
            ge_page = 0
            i_gyo = 0
            p_cou = 1
            tyo = 0
            i_row3 = 0
            h_cou = 0
            db4_c = 0
        End If

    End Sub
#End Region
    ''' <summary>
    ''' When no paper name contains A5, i runs past the list, the indexed read fails, and On Error
    ''' Resume Next leaves the paper size as it was.
    ''' </summary>
    Public Sub a5() '*** A5サイズ ***
        On Error Resume Next 'エラーが発生した際の処理
        Dim i As Integer = 0
        'プリンタの設定を取得
        For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            If ps.PaperName Like "*A5*" Then
                Exit For
            Else
                i = i + 1
            End If
        Next
        PrintDocument1.DefaultPageSettings.PaperSize = _
        PrintDocument1.PrinterSettings.PaperSizes(i)
    End Sub

#Region "PaperSizeA4"
    ''' <summary>
    ''' Picks the first paper size whose name contains "A4"; with none, the failing index is passed
    ''' over and the paper size stays unchanged.
    ''' </summary>
    Public Sub a4() '*** A4サイズ ***
        On Error Resume Next 'エラーが発生した際の処理
        Dim i As Integer = 0
        For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            If ps.PaperName Like "*A4*" Then '※「*」は0文字以上の任意の文字列を表す
                Exit For
            Else
                i = i + 1
            End If
        Next
        PrintDocument1.DefaultPageSettings.PaperSize = _
        PrintDocument1.PrinterSettings.PaperSizes(i)
    End Sub
#End Region
#Region "sum"
    ''' <summary>
    ''' Runs before sonyu, so every DataGridView2 row is a month-and-hospital row and no subtotal is
    ''' counted in the totals.
    ''' </summary>
    Private Sub kinga()
        kingaku = 0
        tensu = 0
        For i_row = 0 To DataGridView2.RowCount - 1
            kingaku = kingaku + DataGridView2.Item(1, i_row).Value
        Next
        For i_row = 0 To DataGridView2.RowCount - 1
            tensu = tensu + DataGridView2.Item(2, i_row).Value
        Next
    End Sub
#End Region
#Region "住所　名前　電話番号　読込"
    Private Sub adress()
        Try
            Dim sr As System.IO.StreamReader
            Dim dt As String
            ' Reads the cfg file as Shift-JIS line by line. Any failure, such as a missing file,
            ' is swallowed and leaves the pharmacy fields as they were.
            sr = New System.IO.StreamReader(dir_cfg, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Do Until sr.EndOfStream
                dt = sr.ReadLine()

                ' Each value follows its key at a fixed offset: JUSHO from character 8, YKKNAME
                ' from 10, NAME from 7; YTEL and YFAX take 13 characters from 7.
                If Mid(dt, 1, 5) = "JUSHO" Then
                    yakyoku_adress = Trim(Mid(dt, 8))
                End If
                If Mid(dt, 1, 7) = "YKKNAME" Then
                    yakyoku_name = Trim(Mid(dt, 10))
                End If
                If Mid(dt, 1, 4) = "YTEL" Then
                    tel = Trim(Mid(dt, 7, 13))
                    tel = telfax_replace(tel)
                End If
                If Mid(dt, 1, 4) = "YFAX" Then
                    fax = Trim(Mid(dt, 7, 13))
                    fax = telfax_replace(fax)
                End If
                If Mid(dt, 1, 4) = "NAME" Then
                    yakuzaishi = Trim(Mid(dt, 7))
                    yakuzaishi = yakuzaisi_replace(yakuzaishi)
                End If


            Loop
            sr.Close()
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "薬剤師名の不要文字列削除"
    Private Function yakuzaisi_replace(ByVal yaku As String) As String
        ' Strips title words and half- or full-width colons and semicolons, leaving only the
        ' pharmacist's name.
        yaku = Replace(yaku, "薬剤師", "")
        yaku = Replace(yaku, "管理", "")
        yaku = Replace(yaku, ":", "")
        yaku = Replace(yaku, "：", "")
        yaku = Replace(yaku, ";", "")
        yaku = Replace(yaku, "；", "")
        Return yaku
    End Function
#End Region
#Region "電話とFAXの不要な文字列削除"
    Private Function telfax_replace(ByVal tel_fax As String) As String
        ' Removes runs of four spaces and tabs from the phone or fax value.
        tel_fax = Replace(tel_fax, "    ", "")
        tel_fax = Replace(tel_fax, vbTab, "")
        Return tel_fax
    End Function
#End Region
#Region "患者read_kanjyaread"
    Private Sub kanja(ByVal kan As String)
        ' Errors such as an unreachable database are passed over; the grid then keeps whatever it
        ' showed, and callers test its RowCount.
        On Error Resume Next
        Dim odb_c As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dir_mdb)
        Dim cmd1 As OleDbCommand = odb_c.CreateCommand()
        'データアダプタを作成
        Dim adapter As New OleDbDataAdapter(cmd1)
        Dim dataTable As New DataTable()

        cmd1.CommandText = "SELECT patcod,patknj From PATMAS WHERE patank LIKE ? ORDER BY patknj"
        ' Matches any patient whose patank contains the typed text: "%" is the wildcard for the
        ' Jet OLE DB provider. Results are sorted by patknj.
        cmd1.Parameters.AddWithValue("?", "%" + kan + "%")
        adapter.Fill(dataTable)
        ' Moves the current cell to column 0 while it is still visible, before the grid is
        ' rebound.
        Call dgv3_first()
        DataGridView3.DataSource = dataTable
        DataGridView3.Columns(0).HeaderText = "患者コード"
        DataGridView3.Columns(1).HeaderText = "患者名"
        ' The code column stays bound for Button1_Click to read but is hidden; the name column is
        ' narrower when more than seven patients are listed.
        DataGridView3.Columns(0).Visible = False
        If DataGridView3.RowCount > 7 Then
            DataGridView3.Columns(1).Width = 123
        Else
            DataGridView3.Columns(1).Width = 140
        End If
        For i = 0 To 1
            DataGridView3.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        dataTable.Dispose()
        adapter.Dispose()
        cmd1.Dispose()
        odb_c.Dispose()
    End Sub
#End Region
#Region "byoin_read"
    ''' <summary>
    ''' Search button: shows the patient list panel and runs the same search as Enter in TextBox3.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles Button5.Click

        On Error Resume Next

        GroupBox1.Visible = False
        GroupBox5.Visible = False
        GroupBox4.Visible = True

        Call kanja(TextBox3.Text)
        If DataGridView3.RowCount > 0 Then
            'エラーメッセージを消す
            ErrorProvider1.SetError(Me.TextBox3, "")
            DataGridView3.Select()
        Else
            ErrorProvider1.SetError(Me.TextBox3, "該当する患者はみつかりません")
            TextBox3.Focus()
            Exit Sub
        End If
    End Sub
#End Region
#Region "textbox"
    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave

    End Sub
#End Region
#Region "PrintButton"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        ' Prints straight to the chosen printer, with no preview, and only after a successful run
        ' of Button1_Click.
        If pri_ok = 1 Then
            PrintDocument1.Print()
        Else
            Exit Sub
        End If
    End Sub
#End Region
#Region "textboxの条件文字"
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        'KeyPressイベントハンドラ
        ' TextBox1にBackspaceキーとDeleteキーは使える
        '数字のみ入力可とする
        '0-9と制御文字以外の時は、イベントをキャンセルする
        If (e.KeyChar >= " "c And e.KeyChar < "0"c) Or (e.KeyChar > "9"c) Or (e.KeyChar = "/"c) Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "２つめのtextboxの条件文字"
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        'KeyPressイベントハンドラ
        ' TextBox2にBackspaceキーとDeleteキーは使える
        '数字のみ入力可とする
        '0-9と制御文字以外の時は、イベントをキャンセルする
        If (e.KeyChar >= " "c And e.KeyChar < "0"c) Or (e.KeyChar > "9"c) Or (e.KeyChar = "/"c) Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "終了系"
    ''' <summary>
    ''' Closing is handed to Form4 with its question text; this form is disabled meanwhile.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Form4.Show()
        Me.Enabled = False
        Form4.Label1.Text = "終了しますか？"
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every close request is cancelled here and shown through Form4 instead, with this form
        ' disabled.
        e.Cancel = True
        Form4.Show()
        Me.Enabled = False
        Form4.Label1.Text = "終了しますか？"

    End Sub
#End Region
#Region "ALL_CLEAR_"
    ''' <summary>
    ''' Full reset: clears the inputs and the chosen patient, empties the result grids, and removes
    ''' all columns from DataGridView3 and DataGridView4 so the next bind rebuilds them.
    ''' </summary>
    Private Sub all_cl()
        k_name = ""
        TextBox3.Text = ""
        TextBox2.Text = ""
        TextBox1.Text = ""
        Label6.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        goukei = 0
        kouhatsu = 0
        Label15.Visible = True
        If DataGridView1.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv1row As Integer = DataGridView1.RowCount
            ' i stays 0 and the count shrinks, so row 0 is removed as many times as there were
            ' rows.
            Do While i < dgv1row
                DataGridView1.Rows.RemoveAt(0)
                dgv1row = dgv1row - 1
            Loop
        End If
        If DataGridView2.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv2row As Integer = DataGridView2.RowCount
            Do While i < dgv2row
                DataGridView2.Rows.RemoveAt(0)
                dgv2row = dgv2row - 1
            Loop
        End If

        Call dgv3_first()
        If DataGridView3.ColumnCount > 0 Then
            Dim i As Integer = 0
            Dim dgv3col As Integer = DataGridView3.ColumnCount
            Do While i < dgv3col
                DataGridView3.Columns.RemoveAt(0)
                dgv3col = dgv3col - 1
            Loop
        End If

        If DataGridView4.ColumnCount > 0 Then
            Dim i As Integer = 0
            Dim dgv4col As Integer = DataGridView4.ColumnCount
            Do While i < dgv4col
                DataGridView4.Columns.RemoveAt(0)
                dgv4col = dgv4col - 1
            Loop
        End If

        If DataGridView5.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv5row As Integer = DataGridView5.RowCount
            Do While i < dgv5row
                DataGridView5.Rows.RemoveAt(0)
                dgv5row = dgv5row - 1
            Loop
        End If
        If DataGridView6.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv6row As Integer = DataGridView6.RowCount
            Do While i < dgv6row
                DataGridView6.Rows.RemoveAt(0)
                dgv6row = dgv6row - 1
            Loop
        End If
    End Sub

    '患者リストを先頭の列へ戻す（列を消す前、検索結果を結合する前）
    Private Sub dgv3_first()
        If DataGridView3.RowCount > 0 Then
            ' A hidden cell cannot be made the current cell, so column 0 is made visible before
            ' CurrentCell moves to it.
            DataGridView3.Columns(0).Visible = True
            DataGridView3.CurrentCell = DataGridView3(0, 0)
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Unchecking raises CheckBox1_CheckedChanged when the box was checked, which also runs
        ' all_cl.
        CheckBox1.Checked = False
        Call all_cl()
        ErrorProvider1.SetError(Me.TextBox1, "")
        ErrorProvider1.SetError(Me.TextBox2, "")
        ErrorProvider1.SetError(Me.TextBox3, "")
        If CheckBox1.Checked = True Then
            TextBox1.Focus()
        Else
            TextBox3.Focus()
        End If

        GroupBox4.Visible = True
        GroupBox1.Visible = False
        GroupBox5.Visible = False
        reiwa1 = 0
        reiwa2 = 0
    End Sub
#End Region
#Region "Receptmdb取込ToolStripMenuItem_Click"
    Private Sub Receptmdb取込ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Receptmdb取込ToolStripMenuItem1.Click
        On Error Resume Next
        Dim FromD As OpenFileDialog = New OpenFileDialog()

        With FromD   '「ファイルを開く」ダイアログの表示
            .Title = "設定するrecept.mdbを選択してください"
            .FileName = ""                      ' 初期表示するファイル名
            .FilterIndex = 1                    'ファイルの種類で最初に表示するインデックス
            .Filter = "rppmanﾃﾞｰﾀﾍﾞｰｽ(*.mdb)|*.mdb"
            .InitialDirectory = "C:\Program Files\" ' 初期表示するフォルダ

        End With
        ' 「selectファイル」ダイアログで「キャンセル」ボタンが押されたら何もしない。
        If FromD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Cancel leaves dir_mdb unchanged, and FileName stays "", so nothing is written to the
            ' ini below.
            dir_mdb = FromD.FileName
        End If

        FromD.Dispose()

        ' The chosen path is saved as RPPMAN/dir so Form1_Load uses it on the next start.
        If FromD.FileName <> "" Then
            IniFileWrite("RPPMAN", "dir", FromD.FileName, documentPath)
        End If

    End Sub
#End Region
#Region "RPPCFGtxt取込ToolStripMenuItem_Click"
    Private Sub RPPCFGtxt取込ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPPCFGtxt取込ToolStripMenuItem1.Click
        On Error Resume Next
        Dim FromD As OpenFileDialog = New OpenFileDialog()

        With FromD   '「ファイルを開く」ダイアログの表示
            .Title = "設定するRPPCFG.txtを選択してください"
            .FileName = ""                      ' 初期表示するファイル名
            .FilterIndex = 1                    'ファイルの種類で最初に表示するインデックス
            .Filter = "RPPCFG.txtﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt"
            .InitialDirectory = "C:\Program Files\" ' 初期表示するフォルダ

        End With
        ' 「selectファイル」ダイアログで「キャンセル」ボタンが押されたら何もしない。
        If FromD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' As with the database menu, cancelling keeps the current cfg path and writes nothing.
            dir_cfg = FromD.FileName
        End If

        FromD.Dispose()

        If FromD.FileName <> "" Then
            IniFileWrite("RPP_cfg", "cfg", FromD.FileName, documentPath)
        End If

    End Sub
#End Region
#Region "ﾌﾟﾘﾝﾀｰ設定ToolStripMenuItem_Click"
    Private Sub ﾌﾟﾘﾝﾀｰ設定ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ﾌﾟﾘﾝﾀｰ設定ToolStripMenuItem1.Click
        On Error Resume Next
        If Me.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim i_row10 As Integer = 0
            Dim dgv1row As Integer = DataGridView1.RowCount

            Do While i_row10 < dgv1row
                If DataGridView1(8, i_row10).Value = True Then
                    DataGridView1.Rows.RemoveAt(i_row10)
                    dgv1row = dgv1row - 1
                Else
                    i_row10 = i_row10 + 1
                End If
            Loop

            ' The chosen printer is kept in the field, saved to the ini for the next start, and
            ' set on PrintDocument1 for this session.
            printer_name1 = PrintDialog1.PrinterSettings.PrinterName
            Call IniFileWrite("RPP_printer", "printer", PrintDialog1.PrinterSettings.PrinterName, documentPath)
            Me.PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
        End If

    End Sub
#End Region
#Region "頭書きToolStripMenuItem_Click"
    Private Sub 頭書き設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 頭書き設定ToolStripMenuItem.Click
        ' This form is disabled while Form3 is shown.
        Me.Enabled = False
        Form3.Show()
    End Sub
#End Region
#Region "初期化_shoki"
    ''' <summary>
    ''' Same clearing as all_cl for results and sums, but the inputs, DataGridView3 and the selected
    ''' patient are kept, so Button1_Click can rerun with them.
    ''' </summary>
    Private Sub shoki()

        Label6.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        goukei = 0
        kouhatsu = 0
        Label15.Visible = True
        If DataGridView1.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv1row As Integer = DataGridView1.RowCount
            Do While i < dgv1row
                DataGridView1.Rows.RemoveAt(0)
                dgv1row = dgv1row - 1
            Loop
        End If
        If DataGridView2.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv2row As Integer = DataGridView2.RowCount
            Do While i < dgv2row
                DataGridView2.Rows.RemoveAt(0)
                dgv2row = dgv2row - 1
            Loop
        End If

        If DataGridView4.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv4row As Integer = DataGridView4.RowCount
            Do While i < dgv4row
                DataGridView4.Rows.RemoveAt(0)
                dgv4row = dgv4row - 1
            Loop
        End If
        If DataGridView5.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv5row As Integer = DataGridView5.RowCount
            Do While i < dgv5row
                DataGridView5.Rows.RemoveAt(0)
                dgv5row = dgv5row - 1
            Loop
        End If
        If DataGridView6.RowCount > 0 Then
            Dim i As Integer = 0
            Dim dgv6row As Integer = DataGridView6.RowCount
            Do While i < dgv6row
                DataGridView6.Rows.RemoveAt(0)
                dgv6row = dgv6row - 1
            Loop
        End If
    End Sub
#End Region
#Region "enter_set"
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the patient search and moves focus to the list when something matched.
            Call kanja(TextBox3.Text)
            If DataGridView3.RowCount > 0 Then
                'エラーメッセージを消す
                ErrorProvider1.SetError(Me.TextBox3, "")
                DataGridView3.Select()
            Else
                ErrorProvider1.SetError(Me.TextBox3, "該当する患者はみつかりません")
                TextBox3.Focus()
                Exit Sub
            End If

        End If
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter moves through start month, end month, then the set button.
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

#End Region
#Region "db5"
    ''' <summary>
    ''' Copies the drug rows from DataGridView6 into DataGridView5, drops the codes listed in
    ''' DataGridView7, then sums the quantities. goukei and kouhatsu are only added to, so shoki
    ''' must have zeroed them first.
    ''' </summary>
    Private Sub db5()
        '*** datagridview6：recept.mdb***
        Dim i_row As Integer = 0
        Do While i_row < DataGridView6.RowCount

            DataGridView5.Rows.Add()
            DataGridView5.Item(0, i_row).Value = DataGridView6.Item(0, i_row).Value
            DataGridView5.Item(1, i_row).Value = DataGridView6.Item(1, i_row).Value
            ' Quantity = heft * days / yakrate, using hyou5's columns 4, 5 and 2: heft 3 over 14
            ' days at yakrate 1 gives 42.
            DataGridView5.Item(2, i_row).Value = Val(DataGridView6.Item(4, i_row).Value) * Val(DataGridView6.Item(5, i_row).Value) / Val(DataGridView6.Item(2, i_row).Value)
            DataGridView5.Item(3, i_row).Value = DataGridView6.Item(3, i_row).Value
            i_row = i_row + 1
        Loop
        ' Excluded codes are removed before summing, so they count in neither total.
        Call del_ck()
        Dim i_row2 As Integer = 0
        Do While i_row2 < DataGridView5.RowCount
            ' Only positive quantities count toward goukei; zero or negative ones are skipped.
            If Val(DataGridView5.Item(2, i_row2).Value) > 0 Then
                goukei = goukei + Val(DataGridView5.Item(2, i_row2).Value)
            End If

            i_row2 = i_row2 + 1
        Loop
        Dim i_row3 As Integer = 0
        Do While i_row3 < DataGridView5.RowCount
            ' Rows whose kouflag is "1" go into kouhatsu as well, using the same positive-only
            ' rule.
            If DataGridView5.Item(3, i_row3).Value = "1" Then
                If Val(DataGridView5.Item(2, i_row3).Value) > 0 Then
                    kouhatsu = kouhatsu + Val(DataGridView5.Item(2, i_row3).Value)
                End If
            End If
            i_row3 = i_row3 + 1
        Loop

        ' No flagged quantity with data gives 0%, and no data at all gives NO DATA; in both cases
        ' the two sum labels are hidden.
        If kouhatsu = 0 And goukei > 0 Then
            Label9.Text = "０％"
            Label25.Visible = False
            Label26.Visible = False
        ElseIf goukei = 0 Then
            Label9.Text = "NO DATA"
            Label25.Visible = False
            Label26.Visible = False
        Else
            ' Share as a percentage with up to two decimals: 40 of 120 gives 33.33%, and the raw
            ' sums go to Label25 and Label26.
            Label9.Text = Format(kouhatsu / goukei * 100, "#.##") + "％"
            Label25.Text = kouhatsu
            Label26.Text = goukei
        End If
        GroupBox4.Visible = False
        GroupBox1.Visible = False
        GroupBox5.Visible = True
    End Sub
#End Region
#Region "sub_hyou5"
    Private Sub hyou5(ByVal hini1 As String, ByVal hini2 As String)
        On Error Resume Next
        Dim odb_c As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dir_mdb)
        Dim cmd1 As OleDbCommand = odb_c.CreateCommand()
        'データアダプタを作成
        Dim adapter As New OleDbDataAdapter(cmd1)
        Dim dataTable As New DataTable()
        ' Filters only on RPPSTMBYOIN.outdate between the two date strings, with no patient
        ' condition. Columns: 0 knpplus, 1 yakname, 2 yakrate, 3 kouflag, 4 heft, 5 days.
        cmd1.CommandText = "SELECT RPPSTMPHY.knpplus,RPPSTMPHY.yakname,RPPSTMPHY.yakrate,RPPSTMPHY.kouflag,RPPSTMPHY.heft,RPPSTMINFO.days From ((RPPSTMPHY LEFT JOIN RPPSTMINFO ON RPPSTMPHY.r_infocode = RPPSTMINFO.infocode) LEFT JOIN RPPSTMBYOIN ON RPPSTMINFO.r_paycode = RPPSTMBYOIN.paycode) WHERE RPPSTMBYOIN.outdate Between ? And ?"
        cmd1.Parameters.AddWithValue("?", hini1)
        cmd1.Parameters.AddWithValue("?", hini2)
        adapter.Fill(dataTable)
        DataGridView6.DataSource = dataTable
        dataTable.Dispose()
        adapter.Dispose()
        cmd1.Dispose()
        odb_c.Dispose()
    End Sub
#End Region
#Region "通常コピーサーチ_リスト"

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Call all_cl()
            ErrorProvider1.SetError(Me.TextBox1, "")
            ErrorProvider1.SetError(Me.TextBox2, "")
            ErrorProvider1.SetError(Me.TextBox3, "")
            TextBox1.Focus()
            Panel1.Enabled = False
        Else
            Call all_cl()
            ErrorProvider1.SetError(Me.TextBox1, "")
            ErrorProvider1.SetError(Me.TextBox2, "")
            ErrorProvider1.SetError(Me.TextBox3, "")
            Panel1.Enabled = True
            TextBox3.Focus()
        End If
        GroupBox4.Visible = True
        GroupBox1.Visible = False
        GroupBox5.Visible = False
    End Sub
#End Region
#Region "db7_t"
    Private Sub db7_t()
        '*** 後発読み込み***
        Dim odb_c As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dir_ex)
        Dim cmd1 As OleDbCommand = odb_c.CreateCommand()
        'データアダプタを作成
        Dim adapter As New OleDbDataAdapter(cmd1)
        Dim dataTable As New DataTable()

        ' Column 0 of ex_masta is the code that del_ck compares against.
        cmd1.CommandText = "SELECT * From ex_masta"
        adapter.Fill(dataTable)
        DataGridView7.DataSource = dataTable
        dataTable.Dispose()
        adapter.Dispose()
        cmd1.Dispose()
        odb_c.Dispose()
    End Sub
#End Region
#Region "del_ck"
    ''' <summary>
    ''' For each code in DataGridView7, removes every DataGridView5 row whose first nine characters
    ''' of knpplus, taken as a number, equal that code.
    ''' </summary>
    Private Sub del_ck()
        Dim i_row7 As Integer = 0
        Do While i_row7 < DataGridView7.RowCount
            Dim i_row8 As Integer = 0
            Dim dgv5row As Integer = DataGridView5.RowCount

            Do While i_row8 < dgv5row
                If Val(Microsoft.VisualBasic.Left(DataGridView5.Item(0, i_row8).Value, 9)) = DataGridView7.Item(0, i_row7).Value Then
                    DataGridView5.Rows.RemoveAt(i_row8)
                    dgv5row = dgv5row - 1
                Else
                    ' The index moves on only when nothing was removed, because a removal shifts
                    ' the next row into the same index and it must be checked too.
                    i_row8 = i_row8 + 1
                End If
            Loop

            i_row7 = i_row7 + 1
        Loop

    End Sub
#End Region
#Region "datagridview3_cl"
    ''' <summary>
    ''' Picking a patient moves on to the start-month box.
    ''' </summary>
    Private Sub DataGridView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView3.DoubleClick
        TextBox1.Focus()
    End Sub
    Private Sub datagridview3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled keeps the grid from moving its current row down on Enter, so the patient
            ' just chosen stays selected for Button1_Click.
            e.Handled = True
            TextBox1.Focus()
        End If
    End Sub
#End Region
#Region "同一病院の重複削除"
    ''' <summary>
    ''' Removes rows through the bound DataTable when the next row has the same r_stmcode (column 4)
    ''' as the current one, keeping the first. A, A, B becomes A, B.
    ''' </summary>
    Private Sub byoin_ck()
        If DataGridView1.RowCount = 1 Then
        Else
            Dim i_row8 As Integer = 0
            Dim dgv1row As Integer = DataGridView1.RowCount
            Do While i_row8 < dgv1row

                ' Only adjacent rows are compared; the query's sort decides which repeats sit next
                ' to each other.
                If DataGridView1.Item(4, i_row8).Value = DataGridView1.Item(4, i_row8 + 1).Value Then
                    CType(DataGridView1.DataSource, DataTable).Rows.RemoveAt(i_row8 + 1)
                    dgv1row = dgv1row - 1
                    ' Once the row just kept has become the last row, nothing is left to compare.
                    If i_row8 + 1 = dgv1row Then
                        Exit Sub
                    End If
                Else
                    i_row8 = i_row8 + 1
                    ' Stops once the current row is the last, so i_row8 + 1 never reads past the
                    ' grid.
                    If i_row8 + 1 = DataGridView1.RowCount Then
                        Exit Do
                    End If

                End If
            Loop

        End If
    End Sub
#End Region

End Class
