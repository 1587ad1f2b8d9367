''' <summary>
''' Serves as a launcher window with four buttons and a Help menu. On load, it records each
''' control's original font size and bounds, builds the Help menu, and centers the window at its
''' default 696×539 size. ScreenReSize rescales each recorded control against the current window
''' size. Three buttons hand control to Form1, Form3 or Form9, and the fourth shuts down through
''' Form1. iStart gates the Move handler: 0 while loading, 1 normally, and 2 after switching to
''' Form1, so that the next move snaps back to the saved position.
''' </summary>
Public Class Form0
    Dim iStart As Integer
    Dim iFullScreenWidth As Integer = 0
    Dim iFullScreenHeight As Integer = 0
    Dim iScreenWidth As Integer = 0 '表示幅
    Dim iScreenHeight As Integer = 0 '表示高さ
    Dim iScreenTop As Integer = 0 '表示トップ
    Dim iScreenLeft As Integer = 0 '表示左
    Dim ix As Single = 0
    Dim iy As Single = 0
    Dim ixy As Single = 1
    Dim iDefaultWidth As Integer = 696
    Dim iDefaultHeight As Integer = 539
    Public _Button0 As New System.Collections.Generic.List(Of System.Windows.Forms.Button) '伸縮用1
    ''' <summary>
    ''' Only row 1 of this array is read or written; columns 0 to 4 hold font size, Top, Left,
    ''' Height and Width.
    ''' </summary>
    Dim _iGroupBox0(1, 4) As Integer
    Dim _iButton0(1, 4) As Integer

    Private Sub Form0_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '=========================================================
        '全てのコントロール読込後に実施
        '=========================================================
        iStart = 0
        '-----GroupBox0 に適用する情報（読込時）
        _iGroupBox0(1, 0) = GroupBox0.Font.Size
        ' Font.Size is a Single, but it is stored in an Integer slot, so fractional point sizes
        ' are rounded to whole points.
        _iGroupBox0(1, 1) = GroupBox0.Top
        _iGroupBox0(1, 2) = GroupBox0.Left
        _iGroupBox0(1, 3) = GroupBox0.Height
        _iGroupBox0(1, 4) = GroupBox0.Width
        '------------------------------------
        _Button0.Clear()
        _Button0.Add(Button0_0)
        _Button0.Add(Button0_1)
        _Button0.Add(Button0_2)
        _Button0.Add(Button0_3)
        '-----Button0 に適用する情報（読込時）
        ReDim _iButton0(_Button0.Count - 1, 4)
        For i = 0 To _Button0.Count - 1
            _iButton0(i, 0) = _Button0(i).Font.Size
            _iButton0(i, 1) = _Button0(i).Top
            _iButton0(i, 2) = _Button0(i).Left
            _iButton0(i, 3) = _Button0(i).Height
            _iButton0(i, 4) = _Button0(i).Width
        Next
        MenuStrip0.Items.Clear()
        Dim tsmItem As New System.Windows.Forms.ToolStripMenuItem
        With tsmItem
            .Text = "ヘルプ(&H)" '&Hはショートカットキー
            .DropDownItems.Add("あったらいいな機能(&W)", Nothing, AddressOf Want)
            .DropDownItems.Add("操作説明(&D)", Nothing, AddressOf Doc)
            .DropDownItems.Add("バージョン情報(&A)", Nothing, AddressOf About)
            .DropDownItems.Add("アンインストール(&U)", Nothing, AddressOf Uninst)
        End With
        MenuStrip0.Items.Add(tsmItem)
        ' Set before DefaultScreen so that the Move events raised by repositioning are recorded
        ' into iScreenTop and iScreenLeft.
        iStart = 1
        DefaultScreen()
    End Sub

    Private Sub Button0_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0_0.Click
        Form1.SetSelect(0)
        Form1.Visible = True
        Me.Visible = False
        ' Makes the next Move event restore the position saved before the switch.
        iStart = 2
    End Sub

    Private Sub Button0_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0_1.Click
        Me.Visible = False
        ' ShowDialog blocks until Form3 closes, so this form stays hidden for that whole time.
        Form3.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub Button0_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0_2.Click
        Me.Visible = False
        Form9.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub Button0_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0_3.Click
        ' iExit is set to 1 before Exit_ is called, on both the button path and the close path.
        Form1.iExit = 1
        Form1.Exit_()
        Me.Visible = False
    End Sub

    Private Sub Form0_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.iExit = 1
        Form1.Exit_()
        Me.Visible = False
    End Sub

    Private Sub Want()
        'メーラーを起動
        Const CR As String = "%0D%0A"
        Const sTo As String = "support@software.example"
        Const sSubject As String = "あったらいいな機能"
        Dim sBody As String
        sBody = "--------------------------------------------------" & CR & _
        "追加・変更して欲しい内容、新しいソフトなどをご記入" & CR & _
        "頂いた上で、メールをお送り下さい。" & CR & _
        "--------------------------------------------------" & CR & _
        "アプリ名：" & Form1.sAppName & " <" & Form1.sAppVersion & ">" & CR & _
        "ご希望内容：" & CR & CR & _
        "ご連絡事項：" & CR & CR & _
        "--------------------------------------------------" & CR
        ' The mailto URL is passed to explorer.exe in quotes, so the system's default mail handler
        ' opens a prefilled message.
        System.Diagnostics.Process.Start("explorer.exe", _
        String.Format("""mailto:{0}?subject={1}&body={2}""", sTo, sSubject, sBody))
    End Sub

    Private Sub Doc()
        Const sUrl As String = "http://www.software.example/"
        System.Diagnostics.Process.Start("explorer.exe", sUrl)
    End Sub

    Private Sub About()
        ' ChrW(12288) is the full-width ideographic space, used to indent the lines of the message
        ' box.
        Dim sp2 As String = New String(ChrW(12288), 2)
        Dim sp5 As String = New String(ChrW(12288), 5)
        MsgBox(vbCrLf & sp2 & Form1.sAppName & vbCrLf & vbCrLf & _
        sp2 & Form1.sAppExe & vbCrLf & _
        sp2 & Form1.sAppVersion & vbCrLf & vbCrLf & _
        sp2 & Form1.sAppCopyright & sp5 & vbCrLf _
        , MsgBoxStyle.Information, Form1.sAppName & " のバージョン情報")
    End Sub

    Private Sub Uninst()
        If MsgBox(Form1.sAppName & " で使用しているレジストリを削除します。" _
        , MsgBoxStyle.OkCancel + MsgBoxStyle.Information _
        , Form1.sAppName & " のアンインストール") = _
        MsgBoxResult.Ok Then
            ' Deletes only this application's key first.
            Form1.Reg_Del("SoftWare\RenreTix\" & Form1.sAppExe)
            ' The shared parent key is removed only when no other subkeys remain under it, so
            ' other applications' settings are kept.
            If (Form1.Reg_SubCount("SoftWare\RenreTix") = 0) Then
                Form1.Reg_Del("SoftWare\RenreTix")
            End If
            MsgBox("レジストリを削除しました。" & vbCrLf & vbCrLf _
                        & "ＯＫボタンをクリックした後、" & Form1.sAppPath & " フォルダとフォルダ内のファイルを削除して下さい。" & vbCrLf & vbCrLf _
                        & "ありがとうございました。", MsgBoxStyle.Information _
                        , Form1.sAppName & " のアンインストール")
            Form1.iExit = 1
            Form1.Exit_()
            Me.Visible = False
        End If
    End Sub

    Private Sub ScreenReSize()
        Dim i As Integer
        Dim rsc As Rectangle
        rsc = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        'ディスクトップサイズより大きい場合はサイズを縮小
        If iScreenHeight > rsc.Height Then
            iScreenHeight = rsc.Height
        End If
        If iScreenWidth > rsc.Width Then
            iScreenWidth = rsc.Width
        End If
        iFullScreenHeight = rsc.Height
        iFullScreenWidth = rsc.Width
        ' The scale is taken from the window's current size, so a window 1044 wide and 539 high
        ' gives ix 1.5 and iy 1.0.
        iScreenWidth = Me.Width
        iScreenHeight = Me.Height
        iScreenTop = Me.Top
        iScreenLeft = Me.Left
        ix = iScreenWidth / iDefaultWidth
        iy = iScreenHeight / iDefaultHeight
        ' Fonts use the smaller ratio so text fits in both directions; in the example above, fonts
        ' stay at 1.0 while widths grow by 1.5.
        If ix < iy Then
            ixy = ix
        Else
            ixy = iy
        End If
        '---------------------------------------------------------
        '----1．拡大縮小（GroupBox0）
        '---------------------------------------------------------
        GroupBox0.Top = _iGroupBox0(1, 1) * iy
        GroupBox0.Left = _iGroupBox0(1, 2) * ix
        GroupBox0.Height = _iGroupBox0(1, 3) * iy
        GroupBox0.Width = _iGroupBox0(1, 4) * ix
        GroupBox0.Font = New Font("ＭＳ ゴシック", _iGroupBox0(1, 0) * ixy, FontStyle.Bold)
        For i = 0 To _Button0.Count - 1
            _Button0(i).Top = _iButton0(i, 1) * iy
            _Button0(i).Left = _iButton0(i, 2) * ix
            _Button0(i).Height = _iButton0(i, 3) * iy
            _Button0(i).Width = _iButton0(i, 4) * ix
            _Button0(i).Font = New Font("ＭＳ ゴシック", _iButton0(i, 0) * ixy, FontStyle.Bold)
        Next
    End Sub

    Private Sub Form0_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If iStart <> 0 Then
        End If
    End Sub

    Private Sub Form0_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        If iStart <> 0 Then
            ' After returning from Form1, the form is put back at the last recorded position, and
            ' iStart drops back to 1.
            If iStart = 2 Then
                Me.Top = iScreenTop
                Me.Left = iScreenLeft
                iStart = 1
            End If
            iScreenTop = Me.Top
            iScreenLeft = Me.Left
        End If
    End Sub

    ''' <summary>
    ''' Centers the form within the primary working area; for a 1920×1040 area, Left = (1920−696)/2
    ''' = 612 and Top = (1040−539)/2 = 250.5, which is rounded to 250 on assignment.
    ''' </summary>
    Private Sub DefaultScreen()
        ' Called first because it fills iFullScreenWidth and iFullScreenHeight, which the
        ' centering below uses.
        ScreenReSize()
        Me.WindowState = FormWindowState.Normal
        Me.Left = (iFullScreenWidth - iDefaultWidth) / 2
        Me.Top = (iFullScreenHeight - iDefaultHeight) / 2
        Me.Width = iDefaultWidth
        Me.Height = iDefaultHeight
    End Sub
End Class
