' Builds a printable HTML page from a line template and opens it in a browser. The template comes
' from a Shift_JIS text file beside the program or from PrintText(), and it is split into lines.
' In each line, $-delimited tokens are replaced with Form9 or ini settings, the picker date, text
' box contents and grid cells. Row counts for the two grids are checked against the Lines,
' NoteLines and DataLines ini keys, and a default is written back whenever a stored value is not
' numeric. FormatHtml is a separate helper that turns leading four-space groups into tabs.
Imports System.IO
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '印刷用
    ''' <summary>
    ''' Fills the print template and writes it out as an HTML page. When iUseIni is nonzero, the
    ''' $cN$, $sN$ and $wN$ values come from the ini file; otherwise they come from the Form9
    ''' controls.
    ''' </summary>
    Public Sub PrintView(iUseIni As Integer)
        Dim sIniFile As String
        Dim i, ix, iy As Integer
        Dim oIni As New IniFile
        Dim BaseDataGridView As DataGridView
        Dim lines As Integer
        Dim notelines As Integer
        Dim buf As String
        Dim sToken, sText, sRow As String
        buf = ""

        ' Every ini read and write in this method uses this path, next to the executable.
        sIniFile = sAppPath & "\" & sAppExe & ".ini"
        ' Both counts start as the grids' current row counts; the ini values below can then change
        ' how many rows each table prints.
        lines = _DataGridView1(0).RowCount
        notelines = _DataGridView1(1).RowCount

        '用紙行数ini書込み
        buf = oIni.IniFileRead("Profile", "Lines", "", sIniFile)
        ' A missing or non-numeric Lines entry is replaced by the current iLines, so iLines always
        ' ends up equal to the stored value.
        If IsNumeric(buf) = False Then
            buf = CStr(iLines)
            oIni.IniFileWrite("Profile", "Lines", buf, sIniFile)
        End If
        iLines = CInt(buf)

        'メモ行数ini書込み
        If _DataGridView1(1).Visible = True Then
            buf = oIni.IniFileRead("Profile", "NoteLines", "", sIniFile)
            If IsNumeric(buf) = False Then
                buf = "4"
                oIni.IniFileWrite("Profile", "NoteLines", buf, sIniFile)
            End If
            If notelines < CInt(buf) Then
                notelines = CInt(buf)
            End If
        End If
        '帳簿行数ini書込み
        buf = oIni.IniFileRead("Profile", "DataLines", "", sIniFile)
        If IsNumeric(buf) = False Then
            ' The default DataLines is the page length left after the notes, such as 40 - 4 = 36.
            buf = CStr(iLines - notelines)
            oIni.IniFileWrite("Profile", "DataLines", buf, sIniFile)
        End If
        ' If the data grid already has at least DataLines rows, lines stays at the row count;
        ' otherwise lines is set to the space left on the page. Example: iLines 40, notelines 4,
        ' DataLines 30, 10 rows gives 30, then 36.
        If lines < CInt(buf) Then
            lines = CInt(buf)
            If iLines - notelines <> lines Then
                lines = iLines - notelines
            End If
        End If

        ' With iAppCost set, an editable template file is used and is created from PrintText() on
        ' first use. CRLF is collapsed to CR so the split below yields one entry per template
        ' line.
        If iAppCost <> 0 Then
            If File.Exists(sAppPath & "\" & sPrintTxt) = False Then
                Call PrintTextMake(PrintText())
            End If
            Dim oReader As StreamReader = New StreamReader(sAppPath & "\" & sPrintTxt, System.Text.Encoding.GetEncoding("shift_jis"))
            sPrintData = oReader.ReadToEnd()
            sPrintData = Replace(sPrintData, vbCrLf, Chr(13))
            oReader.Close()
        Else
            sPrintData = PrintText()
            sPrintData = Replace(sPrintData, vbCrLf, Chr(13))
        End If
        If sPrintData <> "" Then
            Dim oStrWrite As StreamWriter
            Dim sPrintLines As String()
            sPrintLines = sPrintData.Split(Chr(13))
            If sPrintLines.Length = 0 Then
                Exit Sub
            End If
            ' The output file is overwritten on each call, in the same Shift_JIS encoding as the
            ' template.
            oStrWrite = New StreamWriter(sAppPath & "\" & sPrintHtm, False, System.Text.Encoding.GetEncoding("shift_jis"))
            For i = 0 To sPrintLines.Length - 1
                For iy = 0 To 9
                    ' $c0$ to $c9$ take the TextBoxN ini value or the matching Form9 text box
                    ' text.
                    sToken = "$c" & CStr(iy) & "$"
                    sText = "TextBox" & CStr(iy)
                    If InStr(sPrintLines(i), sToken) Then
                        If iUseIni Then
                            buf = oIni.IniFileRead("Profile", sText, "", sIniFile)
                        Else
                            buf = Form9._TextBox9(iy).Text
                        End If
                        sPrintLines(i) = Replace(sPrintLines(i), sToken, buf)
                    End If
                Next

                For iy = 0 To 9
                    sToken = "$s" & CStr(iy) & "$"
                    sText = "ComboBox" & CStr(iy)
                    If InStr(sPrintLines(i), sToken) Then
                        If iUseIni Then
                            ' $sN$ becomes a CSS pixel size; the ini path prefixes "0" so an empty
                            ' setting still gives "0px", and "12" gives "012px".
                            buf = "0" & oIni.IniFileRead("Profile", sText, "", sIniFile) & "px"
                        Else
                            buf = Form9._ComboBox9(iy).Text & "px"
                        End If
                        sPrintLines(i) = Replace(sPrintLines(i), sToken, buf)
                    End If
                Next

                For iy = 0 To 9
                    sToken = "$w" & CStr(iy) & "$"
                    sText = "CheckBox" & CStr(iy)
                    If InStr(sPrintLines(i), sToken) Then
                        If iUseIni Then
                            buf = oIni.IniFileRead("Profile", sText, "", sIniFile)
                            ' Only the exact strings "True" or "true" in the ini select bold;
                            ' anything else, including a missing key, gives normal.
                            If buf = "True" Or buf = "true" Then
                                buf = "bold"
                            Else
                                buf = "normal"
                            End If
                        ElseIf Form9._CheckBox9(iy).Checked Then
                            buf = "bold"
                        Else
                            buf = "normal"
                        End If
                        sPrintLines(i) = Replace(sPrintLines(i), sToken, buf)
                    End If
                Next

                sToken = "$date$"
                If InStr(sPrintLines(i), sToken) Then
                    sPrintLines(i) = Replace(sPrintLines(i), sToken, Format(DateTimePicker1.Value, "yyyy/MM/dd"))
                End If

                ' The $0$, $1$ and following tokens are filled from visible text boxes, with line
                ' breaks turned into <br /> so multi-line text survives in HTML. A hidden box's
                ' token is removed so it does not print.
                For ix = 0 To _TextBox1.Count - 1
                    sToken = "$" & CStr(ix) & "$"
                    If _TextBox1(ix).Visible = True Then
                        If InStr(sPrintLines(i), sToken) Then
                            sPrintLines(i) = Replace(sPrintLines(i), sToken, Replace(_TextBox1(ix).Text, vbCrLf, "<br />"))
                        End If
                    Else
                        sPrintLines(i) = Replace(sPrintLines(i), sToken, "")
                    End If
                Next
                ' A line carrying $b$ or $n$ is never written as it is; it is expanded into one
                ' copy per table row. If a line carries both, the data block is written first,
                ' then the note block.
                If InStr(sPrintLines(i), "$b$") Or InStr(sPrintLines(i), "$n$") Then
                    sToken = "$b$"
                    If InStr(sPrintLines(i), sToken) Then
                        If _DataGridView1(0).Visible = True Then
                            BaseDataGridView = _DataGridView1(0)
                            buf = ""
                            For ix = 0 To BaseDataGridView.RowCount - 1
                                ' Each copy drops the $b$ marker, fills $bN$ from column N, and
                                ' turns $cr$ into CRLF so one template line can produce several
                                ' output lines.
                                sRow = Replace(sPrintLines(i), sToken, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    sText = CStr(BaseDataGridView.Rows(ix).Cells(iy).Value)
                                    ' A header ending in a space marks a text column that is
                                    ' printed verbatim. Other numeric cells are rounded to a Long
                                    ' with thousands separators, so "1234567" prints as
                                    ' "1,234,567" and "12.6" as "13".
                                    If Strings.Right(BaseDataGridView.Columns(iy).HeaderText, 1) = " " Then
                                        sRow = Replace(sRow, "$b" & iy & "$", sText)
                                    ElseIf sText = "" Then
                                        sRow = Replace(sRow, "$b" & iy & "$", "")
                                    ElseIf IsNumeric(sText) = False Then
                                        sRow = Replace(sRow, "$b" & iy & "$", sText)
                                    Else
                                        sRow = Replace(sRow, "$b" & iy & "$", Format(CLng(sText), "#,0"))
                                    End If
                                Next
                                buf = buf + Replace(sRow, "$cr$", vbCrLf)
                            Next
                            ' Blank rows pad the table up to lines; when the grid already has
                            ' lines or more rows, this loop does nothing.
                            For ix = BaseDataGridView.RowCount To lines - 1
                                sRow = Replace(sPrintLines(i), sToken, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    sRow = Replace(sRow, "$b" & iy & "$", "")
                                Next
                                buf = buf + Replace(sRow, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                            BaseDataGridView = Nothing
                        Else
                            ' A hidden data grid still prints lines empty rows, clearing $b0$ to
                            ' $b9$.
                            buf = ""
                            For ix = 0 To lines - 1
                                sRow = Replace(sPrintLines(i), sToken, "")
                                For iy = 0 To 9
                                    sRow = Replace(sRow, "$b" & iy & "$", "")
                                Next
                                buf = buf + Replace(sRow, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                        End If
                    End If

                    sToken = "$n$"
                    If InStr(sPrintLines(i), sToken) Then
                        ' Note cells are copied as text without numeric formatting or the
                        ' header-space rule.
                        If _DataGridView1(1).Visible = True Then
                            BaseDataGridView = _DataGridView1(1)
                            buf = ""
                            For ix = 0 To BaseDataGridView.RowCount - 1
                                sRow = Replace(sPrintLines(i), sToken, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    sText = CStr(BaseDataGridView.Rows(ix).Cells(iy).Value)
                                    sRow = Replace(sRow, "$n" & iy & "$", sText)
                                Next
                                buf = buf + Replace(sRow, "$cr$", vbCrLf)
                            Next
                            ' The note table is padded to notelines the same way as the data
                            ' table.
                            For ix = BaseDataGridView.RowCount To notelines - 1
                                sRow = Replace(sPrintLines(i), sToken, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    sRow = Replace(sRow, "$n" & iy & "$", "")
                                Next
                                buf = buf + Replace(sRow, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                            BaseDataGridView = Nothing
                        Else
                            buf = ""
                            For ix = 0 To notelines - 1
                                sRow = Replace(sPrintLines(i), sToken, "")
                                For iy = 0 To 9
                                    sRow = Replace(sRow, "$n" & iy & "$", "")
                                Next
                                buf = buf + Replace(sRow, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                        End If
                    End If
                Else
                    ' Lines without table markers go out after token substitution.
                    oStrWrite.WriteLine(sPrintLines(i))
                End If
            Next
            oStrWrite.Close()
            ' The finished page is opened by starting IExplore.exe with its full path.
            System.Diagnostics.Process.Start("IExplore.exe", IO.Path.Combine(sAppPath, sPrintHtm))
        End If
    End Sub
    Private Function FormatHtml(ByVal Text As String) As String
        Dim w As String
        Dim i As Integer
        Dim sTrimmed As String
        ' Leading whitespace is found by trimming and then locating the trimmed remainder; the
        ' remainder starts with a non-space character, so it cannot match inside the indent.
        sTrimmed = Text.TrimStart()
        ' For all-whitespace text, sTrimmed is empty and InStr returns 1, so the text is kept
        ' unchanged.
        i = InStr(Text, sTrimmed)
        If i Then
            ' Only the indent is rewritten, with each four spaces becoming a tab; for example,
            ' eight spaces before "<td>" become two tabs. The rest of the line is kept, and CRLF
            ' is appended.
            w = Replace(Mid(Text, 1, i - 1), "    ", vbTab) & Mid(Text, i) & vbCrLf
        Else
            ' This branch is reached when Text is empty, because InStr then returns 0; the result
            ' is just CRLF.
            w = Text & vbCrLf
        End If
        Return w
    End Function
End Class
