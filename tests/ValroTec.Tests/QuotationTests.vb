''' <summary>Jobs 5, 6, 7 and 10 on the quotation form, and the rules they rest on: the grid's
''' formulas, the save's refusals and its overwrite question.</summary>
Public Class QuotationTests

    Private ReadOnly ini As New ValroTec.IniFile
    Private ReadOnly f1 As ValroTec.Form1

    Public Sub New()
        Ui.Reset()
        ' Every test begins on the quotation form, and f1 holds that form instance.
        f1 = StartQuotation()
    End Sub

    ''' <summary>詳細合計, 税抜 and 消費税 as shown.</summary>
    Private Function Totals() As String
        Return f1.TextBox1_9.Text & " " & f1.TextBox1_10.Text & " " & f1.TextBox1_11.Text
    End Function

    Private Function Row(ByVal grid As DataGridView, ByVal i As Integer) As String
        ' An empty cell leaves nothing between its bars, so the row reads "Item
        ' A|3||11,160|33,480".
        Return String.Join("|", grid.Rows(i).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))
    End Function

    Private Sub Save()
        ' The first OK takes the save's confirmation. The second takes its result, or its refusal
        ' when the save is refused.
        Answer("OK", "OK")
        f1.Button1_0.PerformClick()
        Done()
    End Sub

    <Fact>
    Public Sub EntryComputesAmountsAndTotalsAndTheTaxRateRecomputes()
        Type(f1.DataGridView1_0, 0, 0, "Item A")
        Type(f1.DataGridView1_0, 0, 1, "3")
        Type(f1.DataGridView1_0, 0, 3, "11160")
        Assert.Equal("Item A|3||11,160|33,480", Row(f1.DataGridView1_0, 0))
        ' At the default 8%, 税抜 is total / 1.08 = 33480 / 1.08 = 31,000, and 消費税 is total × 0.08 =
        ' 2,678.4, shown as 2,678.
        Assert.Equal("33,480 31,000 2,678", Totals())

        f1.TextBox1_8.Text = "10"
        ' Changing the rate recomputes the totals without retyping: 33480 / 1.1 = 30,436.36 gives
        ' 30,436, and 33480 × 0.1 = 3,348.
        Assert.Equal("33,480 30,436 3,348", Totals())
    End Sub

    <Fact>
    Public Sub FormulasFollowTheRateAndBlankNonNumericAmounts()
        Type(f1.DataGridView1_0, 0, 1, "1")
        Type(f1.DataGridView1_0, 0, 3, "30000")
        ' The fraction is dropped, not rounded: 30000 / 1.08 = 27,777.78 is shown as 27,777.
        Assert.Equal("30,000 27,777 2,400", Totals())

        Type(f1.DataGridView1_0, 1, 1, "2")
        Type(f1.DataGridView1_0, 1, 3, "x")
        ' A non-numeric price leaves the row's amount blank and adds nothing to the totals.
        Assert.Equal("", Row(f1.DataGridView1_0, 1).Split("|"c)(4))
        Assert.Equal("30,000 27,777 2,400", Totals())

        ' A rate that is not a number falls back to the ini's Tax, then to 8.
        ini.IniFileWrite("Tax", "Tax", "10", IniPath)
        f1.TextBox1_8.Text = "-"
        ' The ini's 10 applies: 30000 / 1.1 = 27,272.7 gives 27,272, and the tax is 3,000.
        Assert.Equal("30,000 27,272 3,000", Totals())
        ini.IniFileWrite("Tax", "Tax", "", IniPath)
        f1.TextBox1_8.Text = ""
        ' With both the rate and the ini value empty, the totals are back at the 8% figures.
        Assert.Equal("30,000 27,777 2,400", Totals())
    End Sub

    <Fact>
    Public Sub ShiftArrowsSwapRowsAndShiftDeleteRemovesTheCurrentOne()
        Dim grid As DataGridView = f1.DataGridView1_0
        For Each s As String In {"A", "B", "C"}
            ' Typing into the last row, the new row, appends A, B and C in order.
            Type(grid, grid.RowCount - 1, 0, s)
        Next
        grid.CurrentCell = grid.Rows(0).Cells(0)
        Press(grid, Keys.Shift Or Keys.Down)
        ' The current cell follows the moved row, so A goes down one place at each press and ends
        ' last.
        Press(grid, Keys.Shift Or Keys.Down)
        Assert.Equal({"B", "C", "A"}, {0, 1, 2}.Select(Function(i) grid.Rows(i).Cells(0).Value))
        Press(grid, Keys.Shift Or Keys.Up)
        Assert.Equal({"B", "A", "C"}, {0, 1, 2}.Select(Function(i) grid.Rows(i).Cells(0).Value))

        Answer("OK")
        ' Shift+Delete asks first (削除します。), then removes the current row. That is A, because the
        ' current cell followed it up to row 1.
        Press(grid, Keys.Shift Or Keys.Delete)
        Done()
        Assert.Equal({"削除します。"}, Messages)
        Assert.Equal({"B", "C"}, {0, 1}.Select(Function(i) grid.Rows(i).Cells(0).Value))
        ' After the message box a click gives the grid the keyboard again.
        Click(grid)
        ' This checks that the grid has the keyboard focus again after the click.
        Assert.True(grid.Focused)
        ' No row swaps with the new-row placeholder, whether it is below or current.
        grid.CurrentCell = grid.Rows(1).Cells(0)
        Press(grid, Keys.Shift Or Keys.Down)
        Assert.Equal({"B", "C", Nothing}, {0, 1, 2}.Select(Function(i) grid.Rows(i).Cells(0).Value))
        grid.CurrentCell = grid.Rows(2).Cells(0)
        Press(grid, Keys.Shift Or Keys.Up)
        Assert.Equal({"B", "C", Nothing}, {0, 1, 2}.Select(Function(i) grid.Rows(i).Cells(0).Value))

        Dim notes As DataGridView = f1.DataGridView1_1
        Type(notes, 0, 0, "N1")
        Type(notes, 1, 0, "N2")
        notes.CurrentCell = notes.Rows(1).Cells(0)
        Press(notes, Keys.Shift Or Keys.Up)
        Assert.Equal({"N2", "N1"}, {0, 1}.Select(Function(i) notes.Rows(i).Cells(0).Value))
        ' The first press brings N2 back down. The second is refused, because the row below is the
        ' new row.
        Press(notes, Keys.Shift Or Keys.Down)
        Press(notes, Keys.Shift Or Keys.Down)
        Assert.Equal({"N1", "N2", Nothing}, {0, 1, 2}.Select(Function(i) notes.Rows(i).Cells(0).Value))
    End Sub

    <Fact>
    Public Sub SaveWritesTheQuotationAndTheTaxRate()
        f1.TextBox1_0.Text = "ABC Co." & vbCrLf & "Sales"
        f1.TextBox1_7.Text = "Q001"
        f1.TextBox1_8.Text = "10"
        f1.DateTimePicker1.Value = #3/4/2025#
        Type(f1.DataGridView1_0, 0, 0, "Item A")
        Type(f1.DataGridView1_0, 0, 1, "3")
        Type(f1.DataGridView1_0, 0, 3, "11160")
        Type(f1.DataGridView1_1, 0, 0, "Note")
        Save()

        Dim sFile As String = IO.Path.Combine(DataPath, "Q001.txt")
        Assert.Equal({"登録します。", "登録できました。"}, Messages)
        Assert.Equal("2025/03/04", ini.IniFileRead("Date", "Date", "", sFile))
        ' The line break is saved as <br />, the same form the print page uses.
        Assert.Equal("ABC Co.<br />Sales", ini.IniFileRead("Text", "0", "", sFile))
        Assert.Equal("33,480", ini.IniFileRead("Text", "9", "", sFile))
        ' Data0 keys are "row-column". The price keeps its separator, while the amount column is
        ' saved as a plain number.
        Assert.Equal({"Item A", "3", "", "11,160", "33480"}, {0, 1, 2, 3, 4}.Select(Function(j) ini.IniFileRead("Data0", "0-" & j, "?", sFile)))
        ' The empty new row is saved as well, with an empty value rather than no key.
        Assert.Equal("", ini.IniFileRead("Data0", "1-0", "?", sFile))
        Assert.Equal("Note", ini.IniFileRead("Data1", "0-0", "", sFile))
        ' The rate is saved to the program's ini under Tax, where a later non-numeric rate falls
        ' back to it.
        Assert.Equal("10", ini.IniFileRead("Tax", "Tax", "", IniPath))
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyOrInvalidNumberAndAsksBeforeOverwriting()
        Save()
        f1.TextBox1_7.Text = "Q\9"
        Save()
        ' An empty number is refused first; then a backslash is refused. The second OK of each
        ' Save answers that refusal.
        Assert.Equal({"登録します。", "見積No.を入力してください。", "登録します。", "見積No.に使用できな文字（\）があります。"}, Messages)
        ' Neither refused save wrote anything under the data folder.
        Assert.Empty(IO.Directory.GetFiles(DataPath, "*", IO.SearchOption.AllDirectories))

        f1.TextBox1_7.Text = "Q001"
        f1.TextBox1_1.Text = "First"
        Type(f1.DataGridView1_0, 0, 0, "Item A")
        Type(f1.DataGridView1_0, 1, 0, "Item B")
        Save()
        f1.TextBox1_1.Text = "Second"
        ' Answering No to the overwrite question keeps the first save's text.
        Answer("OK", "No")
        f1.Button1_0.PerformClick()
        Done()
        Dim sFile As String = IO.Path.Combine(DataPath, "Q001.txt")
        Assert.Equal("見積No. Q001 は登録済です。上書き登録しますか？", Messages.Last())
        Assert.Equal("First", ini.IniFileRead("Text", "1", "", sFile))

        ' The first save stored rows A, B and the new row as rows 0 to 2. After this removal only
        ' rows 0 and 1 remain.
        f1.DataGridView1_0.Rows.RemoveAt(1)
        Answer("OK", "Yes", "OK")
        f1.Button1_0.PerformClick()
        Done()
        Assert.Equal("Second", ini.IniFileRead("Text", "1", "", sFile))
        ' The overwrite replaces the file rather than merging into it, so the old row 2 is gone.
        Assert.Equal("?", ini.IniFileRead("Data0", "2-0", "?", sFile))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFormAndSampleFillsIt()
        f1.TextBox1_0.Text = "ABC Co."
        Type(f1.DataGridView1_0, 0, 0, "Item A")
        Answer("Cancel")
        MenuItem(f1.MenuStrip1, 2).PerformClick()
        Done()
        ' Cancel on the clear question leaves the form as it was.
        Assert.Equal("ABC Co.", f1.TextBox1_0.Text)

        Answer("OK")
        MenuItem(f1.MenuStrip1, 2).PerformClick()
        Done()
        Assert.Equal("", f1.TextBox1_0.Text)
        Assert.Equal("8", f1.TextBox1_8.Text)
        ' Clearing also resets the rate to 8 and leaves only the grid's new row.
        Assert.Equal(1, f1.DataGridView1_0.RowCount)

        f1.DateTimePicker1.Value = #3/4/2025#
        Answer("OK")
        ' Item 3 of the File menu shows the sample, and that resets the date to today.
        MenuItem(f1.MenuStrip1, 3).PerformClick()
        Done()
        Assert.Equal({"クリアしますか？", "クリアしますか？", "サンプルを表示します。"}, Messages)
        Assert.Equal(Today, f1.DateTimePicker1.Value.Date)
        Assert.Equal("○○○○○○○○", f1.TextBox1_1.Text)
        ' The sample's total follows the same rules: 205200 / 1.08 = 190,000 and 205200 × 0.08 =
        ' 16,416.
        Assert.Equal("205,200 190,000 16,416", Totals())
        Assert.Equal("□□□□|2|式|45,000|90,000", Row(f1.DataGridView1_0, 1))
        Assert.Equal(5, f1.DataGridView1_0.RowCount)
    End Sub

End Class
