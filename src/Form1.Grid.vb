' Keeps the summary text boxes in _TextBox1 and the grids in _DataGridView1 in step, driven by
' codes stored in each column's HeaderCell.Tag. DataGridView1_set builds a grid's columns from the
' iDataGrid and sDataGrid tables and stores those tags. The cell enter and leave handlers strip or
' apply the format written after "F" in a tag, and highlight the current cell. Ending an edit in
' grid 0 runs FormulaCheck, which multiplies cells into a target column, sums that column over all
' rows and writes total, net, tax or gross amounts; InputCheck repeats the summing part for grid 0
' alone. Shift+Up/Down swaps the current row's values with its neighbour, and Shift+Delete removes
' the row after confirmation.
Partial Public Class Form1
  Inherits System.Windows.Forms.Form


  Private Sub InputCheck(ByVal sTaxNo As String, ByVal sTextNo As String)
    ' Work is done only when both strings are equal and iStart is nonzero; otherwise no text box
    ' changes.
    If sTaxNo <> sTextNo Or iStart = 0 Then Exit Sub

    Dim oIni As New IniFile
    Dim sIniFile As String
    ' The ini file sits beside the program, named after sAppExe; it is read only when the rate
    ' text box holds no number.
    sIniFile = sAppPath & "\" & sAppExe & ".ini"

    Dim iTotal As Long
    Dim iRate As Long

    Dim iLoop As Integer
    Dim sValueStr As String
    Dim sMark As String
    Dim iNo As Integer
    Dim i As Integer

    Dim oDataGridView1 As System.Windows.Forms.DataGridView

    ' Only grid 0 is examined, whatever grid was edited.
    oDataGridView1 = _DataGridView1.Item(0)
    With oDataGridView1
      If .Visible Then
        ' At most the first ten columns are scanned, fewer if the grid has fewer, so a summary tag
        ' on a later column is never run from here.
        For iLoop = 0 To 9
          If .ColumnCount <= iLoop Then Exit For
          sMark = .Columns(iLoop).HeaderCell.Tag
          If sMark <> "" And InStr(sMark, "=") > 0 Then
            'The substitution start position.
            iNo = InStr(sMark, "=")
            ' The tag is cut at "=". The next digit is the column to sum, and the rest are result
            ' codes, handled as in FormulaCheck.
            sMark = Mid(sMark, iNo)
            ' For a tag "1*2=3%05T06F#,0", the cut leaves "=3%05T06F#,0", so iNo becomes 3 and
            ' sMark becomes "%05T06F#,0".
            iNo = Mid(sMark, 2, 1)
            sMark = Mid(sMark, 3)
            iTotal = 0
            ' Non-numeric cells, such as empty ones or the new row, are skipped, so they add
            ' nothing to the total.
            For i = 0 To .RowCount - 1
              If IsNumeric(.Rows(i).Cells(iNo).Value) Then
                iTotal += CLng(.Rows(i).Cells(iNo).Value)
              End If
            Next i
            While sMark <> ""
              Select Case Mid(sMark, 1, 1) 'The DataGridView cell chek.
                Case "%" 'The TextBox "sTax" or iniFile check.
                  ' Text box indexes always take two digits, so "%05" selects text box 5 and the
                  ' next code starts at the fourth character.
                  iNo = Mid(sMark, 2, 2)
                  sMark = Mid(sMark, 4)
                  sValueStr = _TextBox1.Item(iNo).Text
                  If IsNumeric(sValueStr) Then
                    iRate = CInt(sValueStr)
                  Else
                    ' The fallback order is the rate text box, then the "Tax" key of the ini
                    ' file's "Tax" section, then 8.
                    sValueStr = oIni.IniFileRead("Tax", "Tax", "", sIniFile)
                    If IsNumeric(sValueStr) Then
                      iRate = CInt(sValueStr)
                    Else
                      iRate = 8
                    End If
                  End If
                Case "T" 'The total.
                  iNo = Mid(sMark, 2, 2)
                  sMark = Mid(sMark, 4)
                  ' "#,0" adds thousands separators and drops decimals, so 12345 shows as
                  ' "12,345".
                  _TextBox1.Item(iNo).Text = Format(iTotal, "#,0")
                Case "N" 'The net amount.
                  iNo = Mid(sMark, 2, 2)
                  sMark = Mid(sMark, 4)
                  ' If no "%" code comes first, iRate is still 0, so N shows the total unchanged,
                  ' S shows 0 and G shows the total.
                  _TextBox1.Item(iNo).Text = Format(Math.Floor(iTotal * 100 / (100 + iRate)), "#,0")
                Case "S" 'The tax.
                  iNo = Mid(sMark, 2, 2)
                  sMark = Mid(sMark, 4)
                  ' The rate is a whole percent: 10,000 at 8 gives 10000 * 8 * 0.01 = 800.
                  _TextBox1.Item(iNo).Text = Format((iTotal * iRate) * 0.01, "#,0")
                Case "G" 'The gross amount.
                  iNo = Mid(sMark, 2, 2)
                  sMark = Mid(sMark, 4)
                  ' Gross adds the rate on top: 10,000 at 8 gives 10000 * 1.08 = 10,800.
                  _TextBox1.Item(iNo).Text = Format(iTotal * (iRate * 0.01 + 1), "#,0")

                Case "F"
                  ' "F" ends the summary codes; the format string after it is used by the cell
                  ' handlers, not here.
                  Exit While

              End Select
            End While
          End If
        Next
      End If
    End With
    oDataGridView1 = Nothing
  End Sub

  Private Sub DataGridView1_0_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1_0.CellEnter
    ' Each grid's handler passes its own index, so one routine serves both grids.
    Call DataGridView1CellEnter(0, e.RowIndex, e.ColumnIndex)
  End Sub
  Private Sub DataGridView1_1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1_1.CellEnter
    Call DataGridView1CellEnter(1, e.RowIndex, e.ColumnIndex)
  End Sub
  Private Sub DataGridView1CellEnter(ByVal iDataGridView1 As Integer, ByVal iRowIndex As Integer, ByVal iColumnIndex As Integer)
    Dim sValueBuf As String
    Dim sMark As String

    Dim oDataGridView1 As System.Windows.Forms.DataGridView
    oDataGridView1 = _DataGridView1.Item(iDataGridView1)
    ' A tag without "F" leaves the value untouched; only the highlight and IME mode below are set.
    sMark = oDataGridView1.Columns(iColumnIndex).HeaderCell.Tag
    If InStr(sMark, "F") <> 0 Then
      sValueBuf = oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).Value
      If IsNumeric(sValueBuf) And Not oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).ReadOnly Then
        ' Thousands separators are removed while the cell is being edited, so "12,345" becomes
        ' "12345"; the leave handler puts them back. Read-only cells keep their formatted text.
        oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).Value = Replace(sValueBuf, ",", "")
      End If
    End If
    'Set the Row color.
    oDataGridView1.CurrentCell.Style.BackColor = Color.Yellow
    ' Selection colour matches the back colour, so the cell stays yellow while selected; the leave
    ' handler sets both back to white.
    oDataGridView1.CurrentCell.Style.SelectionBackColor = Color.Yellow
    'Set the ImeMode for the cell.
    If oDataGridView1.ColumnHeadersVisible Then
      ' A header text ending in a space marks a column that takes Japanese input, so the IME is
      ' switched on for it and off for other columns.
      If Microsoft.VisualBasic.Right(oDataGridView1.Columns(iColumnIndex).HeaderText, 1) = " " Then
        oDataGridView1.ImeMode = Windows.Forms.ImeMode.Hiragana
      Else
        oDataGridView1.ImeMode = Windows.Forms.ImeMode.Disable
      End If
    Else
      ' With column headers hidden there is no header text to test, so every cell allows Hiragana
      ' input.
      oDataGridView1.ImeMode = Windows.Forms.ImeMode.Hiragana
    End If

    oDataGridView1 = Nothing
  End Sub

  ' A click gives the grid the focus, which Mono does not give back after a message box.
  Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1_0.Click, DataGridView1_1.Click
    ' sender is typed Object, so Focus is resolved at run time on whichever grid was clicked.
    sender.Focus()
  End Sub

  Public Sub DataGridView1_0_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1_0.CellLeave
    Call DataGridView1CellLeave(0, e.RowIndex, e.ColumnIndex)
  End Sub
  Public Sub DataGridView1_1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1_1.CellLeave
    Call DataGridView1CellLeave(1, e.RowIndex, e.ColumnIndex)
  End Sub
  Private Sub DataGridView1CellLeave(ByVal iDataGridView1 As Integer, ByVal iRowIndex As Integer, ByVal iColumnIndex As Integer)
    Dim sValueBuf As String
    Dim sMark As String

    Dim oDataGridView1 As System.Windows.Forms.DataGridView
    oDataGridView1 = _DataGridView1.Item(iDataGridView1)

    sMark = oDataGridView1.Columns(iColumnIndex).HeaderCell.Tag
    'The field change the standard format.
    If InStr(sMark, "F") <> 0 Then
      sValueBuf = oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).Value
      If IsNumeric(sValueBuf) And Not oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).ReadOnly Then
        ' The format is the text after the first "F" in the tag; with "...F#,0" the value 12345
        ' becomes "12,345". CLng drops any decimal part before formatting.
        oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).Value = Format(CLng(sValueBuf), Mid(sMark, (InStr(sMark, "F") + 1)))
      End If
    End If
    'Clear the Row Color and CLear the Selected Cell.
    oDataGridView1.CurrentCell.Style.BackColor = Color.White
    oDataGridView1.CurrentCell.Style.SelectionBackColor = Color.White

    oDataGridView1 = Nothing
  End Sub

  Private Sub DataGridView1_0_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1_0.CellEndEdit
    ' Only grid 0's end-of-edit is wired to the formula code here.
    Call FormulaCheck(0, e.RowIndex, e.ColumnIndex)
  End Sub
  ''' <summary>
  ''' Reads the formula from the tag of the column just edited. The tag's first character names the
  ''' source column, "*k" multiplies by column k, and "=k" writes the product to column k. The
  ''' remaining codes fill the summary text boxes as in InputCheck, and a closing "F" reformats the
  ''' edited cell.
  ''' </summary>
  Private Sub FormulaCheck(ByVal iDataGridView1 As Integer, ByVal iRowIndex As Integer, ByVal iColumnIndex As Integer)
    Dim oIni As New IniFile
    Dim sIniFile As String
    sIniFile = sAppPath & "\" & sAppExe & ".ini"

    Dim iTotal As Long
    Dim iRate As Long

    Dim sValueStr As String
    Dim sValueChk As String
    Dim sValueBuf As String
    Dim sMark As String
    Dim iNo As Integer
    Dim i As Integer

    Dim oDataGridView1 As System.Windows.Forms.DataGridView
    oDataGridView1 = _DataGridView1.Item(iDataGridView1)

    sMark = oDataGridView1.Columns(iColumnIndex).HeaderCell.Tag
    ' Columns whose tag has no "=" carry no formula, and editing them changes nothing here.
    If sMark <> "" And InStr(sMark, "=") > 0 Then
      'The substitution start position and value.
      iNo = Mid(sMark, 1, 1)
      sMark = Mid(sMark, 2)
      ' A non-numeric source leaves the buffer empty, and an empty buffer stays empty through
      ' every multiplication, so the target cell is cleared.
      sValueStr = oDataGridView1.Rows(iRowIndex).Cells(iNo).Value
      If IsNumeric(sValueStr) Then
        sValueBuf = sValueStr
      Else
        sValueBuf = ""
      End If
      'Calculate all rate.
      While sMark <> ""
        Select Case Mid(sMark, 1, 1)
          Case "*" 'multiplication calculation.
            iNo = Mid(sMark, 2, 1) 'Calculated the position.
            sMark = Mid(sMark, 3)
            sValueStr = oDataGridView1.Rows(iRowIndex).Cells(iNo).Value
            If IsNumeric(sValueStr) Then
              If sValueBuf <> "" Then
                ' With cells 3 and 1200, the buffer goes from "3" to 3600; the product is stored
                ' back as a string for the next step.
                sValueBuf = CLng(sValueBuf) * CLng(sValueStr) 'Calculated the value.
              End If
            Else
              ' Any non-numeric factor clears the result, even if earlier factors were numbers.
              sValueBuf = ""
            End If
          Case "=" 'Substitution of the value.
            iNo = Mid(sMark, 2, 1) 'Calculated the position.
            sMark = Mid(sMark, 3)
            If IsNumeric(sValueBuf) Then
              ' Only "*" and "=" are read in this loop; "=" writes the result and ends it, leaving
              ' the rest of the tag for the summary codes below.
              oDataGridView1.Rows(iRowIndex).Cells(iNo).Value = CLng(sValueBuf)
            Else
              oDataGridView1.Rows(iRowIndex).Cells(iNo).Value = ""
            End If
            Exit While
        End Select
      End While

      ' iNo now holds the target column from "=", so the total is that column summed over every
      ' row, not just the edited one.
      iTotal = 0
      For i = 0 To oDataGridView1.RowCount - 1
        If IsNumeric(oDataGridView1.Rows(i).Cells(iNo).Value) Then
          iTotal += CLng(oDataGridView1.Rows(i).Cells(iNo).Value)
        End If
      Next i

      ' Each code removes its own characters from sMark. "%" must come before N, S and G, because
      ' iRate starts at 0 and those codes read it.
      While sMark <> ""
        Select Case Mid(sMark, 1, 1) 'The DataGridView cell chek.
          Case "%" 'The TextBox "sTax" or iniFile check.
            ' Text box indexes always take two digits here as well, so "%05" selects text box 5.
            iNo = Mid(sMark, 2, 2)
            sMark = Mid(sMark, 4)
            sValueStr = _TextBox1.Item(iNo).Text
            If IsNumeric(sValueStr) Then
              iRate = CInt(sValueStr)
            Else
              sValueStr = oIni.IniFileRead("Tax", "Tax", "", sIniFile)
              If IsNumeric(sValueStr) Then
                iRate = CInt(sValueStr)
              Else
                iRate = 8
              End If
            End If
          Case "T" 'The total.
            iNo = Mid(sMark, 2, 2)
            sMark = Mid(sMark, 4)
            _TextBox1.Item(iNo).Text = Format(iTotal, "#,0")
          Case "N" 'The net amount.
            iNo = Mid(sMark, 2, 2)
            sMark = Mid(sMark, 4)
            ' N treats the total as including the rate: 10,800 at 8 gives floor(1080000 / 108) =
            ' 10,000.
            _TextBox1.Item(iNo).Text = Format(Math.Floor(iTotal * 100 / (100 + iRate)), "#,0")
          Case "S" 'The tax.
            iNo = Mid(sMark, 2, 2)
            sMark = Mid(sMark, 4)
            ' Same whole-percent rule as in InputCheck: 10,000 at 8 gives 800.
            _TextBox1.Item(iNo).Text = Format((iTotal * iRate) * 0.01, "#,0")
          Case "G" 'The gross amount.
            iNo = Mid(sMark, 2, 2)
            sMark = Mid(sMark, 4)
            _TextBox1.Item(iNo).Text = Format(iTotal * (iRate * 0.01 + 1), "#,0")

          Case "F"
            ' Reformats the edited cell with the format after "F", so a value typed as "12345"
            ' shows as "12,345" once the edit ends.
            sValueChk = oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).Value
            If IsNumeric(sValueChk) And Not oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).ReadOnly Then
              oDataGridView1.Rows(iRowIndex).Cells(iColumnIndex).Value = Format(CLng(sValueChk), Mid(sMark, (InStr(sMark, "F") + 1)))
            End If
            ' "F" ends the loop, so codes written after the format string are never read.
            Exit While

        End Select
      End While
    End If
    oDataGridView1 = Nothing
  End Sub

  Private Sub DataGridView1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1_0.KeyDown
    ' Only Shift with Up, Down or Delete is handled; every other key goes to the grid's normal
    ' handling.
    If e.Shift And (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Delete) Then
      Dim iRow As Integer
      Dim sMark As String
      Dim sValue() As String
      Dim iLoop As Integer
      Dim iCol As Integer
      Dim oDataGridView1 As System.Windows.Forms.DataGridView

      oDataGridView1 = _DataGridView1.Item(0)
      ' -1 means no current row was found, and the routine then stops before acting.
      iRow = -1
      ' One slot per column holds the current row's values as strings, so they survive being
      ' overwritten during the swap.
      ReDim sValue(oDataGridView1.ColumnCount - 1)
      For iLoop = 0 To oDataGridView1.RowCount - 1
        ' The current row is the current cell's row when its column 0 cell is selected. With
        ' FullRowSelect that is any current row, and with CellSelect only when column 0 is current.
        ' With no such row, nothing happens.
        If oDataGridView1.Rows(iLoop).Cells(0).Selected And iLoop = oDataGridView1.CurrentCellAddress.Y Then
          iRow = iLoop
          For iCol = 0 To oDataGridView1.ColumnCount - 1
            sValue(iCol) = CStr(oDataGridView1.Rows(iRow).Cells(iCol).Value)
          Next iCol
          Exit For
        End If
      Next iLoop
      If iRow = -1 Then Exit Sub

      Select Case e.KeyCode
        Case Keys.Down 'Row move down.
          ' Moving down needs a following row that is not the new entry row; AndAlso keeps
          ' Rows(iRow + 1) from being read past the last row.
          If iRow < oDataGridView1.RowCount - 1 AndAlso Not oDataGridView1.Rows(iRow + 1).IsNewRow And e.Shift Then
            For iCol = 0 To oDataGridView1.ColumnCount - 1
              sMark = CStr(oDataGridView1.Columns(iCol).HeaderCell.Tag)
              ' "F" columns are reformatted after the swap with their tag's format, so both rows
              ' show separators; for example "1,200" and "300" end up as "300" and "1,200", each
              ' formatted. Non-numeric values move unchanged.
              If InStr(sMark, "F") <> 0 Then
                If IsNumeric(oDataGridView1.Rows(iRow + 1).Cells(iCol).Value) Then
                  oDataGridView1.Rows(iRow).Cells(iCol).Value = Format(CLng(oDataGridView1.Rows(iRow + 1).Cells(iCol).Value), Mid(sMark, InStr(sMark, "F") + 1))
                Else
                  oDataGridView1.Rows(iRow).Cells(iCol).Value = oDataGridView1.Rows(iRow + 1).Cells(iCol).Value
                End If
                If IsNumeric(sValue(iCol)) Then
                  oDataGridView1.Rows(iRow + 1).Cells(iCol).Value = Format(CLng(sValue(iCol)), Mid(sMark, InStr(sMark, "F") + 1))
                Else
                  oDataGridView1.Rows(iRow + 1).Cells(iCol).Value = sValue(iCol)
                End If
              Else
                ' Columns without "F" swap their raw values, the saved side as a string.
                oDataGridView1.Rows(iRow).Cells(iCol).Value = oDataGridView1.Rows(iRow + 1).Cells(iCol).Value
                oDataGridView1.Rows(iRow + 1).Cells(iCol).Value = sValue(iCol)
              End If
            Next iCol
          End If
        Case Keys.Up   'Row move up.
          ' Moving up needs a row above, and the new entry row cannot be moved up.
          If iRow > 0 And Not oDataGridView1.Rows(iRow).IsNewRow And e.Shift Then
            For iCol = 0 To oDataGridView1.ColumnCount - 1
              sMark = CStr(oDataGridView1.Columns(iCol).HeaderCell.Tag)
              If InStr(sMark, "F") <> 0 Then
                If IsNumeric(oDataGridView1.Rows(iRow - 1).Cells(iCol).Value) Then
                  oDataGridView1.Rows(iRow).Cells(iCol).Value = Format(CLng(oDataGridView1.Rows(iRow - 1).Cells(iCol).Value), Mid(sMark, InStr(sMark, "F") + 1))
                Else
                  oDataGridView1.Rows(iRow).Cells(iCol).Value = oDataGridView1.Rows(iRow - 1).Cells(iCol).Value
                End If
                If IsNumeric(sValue(iCol)) Then
                  oDataGridView1.Rows(iRow - 1).Cells(iCol).Value = Format(CLng(sValue(iCol)), Mid(sMark, InStr(sMark, "F") + 1))
                Else
                  oDataGridView1.Rows(iRow - 1).Cells(iCol).Value = sValue(iCol)
                End If
              Else
                oDataGridView1.Rows(iRow).Cells(iCol).Value = oDataGridView1.Rows(iRow - 1).Cells(iCol).Value
                oDataGridView1.Rows(iRow - 1).Cells(iCol).Value = sValue(iCol)
              End If
            Next iCol
          End If
        Case Keys.Delete 'The data row delete.
          ' The last row cannot be deleted; when adding rows is allowed, that is the new entry
          ' row.
          If iRow > -1 And iRow < oDataGridView1.RowCount - 1 And e.Shift Then
            ' Deletion waits for OK in a confirmation dialog; Cancel leaves the row in place.
            If MsgBox("削除します。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "") = MsgBoxResult.Ok Then
              oDataGridView1.Rows.RemoveAt(iRow)
              Exit Sub
            End If
          End If
      End Select

      oDataGridView1 = Nothing
    End If

  End Sub
  Private Sub DataGridView1_1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1_1.KeyDown
    ' Works as the grid 0 handler, except that values are swapped as stored and no "F" format is
    ' applied.
    If e.Shift And (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Delete) Then
      Dim iRow As Integer
      Dim sValue() As String
      Dim iLoop As Integer
      Dim iCol As Integer
      Dim oDataGridView1 As System.Windows.Forms.DataGridView

      oDataGridView1 = _DataGridView1.Item(1)
      iRow = -1
      ReDim sValue(oDataGridView1.ColumnCount - 1)
      For iLoop = 0 To oDataGridView1.RowCount - 1
        If oDataGridView1.Rows(iLoop).Cells(0).Selected And iLoop = oDataGridView1.CurrentCellAddress.Y Then
          iRow = iLoop
          For iCol = 0 To oDataGridView1.ColumnCount - 1
            sValue(iCol) = CStr(oDataGridView1.Rows(iRow).Cells(iCol).Value)
          Next iCol
          Exit For
        End If
      Next iLoop
      If iRow = -1 Then Exit Sub

      Select Case e.KeyCode
        Case Keys.Down 'Row move down
          ' Same bounds as grid 0: no swap into the new entry row, or past the last row.
          If iRow < oDataGridView1.RowCount - 1 AndAlso Not oDataGridView1.Rows(iRow + 1).IsNewRow And e.Shift Then
            For iCol = 0 To oDataGridView1.ColumnCount - 1
              oDataGridView1.Rows(iRow).Cells(iCol).Value = oDataGridView1.Rows(iRow + 1).Cells(iCol).Value
              oDataGridView1.Rows(iRow + 1).Cells(iCol).Value = sValue(iCol)
            Next iCol
          End If
        Case Keys.Up   'Row move up
          If iRow > 0 And Not oDataGridView1.Rows(iRow).IsNewRow And e.Shift Then
            For iCol = 0 To oDataGridView1.ColumnCount - 1
              oDataGridView1.Rows(iRow).Cells(iCol).Value = oDataGridView1.Rows(iRow - 1).Cells(iCol).Value
              oDataGridView1.Rows(iRow - 1).Cells(iCol).Value = sValue(iCol)
            Next iCol
          End If
        Case Keys.Delete 'The data row delete.
          ' The last row is protected here too, and deletion needs OK in the dialog.
          If iRow > -1 And iRow < oDataGridView1.RowCount - 1 And e.Shift Then
            If MsgBox("削除します。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "") = MsgBoxResult.Ok Then
              oDataGridView1.Rows.RemoveAt(iRow)
              Exit Sub
            End If
          End If
      End Select

      oDataGridView1 = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Column 0 of iDataGrid holds grid-wide settings by row (0 column count, 1 to 5 flags, 6
  ''' selection mode). Columns 1 to 4 hold per-column settings indexed by column number, and
  ''' sDataGrid holds header text, tag and format. The same tables are read whatever iDataGridNo is,
  ''' so the layout applied is what they hold at the call.
  ''' </summary>
  Public Sub DataGridView1_set(ByVal iDataGridNo As Integer)
    Dim iLoop As Integer
    Dim oDataGridView1 As System.Windows.Forms.DataGridView

    oDataGridView1 = _DataGridView1.Item(iDataGridNo)
    oDataGridView1.BackgroundColor = Color.White
    oDataGridView1.Font = New Font("ＭＳ ゴシック", 9)
    oDataGridView1.AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells

    ' Clearing the current cell first lets its leave handling run while the old columns and their
    ' tags still exist.
    oDataGridView1.CurrentCell = Nothing
    oDataGridView1.Columns.Clear()
    ' Setting ColumnCount after the clear creates that many plain text columns, which the loop
    ' below then configures.
    oDataGridView1.ColumnCount = iDataGrid(0, 0)
    ' These settings come from integers, and any nonzero value is taken as True.
    oDataGridView1.RowHeadersVisible = iDataGrid(1, 0)
    oDataGridView1.RowHeadersWidth = 25
    oDataGridView1.RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    oDataGridView1.ColumnHeadersVisible = iDataGrid(2, 0)
    oDataGridView1.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    oDataGridView1.ColumnHeadersHeight = 25
    oDataGridView1.MultiSelect = iDataGrid(3, 0)
    oDataGridView1.AllowUserToAddRows = iDataGrid(4, 0)
    oDataGridView1.AllowUserToDeleteRows = iDataGrid(5, 0)
    oDataGridView1.AllowUserToOrderColumns = False
    oDataGridView1.AllowUserToResizeColumns = False
    oDataGridView1.AllowUserToResizeRows = False

    oDataGridView1.ReadOnly = False
    ' A value outside 0 to 4 matches no case and leaves the selection mode as it was.
    Select Case iDataGrid(6, 0)
      Case 0
        oDataGridView1.SelectionMode = Windows.Forms.DataGridViewSelectionMode.CellSelect
      Case 1
        oDataGridView1.SelectionMode = Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      Case 2
        oDataGridView1.SelectionMode = Windows.Forms.DataGridViewSelectionMode.FullColumnSelect
      Case 3
        oDataGridView1.SelectionMode = Windows.Forms.DataGridViewSelectionMode.RowHeaderSelect
      Case 4
        oDataGridView1.SelectionMode = Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
    End Select

    'Columns property change.
    For iLoop = 0 To iDataGrid(0, 0) - 1
      oDataGridView1.Columns(iLoop).HeaderText = sDataGrid(iLoop, 0)
      ' The tag stores the "F" format and formula codes that the cell handlers, FormulaCheck and
      ' InputCheck parse.
      oDataGridView1.Columns(iLoop).HeaderCell.Tag = sDataGrid(iLoop, 1)
      ' An empty format entry leaves the column's default display format unchanged.
      If sDataGrid(iLoop, 2) <> "" Then oDataGridView1.Columns(iLoop).DefaultCellStyle.Format = sDataGrid(iLoop, 2)
      oDataGridView1.Columns(iLoop).ReadOnly = iDataGrid(iLoop, 1)
      oDataGridView1.Columns(iLoop).Width = iDataGrid(iLoop, 2)
      ' Alignments are stored as integers and taken as DataGridViewContentAlignment values.
      oDataGridView1.Columns(iLoop).HeaderCell.Style.Alignment = iDataGrid(iLoop, 3)
      oDataGridView1.Columns(iLoop).DefaultCellStyle.Alignment = iDataGrid(iLoop, 4)
      oDataGridView1.Columns(iLoop).DefaultCellStyle.ForeColor = Color.Black
      oDataGridView1.Columns(iLoop).DefaultCellStyle.BackColor = Color.White
      oDataGridView1.Columns(iLoop).DefaultCellStyle.SelectionForeColor = Color.Black
      ' White selection colours keep selected cells plain, so the only highlight is the yellow set
      ' on entering a cell.
      oDataGridView1.Columns(iLoop).DefaultCellStyle.SelectionBackColor = Color.White
      ' Sorting is turned off so rows stay in the order that the row-moving keys set.
      oDataGridView1.Columns(iLoop).SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Next iLoop

    oDataGridView1 = Nothing
  End Sub

End Class
