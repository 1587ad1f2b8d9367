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
        Dim i, ix, iy, iz As Integer
        Dim ComboBox1 As ComboBox
        Dim oIni As New IniFile
        Dim BaseDataGridView As DataGridView
        Dim CheckBox1 As CheckBox
        Dim lines As Integer
        Dim datalines As Integer
        Dim notelines As Integer
        Dim buf As String
        Dim s1, s2, s3, s4, s5 As String
        buf = ""

        sIniFile = sAppPath & "\" & sAppExe & ".ini"
        ' Padding targets start at the grids' current row counts and are only raised below.
        lines = _DataGridView1(0).RowCount
        notelines = _DataGridView1(1).RowCount

        '用紙行数ini書込み
        buf = oIni.IniFileRead("Profile", "Lines", "", sIniFile)
        ' A missing or non-numeric Lines entry is replaced by the current iLines and saved, so
        ' later runs read it back.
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
            ' The note padding target is raised to the configured minimum only while the note grid
            ' is shown.
            If notelines < CInt(buf) Then
                notelines = CInt(buf)
            End If
        End If
        '帳簿行数ini書込み
        buf = oIni.IniFileRead("Profile", "DataLines", "", sIniFile)
        If IsNumeric(buf) = False Then
            ' The default data line count is whatever remains of the page after the notes.
            buf = CStr(iLines - notelines)
            oIni.IniFileWrite("Profile", "DataLines", buf, sIniFile)
        End If
        ' Data rows and note rows together fill the page when the grid is short. For example, with
        ' iLines 30, notelines 4, DataLines 20 and 10 rows, lines becomes 26, not 20. When there
        ' are at least DataLines rows, the row count is kept.
        If lines < CInt(buf) Then
            lines = CInt(buf)
            If iLines - notelines <> lines Then
                lines = iLines - notelines
            End If
        End If

        ' A nonzero iAppCost uses the template file on disk, creating it from PrintText only if it
        ' is absent.
        If iAppCost <> 0 Then
            If File.Exists(sAppPath & "\" & sPrintTxt) = False Then
                Call PrintTextMake(PrintText())
            End If
            Dim oReader As StreamReader = New StreamReader(sAppPath & "\" & sPrintTxt, System.Text.Encoding.GetEncoding("shift_jis"))
            sPrintData = oReader.ReadToEnd()
            ' CRLF is collapsed to CR so the split below gives one element per template line.
            sPrintData = Replace(sPrintData, vbCrLf, Chr(13))
            oReader.Close()
        Else
            sPrintData = PrintText()
            sPrintData = Replace(sPrintData, vbCrLf, Chr(13))
        End If
        If sPrintData <> "" Then
            Dim oStrWrite As StreamWriter
            Dim sAppMsg As String()
            sAppMsg = sPrintData.Split(Chr(13))
            If sAppMsg.Length = 0 Then
                Exit Sub
            End If
            ' The page file is overwritten on every call.
            oStrWrite = New StreamWriter(sAppPath & "\" & sPrintHtm, False, System.Text.Encoding.GetEncoding("shift_jis"))
            For i = 0 To sAppMsg.Length - 1
                For iy = 0 To 9
                    s1 = "$c" & CStr(iy) & "$"
                    s2 = "TextBox" & CStr(iy)
                    If InStr(sAppMsg(i), s1) Then
                        If iUseIni Then
                            buf = oIni.IniFileRead("Profile", s2, "", sIniFile)
                        Else
                            buf = Form9._TextBox9(iy).Text
                        End If
                        sAppMsg(i) = Replace(sAppMsg(i), s1, buf)
                    End If
                Next

                For iy = 0 To 9
                    s1 = "$s" & CStr(iy) & "$"
                    s2 = "ComboBox" & CStr(iy)
                    If InStr(sAppMsg(i), s1) Then
                        If iUseIni Then
                            ' The leading "0" turns an empty ini value into "0px".
                            buf = "0" & oIni.IniFileRead("Profile", s2, "", sIniFile) & "px"
                        Else
                            buf = Form9._ComboBox9(iy).Text & "px"
                        End If
                        sAppMsg(i) = Replace(sAppMsg(i), s1, buf)
                    End If
                Next

                For iy = 0 To 9
                    s1 = "$w" & CStr(iy) & "$"
                    s2 = "CheckBox" & CStr(iy)
                    If InStr(sAppMsg(i), s1) Then
                        If iUseIni Then
                            buf = oIni.IniFileRead("Profile", s2, "", sIniFile)
                            ' Only "True" or "true" gives bold. Any other value, including empty,
                            ' gives normal.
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
                        sAppMsg(i) = Replace(sAppMsg(i), s1, buf)
                    End If
                Next

                s1 = "$date$"
                If InStr(sAppMsg(i), s1) Then
                    sAppMsg(i) = Replace(sAppMsg(i), s1, Format(DateTimePicker1.Value, "yyyy/MM/dd"))
                End If

                For ix = 0 To _TextBox1.Count - 1
                    s1 = "$" & CStr(ix) & "$"
                    ' A hidden text box erases its placeholder. A visible one inserts its text,
                    ' with CRLF turned into <br />.
                    If _TextBox1(ix).Visible = True Then
                        If InStr(sAppMsg(i), s1) Then
                            sAppMsg(i) = Replace(sAppMsg(i), s1, Replace(_TextBox1(ix).Text, vbCrLf, "<br />"))
                        End If
                    Else
                        sAppMsg(i) = Replace(sAppMsg(i), s1, "")
                    End If
                Next
                ' A line holding $b$ or $n$ is a row template. It is written once per row, never
                ' as itself.
                If InStr(sAppMsg(i), "$b$") Or InStr(sAppMsg(i), "$n$") Then
                    s1 = "$b$"
                    If InStr(sAppMsg(i), s1) Then
                        If _DataGridView1(0).Visible = True Then
                            BaseDataGridView = _DataGridView1(0)
                            buf = ""
                            For ix = 0 To BaseDataGridView.RowCount - 1
                                s5 = Replace(sAppMsg(i), s1, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    s2 = CStr(BaseDataGridView.Rows(ix).Cells(iy).Value)
                                    ' A header ending in a space marks a column whose values are
                                    ' inserted unformatted.
                                    If Strings.Right(BaseDataGridView.Columns(iy).HeaderText, 1) = " " Then
                                        s5 = Replace(s5, "$b" & iy & "$", s2)
                                    ElseIf s2 = "" Then
                                        s5 = Replace(s5, "$b" & iy & "$", "")
                                    ElseIf IsNumeric(s2) = False Then
                                        s5 = Replace(s5, "$b" & iy & "$", s2)
                                    Else
                                        ' Numeric cells are rounded to whole numbers and grouped.
                                        ' For example, "1234567" becomes "1,234,567".
                                        s5 = Replace(s5, "$b" & iy & "$", Format(CLng(s2), "#,0"))
                                    End If
                                Next
                                buf = buf + Replace(s5, "$cr$", vbCrLf)
                            Next
                            ' Blank rows pad the table up to lines. No padding is added when
                            ' RowCount already reaches lines.
                            For ix = BaseDataGridView.RowCount To lines - 1
                                s5 = Replace(sAppMsg(i), s1, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    s5 = Replace(s5, "$b" & iy & "$", "")
                                Next
                                buf = buf + Replace(s5, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                            BaseDataGridView = Nothing
                        Else
                            ' With the grid hidden, the table is lines blank rows, and only $b0$
                            ' to $b9$ are cleared.
                            buf = ""
                            For ix = 0 To lines - 1
                                s5 = Replace(sAppMsg(i), s1, "")
                                For iy = 0 To 9
                                    s5 = Replace(s5, "$b" & iy & "$", "")
                                Next
                                buf = buf + Replace(s5, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                        End If
                    End If

                    s1 = "$n$"
                    If InStr(sAppMsg(i), s1) Then
                        If _DataGridView1(1).Visible = True Then
                            BaseDataGridView = _DataGridView1(1)
                            buf = ""
                            For ix = 0 To BaseDataGridView.RowCount - 1
                                s5 = Replace(sAppMsg(i), s1, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    s2 = CStr(BaseDataGridView.Rows(ix).Cells(iy).Value)
                                    s5 = Replace(s5, "$n" & iy & "$", s2)
                                Next
                                buf = buf + Replace(s5, "$cr$", vbCrLf)
                            Next
                            ' Notes are padded with blank rows up to notelines, the same way as
                            ' the data table.
                            For ix = BaseDataGridView.RowCount To notelines - 1
                                s5 = Replace(sAppMsg(i), s1, "")
                                For iy = 0 To BaseDataGridView.ColumnCount - 1
                                    s5 = Replace(s5, "$n" & iy & "$", "")
                                Next
                                buf = buf + Replace(s5, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                            BaseDataGridView = Nothing
                        Else
                            buf = ""
                            For ix = 0 To notelines - 1
                                s5 = Replace(sAppMsg(i), s1, "")
                                For iy = 0 To 9
                                    s5 = Replace(s5, "$n" & iy & "$", "")
                                Next
                                buf = buf + Replace(s5, "$cr$", vbCrLf)
                            Next
                            oStrWrite.WriteLine(buf)
                        End If
                    End If
                Else
                    oStrWrite.WriteLine(sAppMsg(i))
                End If
            Next
            oStrWrite.Close()
            ' The page is always opened in Internet Explorer, whatever browser is the default.
            System.Diagnostics.Process.Start("IExplore.exe", IO.Path.Combine(sAppPath, sPrintHtm))
        End If
    End Sub
    ''' <summary>
    ''' Converts each four-space group in the leading indent to a tab and appends CRLF. For example,
    ''' eight spaces before "&lt;td&gt;" become two tabs.
    ''' </summary>
    Private Function FormatHtml(ByVal Text As String) As String
        Dim s, w As String
        Dim i As Integer
        Dim htmd As String
        s = Text
        htmd = Mid(s.TrimStart(), 1)
        ' For all-whitespace text, htmd is empty and InStr returns 1, so the text is kept
        ' unchanged.
        i = InStr(Text, htmd)
        If i Then
            w = Replace(Mid(Text, 1, i - 1), "    ", vbTab) & Mid(Text, i) & vbCrLf
        Else
            w = Text & vbCrLf
        End If
        Return (w)
    End Function
End Class
