Imports System.Text.RegularExpressions

''' <summary>Job 9: the print preview built from the quotation and the saved creator lines, and
''' the rules of its page: row padding and the stamp.</summary>
Public Class PrintTests

    Private ReadOnly ini As New ValroTec.IniFile
    Private ReadOnly f1 As ValroTec.Form1

    ''' <summary>
    ''' The creator's first line is saved as "Saved Co.", size 20 and bold, and the second line as
    ''' not bold. The quotation form is then opened.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
        ini.IniFileWrite("Profile", "TextBox1", "Saved Co.", IniPath)
        ini.IniFileWrite("Profile", "ComboBox1", "20", IniPath)
        ini.IniFileWrite("Profile", "CheckBox1", "True", IniPath)
        ini.IniFileWrite("Profile", "CheckBox2", "False", IniPath)
        f1 = StartQuotation()
    End Sub

    Private Function Preview() As String
        ' Item 1 of the File menu writes the print page, which is read back as Shift-JIS.
        MenuItem(f1.MenuStrip1, 1).PerformClick()
        Return ReadShiftJis(PrintPath)
    End Function

    Private Function Count(ByVal sPage As String, ByVal sText As String) As Integer
        ' Regex.Escape makes the count match the literal text, such as its quotes and the dot in a
        ' class name.
        Return Regex.Matches(sPage, Regex.Escape(sText)).Count
    End Function

    <Fact>
    Public Sub PreviewFillsEveryTokenFromTheFormTheCreatorAndTheGrids()
        ' The line break in the addressee becomes <br /> on the page.
        f1.TextBox1_0.Text = "ABC Co." & vbCrLf & "Sales"
        f1.TextBox1_7.Text = "Q001"
        f1.DateTimePicker1.Value = #3/4/2025#
        Type(f1.DataGridView1_0, 0, 0, "Item A")
        Type(f1.DataGridView1_0, 0, 1, "3")
        Type(f1.DataGridView1_0, 0, 3, "11160")
        Type(f1.DataGridView1_1, 0, 0, "Note 1")
        Dim sPage As String = Preview()

        Assert.Equal(PrintPath, Opened())
        Assert.DoesNotMatch("\$\w*\$", sPage)
        Assert.Contains("見積No.Q001</td>", sPage)
        Assert.Contains(">2025/03/04</td>", sPage)
        Assert.Contains(">ABC Co.<br />Sales</td>", sPage)
        Assert.Contains("<tr><td class=""s-co1"">Saved Co.&nbsp;</td></tr>", sPage)
        ' The saved size "20" comes out zero-padded as 020px. The second line has no saved size
        ' and gets 0px.
        Assert.Matches("\.s-co1 .*font-size: 020px;.*font-weight: bold;", sPage)
        Assert.Matches("\.s-co2 .*font-size: 0px;.*font-weight: normal;", sPage)
        ' The amount is 3 × 11160 = 33,480, and the empty third column still gets its cell.
        Assert.Contains("<td class=""s-body0"">Item A</td>" & vbCrLf & "<td class=""s-body1"">3</td>" & vbCrLf & "<td class=""s-body2""></td>" & vbCrLf & "<td class=""s-body3"">11,160</td>" & vbCrLf & "<td class=""s-body4"">33,480</td>", sPage)
        Assert.Contains("<tr><td class=""s-note"">Note 1&nbsp;</td></tr>", sPage)
        ' Lines 24 and NoteLines 4 are written on first use, and DataLines as what is left.
        Assert.Equal(20, Count(sPage, "<td class=""s-body0"">"))
        Assert.Equal(4, Count(sPage, "<td class=""s-note"">"))
        ' With no values saved, the preview writes the defaults: DataLines is 24 − 4 = 20.
        Assert.Equal({"24", "4", "20"}, {"Lines", "NoteLines", "DataLines"}.Select(Function(k) ini.IniFileRead("Profile", k, "", IniPath)))
    End Sub

    <Fact>
    Public Sub RowsArePaddedToThePageOrKeptWhenThereAreMore()
        ini.IniFileWrite("Profile", "Lines", "30", IniPath)
        ini.IniFileWrite("Profile", "NoteLines", "6", IniPath)
        ini.IniFileWrite("Profile", "DataLines", "10", IniPath)
        Dim sPage As String = Preview()
        Assert.Equal(24, Count(sPage, "<td class=""s-body0"">"))
        Assert.Equal(6, Count(sPage, "<td class=""s-note"">"))

        ini.IniFileWrite("Profile", "DataLines", "2", IniPath)
        For i As Integer = 0 To 6
            Type(f1.DataGridView1_1, i, 0, "Note " & i)
        Next
        For i As Integer = 0 To 2
            Type(f1.DataGridView1_0, i, 0, "Item " & i)
        Next
        ' The notes grid now has 7 typed rows plus its empty new row, and the item grid 3 plus
        ' one. All 8 and all 4 are printed, with no padding and no cutting.
        sPage = Preview()
        Assert.Equal(4, Count(sPage, "<td class=""s-body0"">"))
        Assert.Equal(8, Count(sPage, "<td class=""s-note"">"))
    End Sub

    <Fact>
    Public Sub TheStampIsDrawnOnlyWhenAllFourNumbersAreNumeric()
        ini.IniFileWrite("Profile", "Stamp", "stamp.png", IniPath)
        ini.IniFileWrite("Profile", "StampTop", "120", IniPath)
        ini.IniFileWrite("Profile", "StampLeft", "560", IniPath)
        ini.IniFileWrite("Profile", "StampHeight", "80", IniPath)
        ini.IniFileWrite("Profile", "StampWidth", "80", IniPath)
        ' With all four numbers numeric, they go into the img tag's position and size.
        Assert.Contains("<img src=""stamp.png"" style=""position: absolute; top: 120px; left: 560px;"" height=""80px"" width=""80px"" />", Preview())

        ' One non-numeric value is enough for the stamp to be left out.
        ini.IniFileWrite("Profile", "StampLeft", "x", IniPath)
        Assert.DoesNotContain("<img", Preview())
    End Sub

End Class
