' Lays out one shared form for two program variants, chosen by the executable name in sAppExe, and
' also writes a print text file and a stamp image. SetSelect is the entry point. It reads the
' Lines setting from the ini file named after the executable, may call the variant's Menu routine
' to prepare Form0 and the menu bar, and then may call the variant's Set routine to position and
' caption the control arrays. Each Set routine first resets every button, label, text box and grid
' to a common baseline, then shows only the ones it uses, so switching variants leaves no stale
' layout. Grids are built through DataGridView1_set, which works from the class-level arrays
' sDataGrid and iDataGrid, so those arrays must be refilled right before each call.
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites the print text file in the application folder with sPrintText, then renders a 100
    ''' by 100 PNG of a red 印 on a transparent background to stamp.png in the same folder; both
    ''' files are replaced on every call.
    ''' </summary>
    Private Sub PrintTextMake(ByVal sPrintText As String)

        ' False for the append flag truncates any existing file, and the Japanese text is written
        ' as Shift_JIS bytes rather than UTF-8.
        Dim sw As New IO.StreamWriter(sAppPath & "\" & sPrintTxt, False, System.Text.Encoding.GetEncoding("shift_jis"))
        sw.WriteLine(sPrintText)
        sw.Close()

        ' A pen 100 pixels wide, stroked along the 100 by 100 rectangle, spreads 50 pixels to each
        ' side of every edge, so this one stroke paints the whole canvas white and gives a uniform
        ' colour to key out later.
        Dim pen As New Pen(Color.White, 100)
        Dim font As New Font("ＭＳ ゴシック", 48, FontStyle.Bold)

        Dim canvas As New Bitmap(100, 100)

        Dim g As Graphics = Graphics.FromImage(canvas)

        g.DrawRectangle(pen, 0, 0, 100, 100)

        ' The red brush keeps the glyph's pixels different from the white background, so
        ' MakeTransparent below leaves them opaque; anything drawn past 100 pixels is clipped.
        g.DrawString("印", font, Brushes.Red, 10, 20)

        ' Only pixels exactly equal to white become transparent; a pixel blended between red and
        ' white keeps its colour.
        canvas.MakeTransparent(Color.White)

        ' Saving as PNG keeps the alpha channel created by MakeTransparent; a format without alpha
        ' would lose the transparency.
        canvas.Save(sAppPath & "\" & "stamp.png", ImageFormat.Png)

        ' The Graphics is released before the bitmap it draws on, and the pen and font are freed
        ' here rather than left to finalization.
        g.Dispose()
        pen.Dispose()
        font.Dispose()
        canvas.Dispose()

    End Sub

    ''' <summary>
    ''' Runs up to two stages for the variant named by sAppExe. iMenuStart is tested as a Boolean,
    ''' so any nonzero value runs the menu stage, and only zero or above runs the layout stage.
    ''' Traced: 1 runs the menu, which shows Form0, then lays out unless iExit is set; -1 rebuilds
    ''' the menu without the dialog and skips layout; 0 skips the menu and only lays out. An sAppExe
    ''' that matches neither case does nothing.
    ''' </summary>
    Public Sub SetSelect(ByVal iMenuStart As Integer)

        Dim objIniFile As New IniFile
        Dim sIniFile As String
        Dim sString As String

        ' The ini file sits in the application folder and shares the executable's name, e.g.
        ' ValroTec.ini for the ValroTec variant.
        sIniFile = sAppPath & "\" & sAppExe & ".ini"

        Select Case sAppExe

            Case "ValroTec"
                ' A missing or non-numeric Lines entry is replaced by 24 and written back, so the
                ' next start reads a valid value; iLines is assigned on every path through this
                ' branch.
                sString = objIniFile.IniFileRead("Profile", "Lines", "", sIniFile)
                If Not IsNumeric(sString) Then
                    sString = "24"
                    objIniFile.IniFileWrite("Profile", "Lines", sString, sIniFile)
                End If
                ' IsNumeric also accepts decimals, which CInt rounds, e.g. 24.6 becomes 25.
                iLines = CInt(sString)

                If iMenuStart Then
                    Call Menu101(iMenuStart)
                    ' When iExit is set, no layout is applied and the form stays hidden as Menu101
                    ' left it; iLines has already been updated by then.
                    If iExit Then
                        'Form0から戻る
                        Exit Sub
                    End If
                End If

                ' Skipping Set101 for -1 keeps the current layout and whatever the user typed,
                ' since Set101 empties every text box.
                If iMenuStart > -1 Then
                    Call Set101()
                End If


            Case "RenreTix111"
                ' Same pattern as the ValroTec branch, with 7 as the default and written-back line
                ' count.
                sString = objIniFile.IniFileRead("Profile", "Lines", "", sIniFile)
                If Not IsNumeric(sString) Then
                    sString = "7"
                    objIniFile.IniFileWrite("Profile", "Lines", sString, sIniFile)
                End If
                iLines = CInt(sString)

                If iMenuStart Then
                    Call Menu111(iMenuStart)
                    If iExit Then
                        'Form0から戻る
                        Exit Sub
                    End If
                End If

                If iMenuStart > -1 Then
                    Call Set111()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Lays out the estimate screen. It sizes the form, stacks the buttons, captions fourteen
    ''' labels, configures twelve text boxes (the last three read-only) and builds three grids. Each
    ''' control array is reset in a loop and then adjusted by index, so each index's caption,
    ''' position and role are fixed here. Label_Key and Label_Tax record which text box indices hold
    ''' the key number and the tax rate.
    ''' </summary>
    Private Sub Set101()

        Dim objIniFile As New IniFile
        Dim sIniFile As String
        Dim sString As String

        Dim iStep As Integer

        sIniFile = sAppPath & "\" & sAppExe & ".ini"

        Me.Width = 706
        Me.Height = 579

        '外点線
        GroupBox1.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        GroupBox1.Top = 30
        GroupBox1.Left = 20
        GroupBox1.Height = 500
        GroupBox1.Width = 660
        GroupBox1.Visible = True

        '見積の日付
        DateTimePicker1.Top = 115
        DateTimePicker1.Left = 440
        DateTimePicker1.TabIndex = 10
        DateTimePicker1.Visible = True

        '----------------------------------------------------------------------------------------
        'ボタン
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _Button1.Count - 1
            ' Each button is 30 high and set 40 apart from Top 15: index 0 at 15, 1 at 55, 2 at
            ' 95, leaving a 10 pixel gap. TabIndex starts at 7, after text boxes 0 to 6.
            _Button1.Item(iStep).Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold, GraphicsUnit.Point)
            _Button1.Item(iStep).Top = 15 + 40 * iStep
            _Button1.Item(iStep).Left = 550
            _Button1.Item(iStep).Height = 30
            _Button1.Item(iStep).Width = 80
            _Button1.Item(iStep).TabIndex = 7 + iStep
            _Button1.Item(iStep).Visible = True
        Next

        '----------------------------------------------------------------------------------------
        'ラベル
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _Label1.Count - 1
            ' All labels are reset and hidden first, so any label index not set below stays hidden
            ' even if an earlier layout showed it.
            _Label1.Item(iStep).BorderStyle = BorderStyle.None
            _Label1.Item(iStep).Font = New Font("ＭＳ Ｐゴシック", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
            _Label1.Item(iStep).Left = 5
            _Label1.Item(iStep).Height = 20
            _Label1.Item(iStep).Width = 55
            _Label1.Item(iStep).TextAlign = ContentAlignment.MiddleRight
            _Label1.Item(iStep).Visible = False
        Next

        iStep = 0
        ' Left-column labels keep Left 5 and width 55, ending at 60 where the text boxes begin,
        ' and each shares the Top of its text box.
        _Label1.Item(iStep).Top = 30
        _Label1.Item(iStep).Text = "見積先"
        _Label1.Item(iStep).Visible = True

        iStep = 1
        _Label1.Item(iStep).Top = 80
        _Label1.Item(iStep).Text = "件名"
        _Label1.Item(iStep).Visible = True

        iStep = 2
        _Label1.Item(iStep).Top = 120
        _Label1.Item(iStep).Text = "受渡期日"
        _Label1.Item(iStep).Visible = True

        iStep = 3
        _Label1.Item(iStep).Top = 145
        _Label1.Item(iStep).Text = "受渡場所"
        _Label1.Item(iStep).Visible = True

        iStep = 4
        _Label1.Item(iStep).Top = 170
        _Label1.Item(iStep).Text = "取引方法"
        _Label1.Item(iStep).Visible = True

        iStep = 5
        _Label1.Item(iStep).Top = 195
        _Label1.Item(iStep).Text = "有効期限"
        _Label1.Item(iStep).Visible = True

        iStep = 6
        _Label1.Item(iStep).Top = 220
        _Label1.Item(iStep).Text = "金額"
        _Label1.Item(iStep).Visible = True

        iStep = 7
        _Label1.Item(iStep).Top = 90
        ' This label ends at 430 plus 55, which is 485, just before the key box at 490.
        _Label1.Item(iStep).Left = 430
        _Label1.Item(iStep).Text = "見積No."
        _Label1.Item(iStep).Visible = True

        iStep = 8
        _Label1.Item(iStep).Top = 145
        ' Width 110 from Left 410 ends at 520, the Left of text boxes 8 to 11.
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "消費税率(%)"
        _Label1.Item(iStep).Visible = True

        iStep = 9
        _Label1.Item(iStep).Top = 170
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "詳細合計"
        _Label1.Item(iStep).Visible = True

        iStep = 10
        _Label1.Item(iStep).Top = 195
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "詳細合計の税抜"
        _Label1.Item(iStep).Visible = True

        iStep = 11
        _Label1.Item(iStep).Top = 220
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "詳細合計の消費税"
        _Label1.Item(iStep).Visible = True

        iStep = 12
        ' The detail and remarks labels sit at 245 and 415, the same Tops as grids 0 and 1.
        _Label1.Item(iStep).Top = 245
        _Label1.Item(iStep).Text = "詳細"
        _Label1.Item(iStep).Visible = True

        iStep = 13
        _Label1.Item(iStep).Top = 415
        _Label1.Item(iStep).Text = "備考"
        _Label1.Item(iStep).Visible = True

        '----------------------------------------------------------------------------------------
        'テキスト
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _TextBox1.Count - 1
            ' Every text box is reset to an empty, editable, single-line, hidden box with hiragana
            ' input, so calling this routine again also clears what the user entered.
            _TextBox1.Item(iStep).BorderStyle = BorderStyle.Fixed3D
            _TextBox1.Item(iStep).BackColor = Color.White
            _TextBox1.Item(iStep).Font = New Font("ＭＳ ゴシック", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
            _TextBox1.Item(iStep).ImeMode = ImeMode.Hiragana
            _TextBox1.Item(iStep).Left = 60
            _TextBox1.Item(iStep).Height = 20
            _TextBox1.Item(iStep).Width = 300
            _TextBox1.Item(iStep).MaxLength = 100
            _TextBox1.Item(iStep).Multiline = False
            _TextBox1.Item(iStep).ReadOnly = False
            _TextBox1.Item(iStep).ScrollBars = ScrollBars.None
            _TextBox1.Item(iStep).Text = ""
            _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Left
            _TextBox1.Item(iStep).Visible = False
        Next

        '見積先
        iStep = 0
        ' The recipient box is multiline with a vertical scrollbar, spanning 30 to 75, which
        ' leaves 5 pixels before the subject box at 80.
        _TextBox1.Item(iStep).Top = 30
        _TextBox1.Item(iStep).Height = 45
        _TextBox1.Item(iStep).Multiline = True
        _TextBox1.Item(iStep).ScrollBars = ScrollBars.Vertical
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        '件名
        iStep = 1
        _TextBox1.Item(iStep).Top = 80
        _TextBox1.Item(iStep).Height = 35
        _TextBox1.Item(iStep).Multiline = True
        _TextBox1.Item(iStep).ScrollBars = ScrollBars.Vertical
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        '受渡期時
        iStep = 2
        ' Single-line boxes 2 to 6 sit 25 apart at 120, 145, 170, 195 and 220, are 20 high each,
        ' and take a TabIndex equal to their index.
        _TextBox1.Item(iStep).Top = 120
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        iStep = 3
        _TextBox1.Item(iStep).Top = 145
        _TextBox1.Item(iStep).Visible = True
        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        iStep = 4
        _TextBox1.Item(iStep).Top = 170
        _TextBox1.Item(iStep).Visible = True
        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        iStep = 5
        _TextBox1.Item(iStep).Top = 195
        _TextBox1.Item(iStep).Visible = True
        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        iStep = 6
        _TextBox1.Item(iStep).Top = 220
        _TextBox1.Item(iStep).Visible = True
        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        '見積No.
        iStep = 7
        ' The estimate number box disables the IME for direct alphanumeric entry, gets TabIndex 9,
        ' and Label_Key receives the text 7, its index.
        _TextBox1.Item(iStep).ImeMode = ImeMode.Disable
        _TextBox1.Item(iStep).Top = 90
        _TextBox1.Item(iStep).Left = 490
        _TextBox1.Item(iStep).Width = 130
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 2

        'インデックス番号
        Label_Key.Text = CStr(iStep)

        '消費税の受入
        sString = objIniFile.IniFileRead("Tax", "Tax", "", sIniFile)
        ' A missing or non-numeric Tax entry falls back to 8 for display only; unlike Lines, this
        ' default is not written back to the ini file.
        If Not IsNumeric(sString) Then
            sString = "8"
        End If

        '消費税率(%)
        iStep = 8
        ' The rate box is right-aligned for numbers, gets TabIndex 11, and Label_Tax receives the
        ' text 8, its index.
        _TextBox1.Item(iStep).Top = 145
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).Text = sString
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 3

        'インデックス番号
        Label_Tax.Text = CStr(iStep)

        '詳細合計
        iStep = 9
        ' Boxes 9 to 11 are read-only with a WhiteSmoke background and right-aligned, at TabIndex
        ' 12 to 14 after the rate box.
        _TextBox1.Item(iStep).Top = 170
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).BackColor = Color.WhiteSmoke
        _TextBox1.Item(iStep).ReadOnly = True
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 3

        '詳細合計の税抜
        iStep = 10
        _TextBox1.Item(iStep).Top = 195
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).BackColor = Color.WhiteSmoke
        _TextBox1.Item(iStep).ReadOnly = True
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 3

        '詳細合計の消費税
        iStep = 11
        _TextBox1.Item(iStep).Top = 220
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).BackColor = Color.WhiteSmoke
        _TextBox1.Item(iStep).ReadOnly = True
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 3

        '----------------------------------------------------------------------------------------
        '表
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _DataGridView1.Count - 1
            ' Every grid is hidden and given TabIndex 15 onward by index; the grids shown below
            ' are then repositioned, and grid 2 overrides its TabIndex.
            _DataGridView1.Item(iStep).Font = New Font("ＭＳ ゴシック", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
            _DataGridView1.Item(iStep).Left = 60
            _DataGridView1.Item(iStep).Width = 580
            _DataGridView1.Item(iStep).TabIndex = iStep + 15
            _DataGridView1.Item(iStep).Visible = False
        Next

        '詳細
        iStep = 0
        ' The detail grid spans 245 to 411, just above the remarks label and grid at 415.
        _DataGridView1.Item(iStep).Top = 245
        _DataGridView1.Item(iStep).Height = 166
        _DataGridView1.Item(iStep).Visible = True

        ' sDataGrid and iDataGrid are class-level and rebuilt for each grid, so they must be
        ' filled completely before each DataGridView1_set call; the next grid's setup discards
        ' them.
        Erase sDataGrid
        ' Five entries, indexed 0 to 4, each with a caption at position 0 and two strings at
        ' positions 1 and 2; #,0 is the .NET numeric format that groups thousands and shows no
        ' decimals, e.g. 12345 as 12,345.
        ReDim sDataGrid(4, 2)
        '                                1          2          3
        '                       ----------------------------------------------------------------------------
        sDataGrid(0, 0) = "内容 " : sDataGrid(0, 1) = ""   : sDataGrid(0, 2) = ""
        sDataGrid(1, 0) = "数量" : sDataGrid(1, 1) = "1*3=4%08T09N10S11F#,0" : sDataGrid(1, 2) = "#,0"
        sDataGrid(2, 0) = "単位 " : sDataGrid(2, 1) = "" : sDataGrid(2, 2) = ""
        sDataGrid(3, 0) = "単価" : sDataGrid(3, 1) = "1*3=4%08T09N10S11F#,0" : sDataGrid(3, 2) = "#,0"
        sDataGrid(4, 0) = "金額" : sDataGrid(4, 1) = "F#,0" : sDataGrid(4, 2) = "#,0"

        Erase iDataGrid
        ' iDataGrid(0, 0) is 5, matching the five sDataGrid entries; iDataGrid(n, 1) to (n, 4)
        ' hold one value per entry n, and the iDataGrid(n, 2) values total 560 against a grid
        ' width of 580.
        ReDim iDataGrid(6, 4)
        iDataGrid(0, 0) = 5 : iDataGrid(1, 0) = 0 : iDataGrid(2, 0) = 1 : iDataGrid(3, 0) = 0 : iDataGrid(4, 0) = 1 : iDataGrid(5, 0) = 1 : iDataGrid(6, 0) = 0
        iDataGrid(0, 1) = 0 : iDataGrid(1, 1) = 0 : iDataGrid(2, 1) = 0 : iDataGrid(3, 1) = 0 : iDataGrid(4, 1) = 1
        iDataGrid(0, 2) = 280 : iDataGrid(1, 2) = 40 : iDataGrid(2, 2) = 40 : iDataGrid(3, 2) = 100 : iDataGrid(4, 2) = 100
        iDataGrid(0, 3) = 32 : iDataGrid(1, 3) = 32 : iDataGrid(2, 3) = 32 : iDataGrid(3, 3) = 32 : iDataGrid(4, 3) = 32
        iDataGrid(0, 4) = 16 : iDataGrid(1, 4) = 64 : iDataGrid(2, 4) = 32 : iDataGrid(3, 4) = 64 : iDataGrid(4, 4) = 64
        ' iStep is still 0, so DataGridView1_set receives the index of the grid just positioned.
        Call DataGridView1_set(iStep)

        '備考
        iStep = 1
        _DataGridView1.Item(iStep).Top = 415
        _DataGridView1.Item(iStep).Height = 62
        _DataGridView1.Item(iStep).Visible = True

        Erase sDataGrid
        ' The remarks grid has a single entry with a blank caption, and its one iDataGrid(0, 2)
        ' value is 560, the same total as the detail grid.
        ReDim sDataGrid(0, 2)
        '                                1          2          3
        '                       ----------------------------------------------------------------------------
        sDataGrid(0, 0) = " " : sDataGrid(0, 1) = "" : sDataGrid(0, 2) = ""

        Erase iDataGrid
        ReDim iDataGrid(6, 4)
        iDataGrid(0, 0) = 1 : iDataGrid(1, 0) = 0 : iDataGrid(2, 0) = 0 : iDataGrid(3, 0) = 0 : iDataGrid(4, 0) = 1 : iDataGrid(5, 0) = 1 : iDataGrid(6, 0) = 0
        iDataGrid(0, 1) = 0
        iDataGrid(0, 2) = 560
        iDataGrid(0, 3) = 32
        iDataGrid(0, 4) = 16
        Call DataGridView1_set(iStep)

        iStep = 2
        ' Grid 2 covers most of the form at Top 50 and Left 20, with TabIndex 4 instead of the 17
        ' the loop gave it.
        _DataGridView1.Item(iStep).Top = 50
        _DataGridView1.Item(iStep).Left = 20
        _DataGridView1.Item(iStep).Width = 710
        _DataGridView1.Item(iStep).Height = 426
        _DataGridView1.Item(iStep).TabIndex = 4
        _DataGridView1.Item(iStep).Visible = True

        Erase sDataGrid
        ReDim sDataGrid(4, 2)
        '                                1          2          3
        '                       ----------------------------------------------------------------------------
        sDataGrid(0, 0) = "日付 " : sDataGrid(0, 1) = "-1" : sDataGrid(0, 2) = ""
        ' Position 1 of each entry holds a number matching a text box index set above: 7 for the
        ' estimate number, 0 for the recipient, 1 for the subject and 6 for the amount; the date
        ' has -1, since it has no text box.
        sDataGrid(1, 0) = "見積No. " : sDataGrid(1, 1) = "7" : sDataGrid(1, 2) = ""
        sDataGrid(2, 0) = "見積先" : sDataGrid(2, 1) = "0" : sDataGrid(2, 2) = ""
        sDataGrid(3, 0) = "件名 " : sDataGrid(3, 1) = "1" : sDataGrid(3, 2) = ""
        sDataGrid(4, 0) = "金額" : sDataGrid(4, 1) = "6" : sDataGrid(4, 2) = "#,0"

        Erase iDataGrid
        ReDim iDataGrid(6, 4)
        ' iDataGrid(0, 0) is again 5 for the five entries, while the rest of column 0 and every
        ' iDataGrid(n, 1) value differ from the detail grid's.
        iDataGrid(0, 0) = 5 : iDataGrid(1, 0) = 0 : iDataGrid(2, 0) = 1 : iDataGrid(3, 0) = 0 : iDataGrid(4, 0) = 0 : iDataGrid(5, 0) = 0 : iDataGrid(6, 0) = 1
        iDataGrid(0, 1) = 1 : iDataGrid(1, 1) = 1 : iDataGrid(2, 1) = 1 : iDataGrid(3, 1) = 1 : iDataGrid(4, 1) = 1
        iDataGrid(0, 2) = 80 : iDataGrid(1, 2) = 80 : iDataGrid(2, 2) = 200 : iDataGrid(3, 2) = 200 : iDataGrid(4, 2) = 140
        iDataGrid(0, 3) = 32 : iDataGrid(1, 3) = 32 : iDataGrid(2, 3) = 32 : iDataGrid(3, 3) = 32 : iDataGrid(4, 3) = 32
        iDataGrid(0, 4) = 16 : iDataGrid(1, 4) = 16 : iDataGrid(2, 4) = 16 : iDataGrid(3, 4) = 16 : iDataGrid(4, 4) = 16
        Call DataGridView1_set(iStep)

    End Sub

    ''' <summary>
    ''' Sets captions on Form0, Form9 and Form2 for the estimate variant, shows Form0 modally when
    ''' asked, then rebuilds this form's File menu. Me is hidden first, so only Form0 is visible
    ''' while it is open, and nothing here shows Me again. Only i = 1 opens the dialog, and
    ''' ShowDialog blocks until Form0 closes, so the menu is rebuilt after the user returns.
    ''' </summary>
    Private Sub Menu101(ByVal i As Integer)

        Me.Visible = False
        Form0.Button0_0.Visible = True
        ' Button0_1 is hidden with empty text, while Button0_2 stays visible and is moved to Top
        ' 175.
        Form0.Button0_1.Visible = False
        Form0.Button0_2.Visible = True
        Form0.Button0_2.Top = 175
        Form0.Button0_0.Text = "見積書の作成"
        Form0.Button0_1.Text = ""
        Form0.Button0_2.Text = "作成者の登録"
        Form9.GroupBox9.Text = "作成者の登録"
        Form2.Text = "見積一覧表"
        If i = 1 Then
            Form0.ShowDialog()
        End If

        ' Clearing first stops repeated calls from stacking duplicate File menus.
        MenuStrip1.Items.Clear()
        Dim objMenuFile As New ToolStripMenuItem
        objMenuFile.Text = "ファイル(&F)"
        ' Each entry's click handler is bound with AddressOf, and the letter after & is its access
        ' key. In the last entry, relaxed delegate conversion lets the form's parameterless Close
        ' serve as a handler.
        objMenuFile.DropDownItems.Add("見積一覧表(&F)", Nothing, AddressOf TextFound)
        objMenuFile.DropDownItems.Add("印刷プレビュー(&P)", Nothing, AddressOf PrintView)
        objMenuFile.DropDownItems.Add("入力クリア(&C)", Nothing, AddressOf TextClear)
        objMenuFile.DropDownItems.Add("見積サンプル(&S)", Nothing, AddressOf Sample)
        objMenuFile.DropDownItems.Add("メニューに戻る(&M)", Nothing, AddressOf Close)
        MenuStrip1.Items.Add(objMenuFile)

    End Sub

    ''' <summary>
    ''' Lays out the delivery screen with the same reset-then-adjust scheme as Set101 but fewer
    ''' controls: seven labels, six text boxes and two grids, on a form 100 pixels shorter. Here
    ''' text box 0 is the key and text box 2 is the tax rate, as recorded in Label_Key and
    ''' Label_Tax.
    ''' </summary>
    Private Sub Set111()

        Dim objIniFile As New IniFile
        Dim sIniFile As String
        Dim sString As String

        Dim iStep As Integer

        sIniFile = sAppPath & "\" & sAppExe & ".ini"

        Me.Width = 706
        ' Height 479 against 579 in Set101 follows the GroupBox, which is 375 tall here against
        ' 500.
        Me.Height = 479

        '外点線
        GroupBox1.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        GroupBox1.Top = 30
        GroupBox1.Left = 20
        GroupBox1.Height = 375
        GroupBox1.Width = 660
        GroupBox1.Visible = True

        '日付
        DateTimePicker1.Top = 95
        ' The date picker sits in the left column at Top 95 with TabIndex 1, between the delivery
        ' number box at 70 and the recipient box at 125.
        DateTimePicker1.Left = 60
        DateTimePicker1.TabIndex = 1
        DateTimePicker1.Visible = True

        '----------------------------------------------------------------------------------------
        'ボタン
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _Button1.Count - 1
            _Button1.Item(iStep).Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold, GraphicsUnit.Point)
            ' Button stacking is the same as in Set101: Tops 15, 55 and 95, with TabIndex from 7.
            _Button1.Item(iStep).Top = 15 + 40 * iStep
            _Button1.Item(iStep).Left = 550
            _Button1.Item(iStep).Height = 30
            _Button1.Item(iStep).Width = 80
            _Button1.Item(iStep).TabIndex = 7 + iStep
            _Button1.Item(iStep).Visible = True
        Next

        '----------------------------------------------------------------------------------------
        'ラベル
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _Label1.Count - 1
            ' Labels are reset and hidden again, so indices 7 and up stay hidden in this layout.
            _Label1.Item(iStep).BorderStyle = BorderStyle.None
            _Label1.Item(iStep).Font = New Font("ＭＳ Ｐゴシック", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
            _Label1.Item(iStep).Left = 5
            _Label1.Item(iStep).Height = 20
            _Label1.Item(iStep).Width = 55
            _Label1.Item(iStep).TextAlign = ContentAlignment.MiddleRight
            _Label1.Item(iStep).Visible = False
        Next

        '納品No.
        iStep = 0
        ' Labels share Tops with their boxes: number at 70 and recipient at 125 on the left; rate
        ' and totals at 100, 125, 150 and 175 on the right; detail at 200 above its grid.
        _Label1.Item(iStep).Top = 70
        _Label1.Item(iStep).Text = "納品No."
        _Label1.Item(iStep).Visible = True

        '納品先
        iStep = 1
        _Label1.Item(iStep).Top = 125
        _Label1.Item(iStep).Text = "納品先"
        _Label1.Item(iStep).Visible = True

        '消費税率(%)
        iStep = 2
        _Label1.Item(iStep).Top = 100
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "消費税率(%)"
        _Label1.Item(iStep).Visible = True

        '詳細合計
        iStep = 3
        _Label1.Item(iStep).Top = 125
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "詳細合計"
        _Label1.Item(iStep).Visible = True

        '消費税の受入
        iStep = 4
        _Label1.Item(iStep).Top = 150
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "詳細合計の消費税"
        _Label1.Item(iStep).Visible = True

        '税込合計
        iStep = 5
        _Label1.Item(iStep).Top = 175
        _Label1.Item(iStep).Left = 410
        _Label1.Item(iStep).Width = 110
        _Label1.Item(iStep).Text = "税込合計"
        _Label1.Item(iStep).Visible = True

        '詳細
        iStep = 6
        _Label1.Item(iStep).Top = 200
        _Label1.Item(iStep).Text = "詳細"
        _Label1.Item(iStep).Visible = True

        '----------------------------------------------------------------------------------------
        'テキスト 
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _TextBox1.Count - 1
            ' The same text box reset as in Set101, which also clears every value entered before.
            _TextBox1.Item(iStep).BorderStyle = BorderStyle.Fixed3D
            _TextBox1.Item(iStep).BackColor = Color.White
            _TextBox1.Item(iStep).Font = New Font("ＭＳ ゴシック", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
            _TextBox1.Item(iStep).ImeMode = ImeMode.Hiragana
            _TextBox1.Item(iStep).Left = 60
            _TextBox1.Item(iStep).Height = 20
            _TextBox1.Item(iStep).Width = 300
            _TextBox1.Item(iStep).MaxLength = 100
            _TextBox1.Item(iStep).Multiline = False
            _TextBox1.Item(iStep).ReadOnly = False
            _TextBox1.Item(iStep).ScrollBars = ScrollBars.None
            _TextBox1.Item(iStep).Text = ""
            _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Left
            _TextBox1.Item(iStep).Visible = False
        Next

        '納品No.
        iStep = 0
        ' Here the key is text box 0: no IME, width 130, TabIndex 0, and Label_Key receives 0.
        _TextBox1.Item(iStep).ImeMode = ImeMode.Disable
        _TextBox1.Item(iStep).Top = 70
        _TextBox1.Item(iStep).Width = 130
        _TextBox1.Item(iStep).Visible = True

        'インデックス番号
        Label_Key.Text = CStr(iStep)

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep

        '納品先
        iStep = 1
        ' The recipient box is 45 tall, ending at 170, and TabIndex 2 places it after the date
        ' picker at 1.
        _TextBox1.Item(iStep).Top = 125
        _TextBox1.Item(iStep).Height = 45
        _TextBox1.Item(iStep).Multiline = True
        _TextBox1.Item(iStep).ScrollBars = ScrollBars.Vertical
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 1

        '消費税の受入
        sString = objIniFile.IniFileRead("Tax", "Tax", "", sIniFile)
        ' As in Set101, the fallback of 8 is only displayed and is not written to the ini file.
        If Not IsNumeric(sString) Then
            sString = "8"
        End If

        '消費税率(%)
        iStep = 2
        ' Label_Tax receives 2, the index of the rate box, which takes TabIndex 3.
        _TextBox1.Item(iStep).Top = 100
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).Text = sString
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'インデックス番号
        Label_Tax.Text = CStr(iStep)

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 1

        '詳細合計
        iStep = 3
        ' Boxes 3 to 5 are read-only, right-aligned totals at TabIndex 4 to 6.
        _TextBox1.Item(iStep).Top = 125
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).BackColor = Color.WhiteSmoke
        _TextBox1.Item(iStep).ReadOnly = True
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 1

        '消費税の受入
        iStep = 4
        _TextBox1.Item(iStep).Top = 150
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).BackColor = Color.WhiteSmoke
        _TextBox1.Item(iStep).ReadOnly = True
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 1

        '税込合計
        iStep = 5
        _TextBox1.Item(iStep).Top = 175
        _TextBox1.Item(iStep).Left = 520
        _TextBox1.Item(iStep).Width = 100
        _TextBox1.Item(iStep).BackColor = Color.WhiteSmoke
        _TextBox1.Item(iStep).ReadOnly = True
        _TextBox1.Item(iStep).TextAlign = HorizontalAlignment.Right
        _TextBox1.Item(iStep).Visible = True

        'Focusセット
        _TextBox1.Item(iStep).TabIndex = iStep + 1

        '----------------------------------------------------------------------------------------
        'テキストグリッド  
        '----------------------------------------------------------------------------------------
        For iStep = 0 To _DataGridView1.Count - 1
            ' Grids are hidden with TabIndex 7 onward; grid 1 is never shown again in this layout,
            ' so it stays hidden.
            _DataGridView1.Item(iStep).Font = New Font("ＭＳ ゴシック", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
            _DataGridView1.Item(iStep).Left = 60
            _DataGridView1.Item(iStep).Width = 580
            _DataGridView1.Item(iStep).TabIndex = iStep + 7
            _DataGridView1.Item(iStep).Visible = False
        Next

        '詳細
        iStep = 0
        ' The detail grid spans 200 to 366, directly under the detail label.
        _DataGridView1.Item(iStep).Top = 200
        _DataGridView1.Item(iStep).Height = 166
        _DataGridView1.Item(iStep).Visible = True

        Erase sDataGrid
        ' Five entries for the detail grid; here the amount entry is index 3 rather than 4, and it
        ' alone has iDataGrid(3, 1) = 1.
        ReDim sDataGrid(4, 2)
        '                                1          2          3
        '                       ----------------------------------------------------------------------------
        sDataGrid(0, 0) = "品名 " : sDataGrid(0, 1) = ""   : sDataGrid(0, 2) = ""
        sDataGrid(1, 0) = "数量" : sDataGrid(1, 1) = "1*2=3%02T03S04G05F#,0" : sDataGrid(1, 2) = "#,0"
        sDataGrid(2, 0) = "単価" : sDataGrid(2, 1) = "1*2=3%02T03S04G05F#,0" : sDataGrid(2, 2) = "#,0"
        sDataGrid(3, 0) = "金額" : sDataGrid(3, 1) = "F#,0" : sDataGrid(3, 2) = "#,0"
        sDataGrid(4, 0) = "摘要 " : sDataGrid(4, 1) = "" : sDataGrid(4, 2) = ""

        Erase iDataGrid
        ReDim iDataGrid(6, 4)
        iDataGrid(0, 0) = 5 : iDataGrid(1, 0) = 0 : iDataGrid(2, 0) = 1 : iDataGrid(3, 0) = 0 : iDataGrid(4, 0) = 1 : iDataGrid(5, 0) = 1 : iDataGrid(6, 0) = 0
        iDataGrid(0, 1) = 0 : iDataGrid(1, 1) = 0 : iDataGrid(2, 1) = 0 : iDataGrid(3, 1) = 1 : iDataGrid(4, 1) = 0
        ' iDataGrid(n, 2) totals 180+40+100+100+140 = 560, the same as in Set101.
        iDataGrid(0, 2) = 180 : iDataGrid(1, 2) = 40 : iDataGrid(2, 2) = 100 : iDataGrid(3, 2) = 100 : iDataGrid(4, 2) = 140
        iDataGrid(0, 3) = 32 : iDataGrid(1, 3) = 32 : iDataGrid(2, 3) = 32 : iDataGrid(3, 3) = 32 : iDataGrid(4, 3) = 32
        iDataGrid(0, 4) = 16 : iDataGrid(1, 4) = 64 : iDataGrid(2, 4) = 64 : iDataGrid(3, 4) = 64 : iDataGrid(4, 4) = 64
        Call DataGridView1_set(iStep)

        '納品Noの一覧表
        iStep = 2
        ' The delivery list grid is 630 wide with TabIndex 3, in place of the loop's 9.
        _DataGridView1.Item(iStep).Top = 50
        _DataGridView1.Item(iStep).Left = 20
        _DataGridView1.Item(iStep).Width = 630
        _DataGridView1.Item(iStep).Height = 426
        _DataGridView1.Item(iStep).TabIndex = 3
        _DataGridView1.Item(iStep).Visible = True

        Erase sDataGrid
        ReDim sDataGrid(2, 2)
        '                                1          2          3
        '                       ----------------------------------------------------------------------------
        sDataGrid(0, 0) = "納品No. " : sDataGrid(0, 1) = "0" : sDataGrid(0, 2) = ""
        sDataGrid(1, 0) = "納品先" : sDataGrid(1, 1) = "1" : sDataGrid(1, 2) = ""
        sDataGrid(2, 0) = "金額" : sDataGrid(2, 1) = "3" : sDataGrid(2, 2) = "#,0"

        Erase iDataGrid
        ReDim iDataGrid(6, 4)
        ' iDataGrid(0, 0) is 3 for the three entries, and the rest of column 0 equals Set101's
        ' list grid.
        iDataGrid(0, 0) = 3 : iDataGrid(1, 0) = 0 : iDataGrid(2, 0) = 1 : iDataGrid(3, 0) = 0 : iDataGrid(4, 0) = 0 : iDataGrid(5, 0) = 0 : iDataGrid(6, 0) = 1
        iDataGrid(0, 1) = 1 : iDataGrid(1, 1) = 1 : iDataGrid(2, 1) = 1
        iDataGrid(0, 2) = 140 : iDataGrid(1, 2) = 200 : iDataGrid(2, 2) = 140
        iDataGrid(0, 3) = 32 : iDataGrid(1, 3) = 32 : iDataGrid(2, 3) = 32
        iDataGrid(0, 4) = 16 : iDataGrid(1, 4) = 16 : iDataGrid(2, 4) = 64
        Call DataGridView1_set(iStep)

    End Sub


End Class
