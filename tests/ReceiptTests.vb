' Search, compute, preview, print and clear, on a receipt database made from stubs/recept.sql.
Public Class ReceiptTests

    ' Patient 1 in R08/04 and R08/05: two institutions in April, statement 10 listed twice.
    Private Shared Function StartWithReceipts(ParamArray more()() As Object) As Form1
        ' The exclusion database starts empty, so no code is left out unless a test rebuilds it.
        MakeDatabase(ExclusionDatabase, "ex_me.sql")
        ' Statement 14 has no institution row, and statement 15 belongs to patient 2, so a search
        ' for patient 1 never lists it.
        Dim rows As New List(Of Object()) From {
            New Object() {"PATMAS", 1, "山田 花子", "ﾔﾏﾀﾞ ﾊﾅｺ"},
            New Object() {"PATMAS", 2, "佐藤 次郎", "ｻﾄｳ ｼﾞﾛｳ"},
            New Object() {"RPPSTMHIST", 10, 1, "R08/04/03", 1200, 400},
            New Object() {"RPPSTMHIST", 11, 1, "R08/04/20", 800, 250},
            New Object() {"RPPSTMHIST", 12, 1, "R08/05/02", 600, 200},
            New Object() {"RPPSTMHIST", 13, 1, "R08/05/20", 900, 300},
            New Object() {"RPPSTMHIST", 14, 1, "R08/05/21", 0, 50},
            New Object() {"RPPSTMHIST", 15, 2, "R08/04/10", 500, 100},
            New Object() {"RPPSTMBYOIN", 10, 100, "中央病院", "R08/04/03"},
            New Object() {"RPPSTMBYOIN", 10, 101, "中央病院", "R08/04/03"},
            New Object() {"RPPSTMBYOIN", 11, 102, "東クリニック", "R08/04/20"},
            New Object() {"RPPSTMBYOIN", 12, 103, "中央病院", "R08/05/02"},
            New Object() {"RPPSTMBYOIN", 13, 104, "中央病院", "R08/05/20"},
            New Object() {"RPPSTMBYOIN", 15, 105, "中央病院", "R08/04/10"}}
        ' Extra rows go after the fixture, so callers must use statement ids other than 10 to 15.
        rows.AddRange(more)
        MakeDatabase(ReceiptDatabase, "recept.sql", rows.ToArray())
        ' With no settings file, Form1 falls back to Home/RPPCAL/recept.mdb, which is
        ' ReceiptDatabase.
        Return StartForm1()
    End Function

    ''' <summary>
    ''' Searches by kana first and then computes; callers pass a kana that matches exactly one
    ''' patient, and the assertions show that this single hit is taken as the chosen patient.
    ''' </summary>
    Private Shared Sub Compute(ByVal form As Form1, ByVal kana As String, ByVal first As String, ByVal last As String)
        form.TextBox3.Text = kana
        Click(form.Button5)
        form.TextBox1.Text = first
        form.TextBox2.Text = last
        Click(form.Button1)
    End Sub

    ''' <summary>
    ''' Each grid row becomes its cell values joined by "|", so a subtotal row, whose institution
    ''' cell is empty, ends in "|".
    ''' </summary>
    Private Shared Function Lines(ByVal form As Form1) As String()
        Return form.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(row) String.Join("|", row.Cells.Cast(Of DataGridViewCell).Select(Function(cell) CStr(cell.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub SearchFindsPatientsByPartOfTheKana()
        Dim form = StartWithReceipts()
        form.TextBox3.Text = "ﾊﾅ"
        Press(form.TextBox3, Keys.Enter)
        ' ﾊﾅ sits inside ﾔﾏﾀﾞ ﾊﾅｺ rather than at its start, so the search matches any part of the
        ' kana.
        Assert.Equal(1, form.DataGridView3.RowCount)
        Assert.Equal("山田 花子", form.DataGridView3.Item(1, 0).Value)
        Assert.Equal("", form.ErrorProvider1.GetError(form.TextBox3))

        form.TextBox3.Text = "ﾀﾅｶ"
        Click(form.Button5)
        Assert.Equal(0, form.DataGridView3.RowCount)
        Assert.Equal("該当する患者はみつかりません", form.ErrorProvider1.GetError(form.TextBox3))
    End Sub

    <Fact>
    Public Sub ComputeSumsTheMonthsPerInstitutionWithSubtotals()
        Dim form = StartWithReceipts()
        ' April: statement 10 is counted once (1200/400) although two institution rows list it,
        ' and with 800/250 that gives 2000/650. May: 600+900 and 200+300 give 1500/500, and
        ' statement 14 is absent. The totals are 3500 and 1150.
        Compute(form, "ﾔﾏﾀﾞ", "2604", "2605")
        Assert.Equal({"R08/04|1200|400|中央病院", "R08/04|800|250|東クリニック", "＊ 小計|2000|650|",
                      "R08/05|1500|500|中央病院", "＊ 小計|1500|500|"}, Lines(form))
        Assert.Equal(3500, form.kingaku)
        Assert.Equal(1150, form.tensu)
        Assert.Equal("山田 花子 様", form.Label8.Text)
        Assert.Equal("令和8年04月 から", form.Label6.Text)
        Assert.Equal("令和8年05月 迄", form.Label7.Text)
        Assert.False(form.Label2.Visible)
    End Sub

    <Fact>
    Public Sub ComputeOfAPeriodWithoutPaymentsSaysSo()
        Dim form = StartWithReceipts()
        ' No statements fall in June, and an empty end month is accepted, so only the no-payment
        ' label is shown and pri_ok stays 0.
        Compute(form, "ﾔﾏﾀﾞ", "2606", "")
        Assert.True(form.Label2.Visible)
        Assert.Equal("指定期間に領収金は" & vbCrLf & "ありません", form.Label2.Text)
        Assert.Equal(0, form.pri_ok)
    End Sub

    <Fact>
    Public Sub ComputeRefusesWrongMonthsAndAMissingPatient()
        Dim form = StartWithReceipts()
        ' A start month after the end month marks both fields and leaves the grid empty.
        Compute(form, "ﾔﾏﾀﾞ", "2605", "2604")
        Assert.Equal("開始月を入力しなおしてください", form.ErrorProvider1.GetError(form.TextBox1))
        Assert.Equal("終了月を入力しなおしてください", form.ErrorProvider1.GetError(form.TextBox2))
        Assert.Equal(0, form.DataGridView2.RowCount)

        ' Month 13 is refused as a start month; "26" is refused for having fewer than four digits,
        ' with its own message.
        form.TextBox1.Text = "2613"
        form.TextBox2.Text = "26"
        Click(form.Button1)
        Assert.Equal("開始月を入力しなおしてください", form.ErrorProvider1.GetError(form.TextBox1))
        Assert.Equal("終了月に数字４桁を入力してください", form.ErrorProvider1.GetError(form.TextBox2))

        ' Clearing drops the chosen patient, so with valid months the error moves to the kana
        ' field.
        Click(form.Button6)
        form.TextBox1.Text = "2604"
        Click(form.Button1)
        Assert.Equal("患者を選択してください", form.ErrorProvider1.GetError(form.TextBox3))
    End Sub

    ''' <summary>
    ''' PreviewPrintController renders the pages in memory, so the number of preview pages is the
    ''' page count and no printer is needed.
    ''' </summary>
    Private Shared Function PrintedPages(ByVal form As Form1) As Integer
        Dim controller As New PreviewPrintController()
        form.PrintDocument1.PrintController = controller
        form.PrintDocument1.Print()
        Return controller.GetPreviewPageInfo().Length
    End Function

    <Fact>
    Public Sub PreviewGivesMorePagesWhenTheLinesOverflow()
        Dim form = StartWithReceipts()
        Compute(form, "ﾔﾏﾀﾞ", "2604", "2605")
        Assert.Equal(1, PrintedPages(form))

        Dim more As New List(Of Object())
        ' Thirty statements with their own institutions, plus statement 15, give 31 April lines
        ' and one subtotal: 32 rows, too many for one page.
        For i = 0 To 29
            more.Add(New Object() {"RPPSTMHIST", 100 + i, 2, "R08/04/" & (i + 1).ToString("00"), 100, 10})
            more.Add(New Object() {"RPPSTMBYOIN", 100 + i, 100 + i, "医院" & i.ToString("00"), "R08/04/01"})
        Next
        ' Rebuilds the databases and starts a new Form1, so the earlier form is no longer used.
        form = StartWithReceipts(more.ToArray())
        Compute(form, "ｻﾄｳ", "2604", "")
        Assert.Equal(32, form.DataGridView2.RowCount)
        Assert.Equal(2, PrintedPages(form))
    End Sub

    <Fact>
    Public Sub PrintSendsThePagesOnlyOnceComputedAndAfterAPreview()
        Dim form = StartWithReceipts()
        Dim controller As New PreviewPrintController()
        form.PrintDocument1.PrintController = controller
        ' Printing before any computation adds no page.
        Click(form.Button2)
        Assert.Empty(controller.GetPreviewPageInfo())

        Compute(form, "ﾔﾏﾀﾞ", "2604", "2605")
        ' A timer closes PrintPreviewDialog1 after a second, so the test can go on past the
        ' preview that Button3 opens.
        Dim closer As New Timer() With {.Interval = 1000}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    form.PrintPreviewDialog1.Close()
                                End Sub
        closer.Start()
        Click(form.Button3)
        Click(form.Button2)
        Assert.Single(controller.GetPreviewPageInfo())
    End Sub

    <Fact>
    Public Sub ClearAfterAPatientChosenWithTheMouseEmptiesTheGridsAndFieldsAndSearchesAgain()
        Dim form = StartWithReceipts()
        ' Drawing DataGridView3 into a bitmap runs its paint code, so an exception while painting
        ' after a clear fails the test.
        Dim paint = Sub() form.DataGridView3.DrawToBitmap(New Drawing.Bitmap(form.DataGridView3.Width, form.DataGridView3.Height), form.DataGridView3.ClientRectangle)
        Click(form.Button5)
        ' An empty search lists both patients; the second row is patient 1, as the name check
        ' below shows.
        ClickCell(form.DataGridView3, 1, 1)
        form.TextBox1.Text = "2604"
        Click(form.Button1)
        Assert.Equal("山田 花子 様", form.Label8.Text)
        Click(form.Button6)
        Assert.Equal(0, form.DataGridView2.RowCount)
        ' Clearing also removes the patient grid's columns, not just its rows.
        Assert.Equal(0, form.DataGridView3.ColumnCount)
        Assert.Equal("", form.TextBox1.Text & form.TextBox2.Text & form.TextBox3.Text & form.Label8.Text)
        Assert.Equal("", form.k_name)
        Assert.False(form.GroupBox1.Visible)

        Click(form.Button5)
        Assert.Equal(2, form.DataGridView3.RowCount)
        paint()

        ' A patient chosen, then a search that finds nobody, before CLEAR.
        ClickCell(form.DataGridView3, 1, 1)
        ' A patient is chosen and then a search finds nobody; the clear after it must still leave
        ' a grid that searches and paints again.
        form.TextBox3.Text = "ﾜﾀ"
        Click(form.Button5)
        Assert.Equal(0, form.DataGridView3.RowCount)
        Click(form.Button6)
        paint()
        Click(form.Button5)
        Assert.Equal(2, form.DataGridView3.RowCount)
        paint()
        Assert.True(form.Enabled)
    End Sub

    <Fact>
    Public Sub GenericShareLeavesOutTheExcludedCodes()
        Dim form = StartWithReceipts(
            New Object() {"RPPSTMBYOIN", 0, 200, "中央病院", "H30/04/02"},
            New Object() {"RPPSTMINFO", 300, 200, 14},
            New Object() {"RPPSTMPHY", 300, "620000001000", "A錠", 1, "1", 2},
            New Object() {"RPPSTMPHY", 300, "620000002000", "B錠", 2, "0", 6},
            New Object() {"RPPSTMPHY", 300, "620000003000", "C錠", 1, "1", 5})
        ' The form that StartWithReceipts made read an empty exclusion database, so Form1 is
        ' started again after the rebuild.
        MakeDatabase(ExclusionDatabase, "ex_me.sql", New Object() {"ex_masta", 620000003})
        form = StartForm1()
        ' With CheckBox1 checked, Button1 computes without a chosen patient.
        form.CheckBox1.Checked = True
        form.TextBox1.Text = "1804"
        form.TextBox2.Text = "1905"
        Click(form.Button1)
        ' 1804 to 1905 spans two eras, and the first Reiwa year reads 元年.
        Assert.Equal("平成30年04月 から", form.Label14.Text)
        Assert.Equal("令和元年05月 迄", form.Label15.Text)
        Assert.Equal(2, form.DataGridView5.RowCount)
        ' With C錠 excluded, a share of 28 out of 70 gives the 40％ in Label9.
        Assert.Equal("28", form.Label25.Text)
        Assert.Equal("70", form.Label26.Text)
        Assert.Equal("40％", form.Label9.Text)
        Assert.True(form.GroupBox5.Visible)
    End Sub
End Class
