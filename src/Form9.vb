' Edits a ten-line profile, where each line has a text box, a font-size combo and a bold checkbox,
' and stores the values in an INI file named after the executable in the application folder. Load
' records every control's design-time font size and bounds, restores the saved values, and then
' scales the layout; later combo or checkbox changes restyle only the matching text box through
' ComboBox_CheckBox. Saving asks for confirmation, may post a record to Form1's server over a raw
' HTTP request, writes all fields plus stamp defaults, and closes. The shared flag iStart is 0
' during load so change handlers do nothing, 1 once load finishes, and 9 after a save so closing
' skips the abandon prompt.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.IO

Public Class Form9

    '--------------------------------------------------
    ' 定義部
    '--------------------------------------------------
    '画面デフォルトサイズ
    Private iStart As Integer
    Private iFullScreenWidth As Integer = 0
    Private iFullScreenHeight As Integer = 0
    Private iScreenWidth As Integer = 0
    Private iScreenHeight As Integer = 0
    Private iScreenTop As Integer = 0
    Private iScreenLeft As Integer = 0
    ''' <summary>
    ''' Horizontal and vertical scale factors of the current form size against the default size; ixy
    ''' is the smaller of the two and scales every font so text fits both ways.
    ''' </summary>
    Private ix As Single = 0
    Private iy As Single = 0
    Private ixy As Single = 1
    ''' <summary>
    ''' Baseline form size that all stored control geometry is relative to; DefaultScreen also
    ''' restores the form to exactly this size.
    ''' </summary>
    Private iDefaultWidth As Integer = 696
    Private iDefaultHeight As Integer = 539
    Public _Button9 As New List(Of Button)
    Public _Label9 As New List(Of Label)
    Public _TextBox9 As New List(Of TextBox)
    Public _ComboBox9 As New List(Of ComboBox)
    Public _CheckBox9 As New List(Of CheckBox)
    ''' <summary>
    ''' Design-time snapshots with one row per control: column 0 font size, 1 top, 2 left, 3 height,
    ''' 4 width. The group box uses row 1 only, and the other arrays are re-dimensioned in Load to
    ''' match their list counts.
    ''' </summary>
    Private _iGroupBox9(1, 4) As Integer, _iButton9(1, 4) As Integer, _iLabel9(1, 4) As Integer, _iTextBox9(1, 4) As Integer, _iComboBox9(1, 4) As Integer, _iCheckBox9(1, 4) As Integer


    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim IniPath As String
        Dim ini As IniFile
        Dim tsmItem As ToolStripMenuItem
        Dim sCheck As String

        ' Kept at 0 until the INI values are loaded, because setting combo text and checkbox state
        ' below would otherwise fire the change handlers against half-filled lists.
        iStart = 0

        ' Geometry must be captured before any scaling happens, since ScreenReSize always
        ' multiplies these stored originals rather than the current sizes; fractional font sizes
        ' are rounded when stored into the Integer arrays.
        _iGroupBox9(1, 0) = GroupBox9.Font.Size
        _iGroupBox9(1, 1) = GroupBox9.Top
        _iGroupBox9(1, 2) = GroupBox9.Left
        _iGroupBox9(1, 3) = GroupBox9.Height
        _iGroupBox9(1, 4) = GroupBox9.Width
        _Button9.Clear() : _Button9.Add(Button9_0) : _Button9.Add(Button9_1)
        ReDim _iButton9(_Button9.Count - 1, 4)
        For i = 0 To _Button9.Count - 1
            _iButton9(i, 0) = _Button9(i).Font.Size
            _iButton9(i, 1) = _Button9(i).Top
            _iButton9(i, 2) = _Button9(i).Left
            _iButton9(i, 3) = _Button9(i).Height
            _iButton9(i, 4) = _Button9(i).Width
        Next i
        _Label9.Clear() : _Label9.Add(Label9_0) : _Label9.Add(Label9_1) : _Label9.Add(Label9_2)
        ReDim _iLabel9(_Label9.Count - 1, 4)
        For i = 0 To _Label9.Count - 1
            _iLabel9(i, 0) = _Label9(i).Font.Size
            _iLabel9(i, 1) = _Label9(i).Top
            _iLabel9(i, 2) = _Label9(i).Left
            _iLabel9(i, 3) = _Label9(i).Height
            _iLabel9(i, 4) = _Label9(i).Width
        Next i
        _TextBox9.Clear()
        ' The list order defines the row index, and index i of the text box, combo and checkbox
        ' lists must refer to the same profile line.
        _TextBox9.Add(TextBox9_0) : _TextBox9.Add(TextBox9_1) : _TextBox9.Add(TextBox9_2) : _TextBox9.Add(TextBox9_3) : _TextBox9.Add(TextBox9_4) : _TextBox9.Add(TextBox9_5) : _TextBox9.Add(TextBox9_6) : _TextBox9.Add(TextBox9_7) : _TextBox9.Add(TextBox9_8) : _TextBox9.Add(TextBox9_9)
        ReDim _iTextBox9(_TextBox9.Count - 1, 4)
        For i = 0 To _TextBox9.Count - 1
            _iTextBox9(i, 0) = _TextBox9(i).Font.Size
            _iTextBox9(i, 1) = _TextBox9(i).Top
            _iTextBox9(i, 2) = _TextBox9(i).Left
            _iTextBox9(i, 3) = _TextBox9(i).Height
            _iTextBox9(i, 4) = _TextBox9(i).Width
        Next i
        _CheckBox9.Clear()
        _ComboBox9.Add(ComboBox9_0) : _ComboBox9.Add(ComboBox9_1) : _ComboBox9.Add(ComboBox9_2) : _ComboBox9.Add(ComboBox9_3) : _ComboBox9.Add(ComboBox9_4) : _ComboBox9.Add(ComboBox9_5) : _ComboBox9.Add(ComboBox9_6) : _ComboBox9.Add(ComboBox9_7) : _ComboBox9.Add(ComboBox9_8) : _ComboBox9.Add(ComboBox9_9)
        ReDim _iComboBox9(_ComboBox9.Count - 1, 4)
        For i = 0 To _ComboBox9.Count - 1
            _iComboBox9(i, 0) = _ComboBox9(i).Font.Size
            _iComboBox9(i, 1) = _ComboBox9(i).Top
            _iComboBox9(i, 2) = _ComboBox9(i).Left
            _iComboBox9(i, 3) = _ComboBox9(i).Height
            _iComboBox9(i, 4) = _ComboBox9(i).Width
        Next i
        ' Every combo gets the same size choices and starts at 18, which becomes the fallback when
        ' the INI has no ComboBox entry.
        For i = 0 To 9
            _ComboBox9(i).Items.Add("8")
            _ComboBox9(i).Items.Add("9")
            _ComboBox9(i).Items.Add("10")
            _ComboBox9(i).Items.Add("11")
            _ComboBox9(i).Items.Add("12")
            _ComboBox9(i).Items.Add("14")
            _ComboBox9(i).Items.Add("16")
            _ComboBox9(i).Items.Add("18")
            _ComboBox9(i).Items.Add("20")
            _ComboBox9(i).Items.Add("22")
            _ComboBox9(i).Items.Add("24")
            _ComboBox9(i).Items.Add("26")
            _ComboBox9(i).Items.Add("28")
            _ComboBox9(i).Text = "18"
        Next i
        _CheckBox9.Clear()
        _CheckBox9.Add(CheckBox9_0) : _CheckBox9.Add(CheckBox9_1) : _CheckBox9.Add(CheckBox9_2) : _CheckBox9.Add(CheckBox9_3) : _CheckBox9.Add(CheckBox9_4) : _CheckBox9.Add(CheckBox9_5) : _CheckBox9.Add(CheckBox9_6) : _CheckBox9.Add(CheckBox9_7) : _CheckBox9.Add(CheckBox9_8) : _CheckBox9.Add(CheckBox9_9)
        ReDim _iCheckBox9(_CheckBox9.Count - 1, 4)
        For i = 0 To _CheckBox9.Count - 1
            _iCheckBox9(i, 0) = _CheckBox9(i).Font.Size
            _iCheckBox9(i, 1) = _CheckBox9(i).Top
            _iCheckBox9(i, 2) = _CheckBox9(i).Left
            _iCheckBox9(i, 3) = _CheckBox9(i).Height
            _iCheckBox9(i, 4) = _CheckBox9(i).Width
        Next i

        'メニュー作成
        MenuStrip9.Items.Clear()
        'メインメニュー作成
        tsmItem = New ToolStripMenuItem
        tsmItem.Text = "ファイル(&F)"
        ' Each menu item is bound to a method of this form: print preview, sample fill and
        ' closing, which goes through the FormClosing checks.
        tsmItem.DropDownItems.Add("印刷イメージの表示(&P)", Nothing, AddressOf PrintView)
        tsmItem.DropDownItems.Add("入力サンプル(&S)", Nothing, AddressOf Sample)
        tsmItem.DropDownItems.Add("メニューに戻る(&M)", Nothing, AddressOf Close)
        MenuStrip9.Items.Add(tsmItem)

        'IniFile読込
        ini = New IniFile
        ' The same path is rebuilt in Button9_0_Click and FormClosing, and the existence of this
        ' file is what FormClosing treats as having registered.
        IniPath = Form1.sAppPath & "\" & Form1.sAppExe & ".ini"
        For i = 0 To 9
            _TextBox9(i).Text = ini.IniFileRead("Profile", "TextBox" & i, "", IniPath)
            ' Passing the current text as the default keeps 18 when the key is missing.
            _ComboBox9(i).Text = ini.IniFileRead("Profile", "ComboBox" & i, _ComboBox9(i).Text, IniPath)
            ' Checkbox values are saved as CStr(Boolean), so CBool parses them back; an empty read
            ' leaves the box unchanged.
            sCheck = ini.IniFileRead("Profile", "CheckBox" & i, "", IniPath)
            If sCheck <> "" Then _CheckBox9(i).Checked = CBool(sCheck)
        Next i
        '初期設定
        iStart = 1
        ' DefaultScreen runs ScreenReSize, which fills ixy, so the font loop that follows uses the
        ' final scale factor.
        DefaultScreen()
        For i = 0 To 9
            Call ComboBox_CheckBox(i)
        Next i
    End Sub

    '------------------------------------------------------------------------------
    ' コンボボックス Change
    '------------------------------------------------------------------------------
    Private Sub ComboBox9_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_0.SelectedIndexChanged
        Call ComboBox_CheckBox(0)
    End Sub
    Private Sub ComboBox9_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_1.SelectedIndexChanged
        Call ComboBox_CheckBox(1)
    End Sub
    Private Sub ComboBox9_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_2.SelectedIndexChanged
        Call ComboBox_CheckBox(2)
    End Sub
    Private Sub ComboBox9_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_3.SelectedIndexChanged
        Call ComboBox_CheckBox(3)
    End Sub
    Private Sub ComboBox9_4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_4.SelectedIndexChanged
        Call ComboBox_CheckBox(4)
    End Sub
    Private Sub ComboBox9_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_5.SelectedIndexChanged
        Call ComboBox_CheckBox(5)
    End Sub
    Private Sub ComboBox9_6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_6.SelectedIndexChanged
        Call ComboBox_CheckBox(6)
    End Sub
    Private Sub ComboBox9_7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_7.SelectedIndexChanged
        Call ComboBox_CheckBox(7)
    End Sub
    Private Sub ComboBox9_8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_8.SelectedIndexChanged
        Call ComboBox_CheckBox(8)
    End Sub
    Private Sub ComboBox9_9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9_9.SelectedIndexChanged
        Call ComboBox_CheckBox(9)
    End Sub

    '------------------------------------------------------------------------------
    ' チェックボックス制御
    '------------------------------------------------------------------------------
    Private Sub CheckBox9_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_0.CheckedChanged
        Call ComboBox_CheckBox(0)
    End Sub
    Private Sub CheckBox9_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_1.CheckedChanged
        Call ComboBox_CheckBox(1)
    End Sub
    Private Sub CheckBox9_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_2.CheckedChanged
        Call ComboBox_CheckBox(2)
    End Sub
    Private Sub CheckBox9_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_3.CheckedChanged
        Call ComboBox_CheckBox(3)
    End Sub
    Private Sub CheckBox9_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_4.CheckedChanged
        Call ComboBox_CheckBox(4)
    End Sub
    Private Sub CheckBox9_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_5.CheckedChanged
        Call ComboBox_CheckBox(5)
    End Sub
    Private Sub CheckBox9_6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_6.CheckedChanged
        Call ComboBox_CheckBox(6)
    End Sub
    Private Sub CheckBox9_7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_7.CheckedChanged
        Call ComboBox_CheckBox(7)
    End Sub
    Private Sub CheckBox9_8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_8.CheckedChanged
        Call ComboBox_CheckBox(8)
    End Sub
    Private Sub CheckBox9_9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9_9.CheckedChanged
        Call ComboBox_CheckBox(9)
    End Sub
    ''' <summary>
    ''' Rebuilds one text box's font from its combo size and checkbox state, scaled by ixy and given
    ''' in pixels; for example size 18 with ixy 1.5 and the box checked gives a 27-pixel bold font.
    ''' It does nothing while iStart is 0, and it relies on the combo text being numeric because
    ''' CDbl is applied without a check.
    ''' </summary>
    Private Sub ComboBox_CheckBox(ByVal iNo As Integer)
        Dim iSize As Single
        If iStart = 0 Then Exit Sub
        iSize = CDbl(_ComboBox9(iNo).Text)
        If _CheckBox9(iNo).Checked = True Then
            _TextBox9(iNo).Font = New Font("ＭＳ ゴシック", iSize * ixy, FontStyle.Bold, GraphicsUnit.Pixel)
        Else
            _TextBox9(iNo).Font = New Font("ＭＳ ゴシック", iSize * ixy, FontStyle.Regular, GraphicsUnit.Pixel)
        End If

    End Sub

    '------------------------------------------------------------------------------
    ' ボタンイベント
    '------------------------------------------------------------------------------
    Private Sub Button9_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9_0.Click
        Dim i As Integer
        Dim sPath As String
        Dim sValue As String
        ' Cancel leaves the form open with nothing written.
        If MsgBox("登録しますか？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "メッセージ") = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        '署名－－－－－－－－－－－－－－－－－－－－－－－－
        Dim ini As New IniFile
        'IniFile読込
        sPath = Form1.sAppPath & "\" & Form1.sAppExe & ".ini"
        'アクセスカウンタ
        If Form1.Ping_Completed() Then
            Dim sMac As String = Replace(Form1.Mac_Get(), ":", "")
            Dim sName As String
            sName = ""
            For i = 0 To 9
                ' Joins the ten lines, each followed by an underscore, and then appends
                ' Form1.iAppCost; with every box empty this gives ten underscores followed by the
                ' cost.
                sName = sName + _TextBox9(i).Text + "_"
            Next
            sName = sName + CStr(Form1.iAppCost)
            Dim msg As String : Dim sPage As String
            Dim enc As Encoding : Dim ipEnd As IPEndPoint
            Dim dst As IPAddress : Dim sendBytes As Byte()
            Dim sock As Socket
            sPage = "/appver.php"
            ' 送信する文字列
            msg = "s0=" & Form1.sAppExe & "&s1=" & Form1.sAppVersion & "&s9=" & sMac & "&sn=" & sName & "&s10=" & "0" & vbCrLf
            ' リクエストラインとヘッダを連結
            msg = "POST " & sPage & " HTTP/1.1" & vbCrLf & "Host: " & Form1.sServer & vbCrLf & "Content-Type: application/x-www-form-urlencoded" & vbCrLf & "Content-Length: " & System.Text.Encoding.GetEncoding(932).GetByteCount(msg) & vbCrLf & vbCrLf & msg
            ' 文字列をバイト列に変換する
            enc = Encoding.GetEncoding("shift_jis")
            sendBytes = enc.GetBytes(msg)
            ' 接続先を表すオブジェクト
            dst = Dns.GetHostEntry(Form1.sServer).AddressList(0)
            ipEnd = New IPEndPoint(dst, 80)
            ' ソケット生成
            sock = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            ' Connect or send failures are caught and only close the socket, so a network error
            ' never stops the save that follows.
            Try
                ' 接続開始
                sock.Connect(ipEnd)
                ' 送信開始
                sock.Send(sendBytes, sendBytes.Length, SocketFlags.None)
                ' 溜まっているデータを強制送信
                sock.Shutdown(SocketShutdown.Both)
                ' 切断
                sock.Close()
            Catch ex As Exception
                sock.Close()
            End Try
        End If

        ' Each line writes its text, its size and its bold flag under numbered keys, and these are
        ' the same keys Form9_Load reads back.
        For i = 0 To 9
            ini.IniFileWrite("Profile", "TextBox" & i, _TextBox9(i).Text, sPath)
            ini.IniFileWrite("Profile", "ComboBox" & i, _ComboBox9(i).Text, sPath)
            ini.IniFileWrite("Profile", "CheckBox" & i, CStr(_CheckBox9(i).Checked), sPath)
        Next i
        ' The stamp keys are written with defaults only when a read returns empty, so values that
        ' already exist in the file are preserved.
        sValue = ini.IniFileRead("Profile", "Stamp", "", sPath)
        If sValue = "" Then
            ini.IniFileWrite("Profile", "Stamp", "", sPath)
        End If
        sValue = ini.IniFileRead("Profile", "StampTop", "", sPath)
        If sValue = "" Then
            ini.IniFileWrite("Profile", "StampTop", "100", sPath)
        End If
        sValue = ini.IniFileRead("Profile", "StampLeft", "", sPath)
        If sValue = "" Then
            ini.IniFileWrite("Profile", "StampLeft", "710", sPath)
        End If
        sValue = ini.IniFileRead("Profile", "StampHeight", "", sPath)
        If sValue = "" Then
            ini.IniFileWrite("Profile", "StampHeight", "100", sPath)
        End If
        sValue = ini.IniFileRead("Profile", "StampWidth", "", sPath)
        If sValue = "" Then
            ini.IniFileWrite("Profile", "StampWidth", "100", sPath)
        End If

        ' Setting iStart to 9 before Me.Close makes FormClosing skip the abandon prompt.
        iStart = 9
        Me.Close()

    End Sub

    Private Sub Button9_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9_1.Click
        Me.Close()
    End Sub

    Private Sub Form9_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' With no INI file, closing means nothing was ever registered; choosing Yes ends the
        ' application through Form1, and choosing No cancels the close.
        If File.Exists(Form1.sAppPath & "\" & Form1.sAppExe & ".ini") = False Then
            MsgBox("登録されていません。", MsgBoxStyle.Information, "メッセージ")
            If MsgBox("終了しますか？", vbQuestion + vbCritical + vbYesNo, "メッセージ") = vbYes Then
                Form1.iExit = 1
                Call Form1.Exit_()
                Me.Visible = False
            Else
                e.Cancel = True
            End If
        Else
            ' iStart is below 9 unless Button9_0_Click finished a save, and any answer other than
            ' OK keeps the form open.
            If iStart < 9 Then
                If MsgBox("入力を中止しメニューに戻ります。", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "メッセージ") <> MsgBoxResult.Ok Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    '------------------------------------------------------------------------------
    ' サンプル表示
    '------------------------------------------------------------------------------
    Private Sub Sample()
        If MsgBox("使用者の見本を表示します。", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "メッセージ") <> MsgBoxResult.Ok Then
            Exit Sub
        End If
        ' Overwrites all ten lines with placeholder content; the checkbox assignments that change
        ' state raise CheckedChanged, which restyles the affected text boxes.
        TextBox9_0.Text = "Xxxx"
        TextBox9_1.Text = "○○○○株式会社"
        TextBox9_2.Text = "〒000-0000"
        TextBox9_3.Text = "○○県○○市○○１丁目1-1"
        TextBox9_4.Text = "○○ビル　101"
        TextBox9_5.Text = "TEL 000-0000-0000"
        TextBox9_6.Text = "FAX 000-0000-0000"
        TextBox9_7.Text = "Email xxxxx@xxxxx.co.jp"
        TextBox9_8.Text = "HomePage http://www.xxxxx.co.jp/"
        TextBox9_9.Text = "　　　　担当　○○"
        ' The integer literals are converted to strings by the implicit conversion of the Text
        ' property.
        ComboBox9_0.Text = 18 : ComboBox9_1.Text = 20 : ComboBox9_2.Text = 16 : ComboBox9_3.Text = 16 : ComboBox9_4.Text = 16 : ComboBox9_5.Text = 18 : ComboBox9_6.Text = 18 : ComboBox9_7.Text = 18 : ComboBox9_8.Text = 16 : ComboBox9_9.Text = 20
        CheckBox9_0.Checked = True : CheckBox9_1.Checked = False : CheckBox9_2.Checked = False : CheckBox9_3.Checked = False : CheckBox9_4.Checked = False : CheckBox9_5.Checked = True : CheckBox9_6.Checked = False : CheckBox9_7.Checked = False : CheckBox9_8.Checked = False : CheckBox9_9.Checked = True
    End Sub

    '------------------------------------------------------------------------------
    ' 印刷イメージ表示処理
    '------------------------------------------------------------------------------
    Public Sub PrintView()
        Form1.PrintView(0)
    End Sub

    '--------------------------------------------------
    ' 画面サイズ再設定処理
    '--------------------------------------------------
    Private Sub ScreenReSize()
        Dim i As Integer
        ' Scales every control from its stored design geometry to the form's current size:
        ' vertical values by iy, horizontal values by ix, and fonts by ixy. For example, a 1044 by
        ' 539 form gives ix 1.5, iy 1.0 and ixy 1.0, so controls widen but text stays the same
        ' size.
        Dim workingArea As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        '現在の幅
        If iScreenHeight > workingArea.Height Then
            iScreenHeight = workingArea.Height
        End If
        If iScreenWidth > workingArea.Width Then
            iScreenWidth = workingArea.Width
        End If
        '最大表示時の幅
        iFullScreenHeight = workingArea.Height
        iFullScreenWidth = workingArea.Width
        ' The form's current bounds, not the working area, drive the ratios below.
        iScreenWidth = Me.Width '画面の幅取得
        iScreenHeight = Me.Height '画面の高さ取得
        iScreenTop = Me.Top '画面の縦位置
        iScreenLeft = Me.Left '画面の横位置

        '起動時の大きさとの比率
        ix = iScreenWidth / iDefaultWidth
        iy = iScreenHeight / iDefaultHeight
        ' Using the smaller ratio keeps text within controls that shrank in the more constrained
        ' direction.
        If ix < iy Then
            ixy = ix
        Else
            ixy = iy
        End If

        'GroupBox9
        GroupBox9.Top = _iGroupBox9(1, 1) * iy
        GroupBox9.Left = _iGroupBox9(1, 2) * ix
        GroupBox9.Height = _iGroupBox9(1, 3) * iy
        GroupBox9.Width = _iGroupBox9(1, 4) * ix
        GroupBox9.Font = New Font("ＭＳ ゴシック", _iGroupBox9(1, 0) * ixy, FontStyle.Bold)

        'Button9
        For i = 0 To _Button9.Count - 1
            _Button9(i).Top = _iButton9(i, 1) * iy
            _Button9(i).Left = _iButton9(i, 2) * ix
            _Button9(i).Height = _iButton9(i, 3) * iy
            _Button9(i).Width = _iButton9(i, 4) * ix
            _Button9(i).Font = New Font("ＭＳ ゴシック", _iButton9(i, 0) * ixy, FontStyle.Bold)
        Next
        'Label9
        For i = 0 To _Label9.Count - 1
            _Label9(i).Top = _iLabel9(i, 1) * iy
            _Label9(i).Left = _iLabel9(i, 2) * ix
            _Label9(i).Height = _iLabel9(i, 3) * iy
            _Label9(i).Width = _iLabel9(i, 4) * ix
            _Label9(i).Font = New Font("ＭＳ Ｐゴシック", _iLabel9(i, 0) * ixy)
        Next
        'TextBox9
        For i = 0 To _TextBox9.Count - 1
            _TextBox9(i).Top = _iTextBox9(i, 1) * iy
            _TextBox9(i).Left = _iTextBox9(i, 2) * ix
            _TextBox9(i).Height = _iTextBox9(i, 3) * iy
            _TextBox9(i).Width = _iTextBox9(i, 4) * ix
            'フォント
            If _ComboBox9(i).Text = "" Then
                _TextBox9(i).Font = New Font("ＭＳ ゴシック", _iTextBox9(i, 0) * ixy, FontStyle.Regular, GraphicsUnit.Pixel)
            Else
                If _CheckBox9(i).Checked = True Then
                    _TextBox9(i).Font = New Font("ＭＳ ゴシック", CDbl(_ComboBox9(i).Text) * ixy, FontStyle.Bold, GraphicsUnit.Pixel)
                Else
                    _TextBox9(i).Font = New Font("ＭＳ ゴシック", CDbl(_ComboBox9(i).Text) * ixy, FontStyle.Regular, GraphicsUnit.Pixel)
                End If
            End If
        Next
        'ComboBox9
        For i = 0 To _ComboBox9.Count - 1
            _ComboBox9(i).Top = _iComboBox9(i, 1) * iy
            _ComboBox9(i).Left = _iComboBox9(i, 2) * ix
            _ComboBox9(i).Height = _iComboBox9(i, 3) * iy
            _ComboBox9(i).Width = _iComboBox9(i, 4) * ix
            _ComboBox9(i).Font = New Font("ＭＳ ゴシック", _iComboBox9(i, 0) * ixy)
        Next
        'CheckBox9
        For i = 0 To _CheckBox9.Count - 1
            _CheckBox9(i).Top = _iCheckBox9(i, 1) * iy
            _CheckBox9(i).Left = _iCheckBox9(i, 2) * ix
            _CheckBox9(i).Height = _iCheckBox9(i, 3) * iy
            _CheckBox9(i).Width = _iCheckBox9(i, 4) * ix
            _CheckBox9(i).Font = New Font("ＭＳ ゴシック", _iCheckBox9(i, 0) * ixy)
        Next

    End Sub

    '------------------------------------------------------------------------------
    ' サイズ変更イベント
    '------------------------------------------------------------------------------
    Private Sub Form9_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If iStart = 0 Then Exit Sub
    End Sub

    '------------------------------------------------------------------------------
    ' 移動イベント
    '------------------------------------------------------------------------------
    Private Sub Form9_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Position is tracked only after load completes.
        If iStart = 0 Then Exit Sub
        iScreenTop = Me.Top '画面の縦位置
        iScreenLeft = Me.Left '画面の横位置
    End Sub

    '------------------------------------------------------------------------------
    ' サイズデフォルト処理
    '------------------------------------------------------------------------------
    Private Sub DefaultScreen()
        ' ScaleReSize runs first so iFullScreenWidth and iFullScreenHeight hold the working area;
        ' the form is then centred in it, for example (1920 - 696) / 2 = 612 for Left and (1040 -
        ' 539) / 2 = 250.5 for Top, which becomes 250 because Integer conversion rounds half to
        ' even.
        Call ScreenReSize()
        Me.WindowState = FormWindowState.Normal
        Me.Left = (iFullScreenWidth - iDefaultWidth) / 2
        Me.Top = (iFullScreenHeight - iDefaultHeight) / 2
        Me.Width = iDefaultWidth
        Me.Height = iDefaultHeight
    End Sub



End Class
