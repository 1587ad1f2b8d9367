''' <summary>Job 8: the saved-quotation list (Form2), its double-click load and its pages.</summary>
Public Class ListTests

    Private ReadOnly ini As New ValroTec.IniFile
    Private ReadOnly f1 As ValroTec.Form1

    Public Sub New()
        Ui.Reset()
        ' Every test begins on the quotation form, and f1 holds that form instance.
        f1 = StartQuotation()
    End Sub

    ''' <summary>Opens the list from the File menu, runs the action in it, and answers the message
    ''' boxes it raises.</summary>
    Private Sub InList(ByVal action As Action, ByVal ParamArray sAnswers() As String)
        OnShown(Forms.Form2, action)
        Answer(sAnswers)
        ' Item 0 of the File menu opens the list. The click does not return until the queued steps
        ' have run, which is why they are queued before it and Done can follow straight away.
        MenuItem(f1.MenuStrip1, 0).PerformClick()
        Done()
    End Sub

    Private Function Listed() As String()
        ' Column 1 of each row holds the quotation number. Empty cells are dropped, so only listed
        ' quotations count and blank rows on a page do not.
        Return Forms.Form2.DataGridView2_0.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).Where(Function(s) s <> "").ToArray()
    End Function

    <Fact>
    Public Sub SavedQuotationsAreListedNewestNameFirstAndADoubleClickLoadsOne()
        ' Each pass saves a quotation through the form and then clears the form. Each one gets the
        ' date 2025/03/04, its own number, one priced row and one note.
        For Each sNo As String In {"Q003", "Q022", "Q004"}
            f1.TextBox1_0.Text = "To " & sNo
            f1.TextBox1_7.Text = sNo
            f1.DateTimePicker1.Value = #3/4/2025#
            Type(f1.DataGridView1_0, 0, 0, "Item " & sNo)
            Type(f1.DataGridView1_0, 0, 1, "2")
            Type(f1.DataGridView1_0, 0, 3, "1500")
            Type(f1.DataGridView1_1, 0, 0, "Note " & sNo)
            ' One answer each for the save's confirmation and its result message.
            Answer("OK", "OK")
            f1.Button1_0.PerformClick()
            Done()
            Answer("OK")
            ' Item 2 of the File menu clears the form, after an OK.
            MenuItem(f1.MenuStrip1, 2).PerformClick()
            Done()
        Next
        ' The date is moved away so that loading a quotation must restore it.
        f1.DateTimePicker1.Value = #1/1/2020#

        Dim sListed As String() = Nothing
        Dim iGridWidth As Integer
        Dim bPaged As Boolean
        InList(Sub()
                   sListed = Listed()
                   bPaged = Forms.Form2.Button2_0.Enabled Or Forms.Form2.Button2_1.Enabled
                   ' The grid follows the form's width: at 1134 it is 1065 wide.
                   Forms.Form2.Width = 1134
                   iGridWidth = Forms.Form2.DataGridView2_0.Width
                   ' Row 2 is Q003, the third row in the listed order.
                   DoubleClick(Forms.Form2.DataGridView2_0, 2)
               End Sub, "Yes")

        ' The list is sorted by name, descending: "Q022" > "Q004" > "Q003".
        Assert.Equal({"Q022", "Q004", "Q003"}, sListed)
        ' Three rows fit on one page, so neither the previous button nor the next button is
        ' enabled.
        Assert.False(bPaged)
        Assert.Equal(1065, iGridWidth)
        Assert.Equal("編集中の見積書に上書きしてよろしいですか？", Messages.Last())
        Assert.False(Forms.Form2.Visible)
        Assert.Equal(#3/4/2025#, f1.DateTimePicker1.Value.Date)
        Assert.Equal("To Q003", f1.TextBox1_0.Text)
        Assert.Equal("Q003", f1.TextBox1_7.Text)
        ' The amount is quantity times price: 2 × 1500 = 3,000. The typed price is shown with a
        ' separator as 1,500.
        Assert.Equal({"Item Q003", "2", "", "1,500", "3,000"}, f1.DataGridView1_0.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))
        Assert.Equal("Note Q003", f1.DataGridView1_1.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub TwentyAPageWithPreviousAndNextAndCancelCloses()
        For i As Integer = 1 To 45
            ' 45 files named Q001 to Q045 are written straight into the data folder, each with
            ' only Text/7 set.
            ini.IniFileWrite("Text", "7", "Q" & Format(i, "000"), IO.Path.Combine(DataPath, "Q" & Format(i, "000") & ".txt"))
        Next
        Dim sPages As New List(Of String)
        InList(Sub()
                   With Forms.Form2
                       ' Records the first and last numbers listed, then whether the previous
                       ' button (Button2_0) and the next button (Button2_1) are enabled.
                       Dim see As Action = Sub() sPages.Add(Listed().First() & "-" & Listed().Last() & " " & .Button2_0.Enabled & " " & .Button2_1.Enabled)
                       see()
                       .Button2_1.PerformClick() : see()
                       .Button2_1.PerformClick() : see()
                       .Button2_1.PerformClick() : see()
                       .Button2_0.PerformClick() : see()
                       .Button2_0.PerformClick() : see()
                       .Button2_0.PerformClick() : see()
                       ' The double-click's overwrite question is answered No, so nothing is
                       ' loaded; Button2_2 then closes the list.
                       DoubleClick(.DataGridView2_0, 0)
                       .Button2_2.PerformClick()
                   End With
               End Sub, "No")
        ' With 20 rows a page, the 45 numbers split into pages of 20, 20 and 5. Next on the last
        ' page and previous on the first page both leave the page as it is.
        Assert.Equal({"Q045-Q026 False True", "Q025-Q006 True True", "Q005-Q001 True False", "Q005-Q001 True False",
                      "Q025-Q006 True True", "Q045-Q026 False True", "Q045-Q026 False True"}, sPages)
        Assert.False(Forms.Form2.Visible)
        Assert.Equal("", f1.TextBox1_7.Text)
    End Sub

End Class
