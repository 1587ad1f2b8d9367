''' <summary>
''' Lists the saved .txt data files under the application's data folder in a 20-row grid, in reverse
''' name order, and loads a double-clicked file back into Form1's date picker, text boxes and two
''' data grids after a Yes/No confirmation. Load captures each control's design-time font size and
''' bounds, fills the file list, and only then allows scaling. After that, ScreenReSize rescales
''' every control from those captured values whenever the form is resized. Paging state is held in
''' iPageCount, the index of the file shown in the first row, and each change to it is followed by
''' ButtonPrevNext and then ListView so the buttons and rows agree. File contents are read through
''' IniFileRead by section name and key.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Stays 0 while Load runs and becomes 1 at its end. The Resize and Move handlers act only when
    ''' it is nonzero, so setting the default size in Load cannot trigger scaling before the
    ''' design-time geometry is captured.
    ''' </summary>
    Private iStart As Integer
    Private iFullScreenWidth As Integer = 0
    Private iFullScreenHeight As Integer = 0
    Private iScreenWidth As Integer = 0
    Private iScreenHeight As Integer = 0
    Private iScreenTop As Integer = 0
    Private iScreenLeft As Integer = 0
    Private ix As Single = 0
    Private iy As Single = 0
    Private ixy As Single = 1
    ''' <summary>
    ''' Design size of the form. Scale factors are the current size divided by these, and
    ''' DefaultScreen restores them.
    ''' </summary>
    Private iDefaultWidth As Integer = 756
    Private iDefaultHeight As Integer = 529
    Private _Button2 As New List(Of Button)
    Private _Label2 As New List(Of Label)
    Private _DataGridView2 As New List(Of DataGridView)
    ''' <summary>
    ''' One row per control: index 0 is font size, 1 top, 2 left, 3 height and 4 width, as captured
    ''' in Load. ScreenReSize always scales from these originals, so repeated resizes never compound
    ''' rounding.
    ''' </summary>
    Private _iButton2(1, 4) As Integer
    Private _iLabel2(1, 4) As Integer
    Private _iDataGridView2(1, 4) As Integer
    Private _iDataGridView22(1, 10) As Integer
    ''' <summary>
    ''' Rows per page, and also the number of grid rows created once in Load.
    ''' </summary>
    Private Const iRowCount As Integer = 20
    ''' <summary>
    ''' Index into sFiles of the file shown in grid row 0. It starts at 0 and only moves by
    ''' iRowCount, so it stays a multiple of 20.
    ''' </summary>
    Private iPageCount As Integer
    Private sFiles(1) As String
    Private Ini As New IniFile
    ''' <summary>
    ''' Evaluated when the form is constructed, from Form1's shared values. It ends in a backslash
    ''' so a file name plus ".txt" can be appended directly.
    ''' </summary>
    Private sDataPath As String = Form1.sAppPath & "\" & Form1.sDataFolder & "\"

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iStart = 0
        Me.Width = iDefaultWidth
        Me.Height = iDefaultHeight

        _Button2.Clear()
        _Button2.Add(Button2_0)
        _Button2.Add(Button2_1)
        _Button2.Add(Button2_2)
        ReDim _iButton2(_Button2.Count - 1, 4)
        For i As Integer = 0 To _Button2.Count - 1
            ' CInt rounds a fractional point size, for example 9.75 becomes 10.
            _iButton2(i, 0) = CInt(_Button2(i).Font.Size)
            _iButton2(i, 1) = _Button2(i).Top
            _iButton2(i, 2) = _Button2(i).Left
            _iButton2(i, 3) = _Button2(i).Height
            _iButton2(i, 4) = _Button2(i).Width
        Next

        _Label2.Clear()
        _Label2.Add(Label2_0)
        ReDim _iLabel2(_Label2.Count - 1, 4)
        For i As Integer = 0 To _Label2.Count - 1
            _iLabel2(i, 0) = CInt(_Label2(i).Font.Size)
            _iLabel2(i, 1) = _Label2(i).Top
            _iLabel2(i, 2) = _Label2(i).Left
            _iLabel2(i, 3) = _Label2(i).Height
            _iLabel2(i, 4) = _Label2(i).Width
        Next

        '一覧
        _DataGridView2.Clear()
        _DataGridView2.Add(DataGridView2_0)
        ReDim _iDataGridView2(_DataGridView2.Count - 1, 4)
        ReDim _iDataGridView22(_DataGridView2.Count - 1, 10)
        For i As Integer = 0 To _DataGridView2.Count - 1
            ' The grid slot stores a fixed 12 rather than its font size, and ScreenReSize rescales
            ' only the grid's bounds.
            _iDataGridView2(i, 0) = 12
            _iDataGridView2(i, 1) = _DataGridView2(i).Top
            _iDataGridView2(i, 2) = _DataGridView2(i).Left
            _iDataGridView2(i, 3) = _DataGridView2(i).Height
            _iDataGridView2(i, 4) = _DataGridView2(i).Width
        Next

        '行の確保
        Dim sFileNames() As String = IO.Directory.GetFiles(Form1.sAppPath & "\" & Form1.sDataFolder, "*.txt", IO.SearchOption.AllDirectories)
        With DataGridView2_0
            .Rows.Clear()
            ' Creates the fixed 20 blank rows that ListView fills by index; no rows are added or
            ' removed afterwards.
            For i As Integer = 1 To iRowCount
                .Rows.Add(New Object() {""})
            Next
        End With

        ' The list keeps the reverse of the names' sorted order. An empty folder gives a
        ' zero-length array, which leaves every row blank.
        Array.Sort(sFileNames)
        sFiles = Nothing
        ReDim sFiles(sFileNames.Length - 1)
        '降順
        For i As Integer = 0 To sFileNames.Length - 1
            ' Fills from the end backwards, so a sorted {a, b, c} becomes {c, b, a}.
            sFiles(sFileNames.Length - 1 - i) = sFileNames(i)
        Next
        iPageCount = 0
        ButtonPrevNext()
        ListView()

        iStart = 1
        ScreenReSize()
    End Sub
    '前
    Private Sub Button2_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2_0.Click
        ' Clamps to the first page, so going back from 0 stays at 0.
        iPageCount -= iRowCount
        If iPageCount < 0 Then iPageCount = 0

        ButtonPrevNext()
        ListView()
    End Sub
    '次
    Private Sub Button2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2_1.Click
        ' Advances only if the next page would start at an existing index. With 45 files, from 20
        ' it moves to 40 (40 ≤ 44), and from 40 it stays (60 > 44).
        If iPageCount + iRowCount <= sFiles.Length - 1 Then
            iPageCount += iRowCount

            ButtonPrevNext()
            ListView()
        End If
    End Sub
    '前・次ボタン制御
    Private Sub ButtonPrevNext()
        ' Trace with 45 files: at page 0, Prev is off and Next is on; at 20, 40 < 45 so both are
        ' on; at 40, 60 ≥ 45 so Prev is on and Next is off. With 20 or fewer files, both stay off.
        If iPageCount = 0 Then
            '最上位項目
            If sFiles.Length <= iRowCount Then
                Button2_0.Enabled = False
                Button2_1.Enabled = False
            Else
                Button2_0.Enabled = False
                Button2_1.Enabled = True
            End If
        ElseIf iPageCount + iRowCount < sFiles.Length Then
            '中間項目
            Button2_0.Enabled = True
            Button2_1.Enabled = True
        Else
            '最終項目
            Button2_0.Enabled = True
            Button2_1.Enabled = False
        End If
    End Sub
    '一覧表示
    Private Sub ListView()
        ' Every one of the 20 rows either shows a file or is blanked, so values from the previous
        ' page never linger.
        For i As Integer = 0 To iRowCount - 1
            With DataGridView2_0
                If i + iPageCount < sFiles.Length Then
                    ' Strips the data-folder prefix and every ".txt", so "<app>\<data>\q1.txt"
                    ' gives "q1". The header tag keeps this name so a double-click can rebuild the
                    ' path.
                    Dim sFileName As String = Replace(Mid(sFiles(i + iPageCount), Len(Form1.sAppPath & "\" & Form1.sDataFolder & "\") + 1), ".txt", "")
                    .Rows(i).HeaderCell.Tag = sFileName

                    Dim sValue As String
                    Dim sKey As String
                    For ii As Integer = 0 To .ColumnCount - 1
                        ' The column header tag picks the source: "-1" reads key Date of section
                        ' Date; anything else must be numeric and becomes a Text key. CStr(CInt())
                        ' turns "03" into "3".
                        sKey = DataGridView2_0.Columns(ii).HeaderCell.Tag
                        If sKey = "-1" Then
                            sValue = Ini.IniFileRead("Date", "Date", "", sDataPath & sFileName & ".txt")
                        Else
                            sValue = Ini.IniFileRead("Text", CStr(CInt(sKey)), "", sDataPath & sFileName & ".txt")
                        End If
                        ' Stored "<br />" markers become line breaks again, so multi-line values
                        ' show as written.
                        .Rows(i).Cells(ii).Value = Replace(sValue, "<br />", vbNewLine)
                    Next
                Else
                    .Rows(i).HeaderCell.Tag = ""
                    For ii As Integer = 0 To .ColumnCount - 1
                        .Rows(i).Cells(ii).Value = ""
                    Next
                End If
            End With
        Next
    End Sub

    Private Sub Button2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2_2.Click
        Me.Close()
    End Sub

    Private Sub DataGridView2_0_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2_0.CellDoubleClick
        Dim iRes As Integer = 1
        ' Clicks on column headers arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim strFileName As String = DataGridView2_0.Rows(e.RowIndex).HeaderCell.Tag
        ' Blank rows carry the tag "" and do nothing. Otherwise the prompt, which defaults to No,
        ' must be answered Yes before Form1's data is replaced.
        If strFileName = "" Then
            Exit Sub
        Else
            iRes = MsgBox("編集中の見積書に上書きしてよろしいですか？" _
                            , MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2 _
                            , "メッセージ")

            If iRes = vbNo Then
                Exit Sub
            End If
        End If

        Dim ii As Integer
        Dim sValue As String
        Dim sKey As String
        Dim sFormula As String
        Dim sBefor As String
        Dim sAftor As String
        Dim iKey As Integer

        'ファイルを読み込む
        'base情報
        sValue = Ini.IniFileRead("Date", "Date", "", sDataPath & strFileName & ".txt")
        ' The stored Date value must be text that CDate can convert.
        Form1.DateTimePicker1.Value = CDate(sValue)
        'base情報
        For ii = 0 To Form1._TextBox1.Count - 1
            sValue = Ini.IniFileRead("Text", CStr(ii), "", sDataPath & strFileName & ".txt")
            sValue = Replace(sValue, "<br />", vbNewLine)
            If Form1._TextBox1(ii).Visible = True Then
                Form1._TextBox1(ii).Text = sValue
            End If
        Next
        '数値 タブ１
        With Form1.DataGridView1_0
            If .Visible = True Then
                ' The grid is emptied and refilled in key order "0-0", "1-0" and so on, up to 99
                ' rows. Loading stops at the first row whose column-0 key is empty, so grid row ii
                ' always matches key row ii.
                .Rows.Clear()
                For ii = 0 To 99
                    sValue = Ini.IniFileRead("Data0", CStr(ii) & "-0", "", sDataPath & strFileName & ".txt")
                    If sValue = "" Then GoTo jmp1

                    .Rows.Add(New Object() {""})
                    .CurrentCell.Style.BackColor = Color.White
                    .CurrentCell.Style.SelectionBackColor = Color.White
                    For i As Integer = 0 To 9
                        sValue = Ini.IniFileRead("Data0", CStr(ii) & "-" & CStr(i), "", sDataPath & strFileName & ".txt")
                        If sValue <> "" Then
                            If IsNumeric(sValue) Then
                                '型Ｓ，Ｆが設定されていればフォーマットする
                                If InStr(.Columns(i).HeaderCell.Tag, "F") <> 0 Then
                                    .Rows(ii).Cells(i).Value = Format(CLng(sValue), Mid(.Columns(i).HeaderCell.Tag, InStr(.Columns(i).HeaderCell.Tag, "F") + 1))
                                Else
                                    .Rows(ii).Cells(i).Value = sValue
                                End If
                            Else
                                .Rows(ii).Cells(i).Value = sValue
                            End If
                        End If
                    Next i

                    '計算
                    For i As Integer = 0 To 9
                        sValue = Ini.IniFileRead("Data0", CStr(ii) & "-" & CStr(i), "", sDataPath & strFileName & ".txt")
                        If sValue <> "" Then
                            ' Tag layout: the first digit is the starting column, each "*n"
                            ' multiplies by column n, and "=n" writes the result to column n.
                            ' Trace "3*4=5" with column 3 = "2" and column 4 = "150": 2 × 150 =
                            ' 300 goes into column 5.
                            sFormula = .Columns(i).HeaderCell.Tag
                            If sFormula <> "" And InStr(sFormula, "=") > 0 Then
                                iKey = CInt(Mid(sFormula, 1, 1)) '計算結果セット列位置
                                sFormula = Mid(sFormula, 2)
                                sAftor = .Rows(ii).Cells(iKey).Value
                                If IsNumeric(sAftor) Then
                                    sBefor = sAftor
                                Else
                                    sBefor = ""
                                End If
                                Do
                                    sKey = Mid(sFormula, 1, 1)
                                    If sKey = "*" Then
                                        iKey = CInt(Mid(sFormula, 2, 1))
                                        sFormula = Mid(sFormula, 3)
                                        sAftor = .Rows(ii).Cells(iKey).Value
                                        If IsNumeric(sAftor) Then
                                            If sBefor <> "" Then
                                                ' Once a non-numeric operand has blanked the running
                                                ' value, it stays blank, and "=" then writes "" to
                                                ' the target.
                                                sBefor = CLng(sBefor) * CLng(sAftor)
                                            End If
                                        Else
                                            sBefor = ""
                                        End If
                                    ElseIf sKey = "=" Then
                                        iKey = CInt(Mid(sFormula, 2, 1))
                                        sFormula = Mid(sFormula, 3)
                                        If IsNumeric(sBefor) Then
                                            .Rows(ii).Cells(iKey).Value = CLng(sBefor)
                                        Else
                                            .Rows(ii).Cells(iKey).Value = ""
                                        End If
                                        ' "=" ends evaluation, and any text after it is ignored.
                                        Exit Do
                                    End If
                                Loop Until sFormula = ""
                            End If
                        End If
                    Next i
                Next ii
jmp1:
            End If
        End With
        '数値 タブ２
        With Form1.DataGridView1_1
            If .Visible = True Then
                .Rows.Clear()
                ' Data1 uses the same row-key scheme, but values are copied as text with no
                ' formatting or formulas.
                For ii = 0 To 99
                    sValue = Ini.IniFileRead("Data1", CStr(ii) & "-0", "", sDataPath & strFileName & ".txt")
                    If sValue = "" Then Exit For '←データがなければ以下は全てNO
                    .Rows.Add(New Object() {""})
                    .CurrentCell.Style.BackColor = Color.White
                    .CurrentCell.Style.SelectionBackColor = Color.White
                    For i As Integer = 0 To 9
                        sValue = Ini.IniFileRead("Data1", CStr(ii) & "-" & CStr(i), "", sDataPath & strFileName & ".txt")
                        If sValue <> "" Then
                            .Rows(ii).Cells(i).Value = sValue
                        End If
                    Next
                Next
            End If
        End With

        ' The form closes once loading finishes.
        Me.Close()
    End Sub

    Private Sub DataGridView2_0_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2_0.CellEnter
        With DataGridView2_0
            For i As Integer = 0 To .ColumnCount - 1
                ' Highlights every cell of the entered row; CellLeave resets the row to white, so
                ' only the current row stays yellow.
                .Rows(e.RowIndex).Cells(i).Style.BackColor = Color.Yellow
                .Rows(e.RowIndex).Cells(i).Style.SelectionBackColor = Color.Yellow
            Next
        End With
    End Sub
    Private Sub DataGridView2_0_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2_0.CellLeave
        With DataGridView2_0
            For i As Integer = 0 To .ColumnCount - 1
                .Rows(e.RowIndex).Cells(i).Style.BackColor = Color.White
                .Rows(e.RowIndex).Cells(i).Style.SelectionBackColor = Color.White
            Next
        End With
    End Sub

    Private Sub ScreenReSize()
        Dim ii As Integer
        ' WorkingArea is the primary screen minus the taskbar and docked bars.
        Dim workingArea As Rectangle = Screen.PrimaryScreen.WorkingArea

        If iScreenHeight > workingArea.Height Then iScreenHeight = workingArea.Height
        If iScreenWidth > workingArea.Width Then iScreenWidth = workingArea.Width
        ' Kept for DefaultScreen to centre the form.
        iFullScreenHeight = workingArea.Height
        iFullScreenWidth = workingArea.Width

        iScreenWidth = Me.Width
        iScreenHeight = Me.Height
        iScreenTop = Me.Top
        iScreenLeft = Me.Left
        ' Example: a 1512×529 form gives ix 2, iy 1 and ixy 1, so buttons double in width and
        ' horizontal spacing while height and font stay the same. Taking the smaller factor keeps
        ' text fitting in both directions.
        ix = iScreenWidth / iDefaultWidth
        iy = iScreenHeight / iDefaultHeight
        If ix < iy Then
            ixy = ix
        Else
            ixy = iy
        End If

        For ii = 0 To _Button2.Count - 1
            ' The Single product is converted to the Integer property by rounding to nearest.
            _Button2(ii).Top = _iButton2(ii, 1) * iy
            _Button2(ii).Left = _iButton2(ii, 2) * ix
            _Button2(ii).Height = _iButton2(ii, 3) * iy
            _Button2(ii).Width = _iButton2(ii, 4) * ix
            ' A new Font is built on every resize, from the captured size times ixy.
            _Button2(ii).Font = New Font("ＭＳ ゴシック", _iButton2(ii, 0) * ixy, FontStyle.Bold)
        Next

        For ii = 0 To _Label2.Count - 1
            _Label2(ii).Top = _iLabel2(ii, 1) * iy
            _Label2(ii).Left = _iLabel2(ii, 2) * ix
            _Label2(ii).Height = _iLabel2(ii, 3) * iy
            _Label2(ii).Width = _iLabel2(ii, 4) * ix
            _Label2(ii).Font = New Font("ＭＳ ゴシック", _iLabel2(ii, 0) * ixy)
        Next

        For ii = 0 To _DataGridView2.Count - 1
            _DataGridView2(ii).Top = _iDataGridView2(ii, 1) * iy
            _DataGridView2(ii).Left = _iDataGridView2(ii, 2) * ix
            _DataGridView2(ii).Height = _iDataGridView2(ii, 3) * iy
            _DataGridView2(ii).Width = _iDataGridView2(ii, 4) * ix
        Next
    End Sub

    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any nonzero iStart counts as True.
        If iStart Then
            ScreenReSize()
        End If
    End Sub
    Private Sub Form2_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        If iStart Then
            iScreenTop = Me.Top
            iScreenLeft = Me.Left
        End If
    End Sub

    Private Sub DefaultScreen()
        ' Centres the form in the working area. For 1920×1040, Left is (1920-756)/2 = 582 and Top
        ' is 255.5, which rounds to 256. Normal state is set first so the new position and size
        ' apply to a restored window.
        ScreenReSize()
        Me.WindowState = FormWindowState.Normal
        Me.Left = (iFullScreenWidth - iDefaultWidth) / 2
        Me.Top = (iFullScreenHeight - iDefaultHeight) / 2
        Me.Width = iDefaultWidth
        Me.Height = iDefaultHeight
    End Sub

End Class
