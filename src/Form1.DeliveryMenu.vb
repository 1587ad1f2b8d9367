' Puts the program into delivery-slip mode: hides this form, relabels Form0's buttons and the
' Form9 and Form2 titles, shows Form0 modally when asked, then rebuilds the File menu.
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '==========
    '納品書メニュー（メニュー呼び出し）
    '==========
    Private Sub Menu111(ByVal i As Integer)
        '****************************************************************
        '納品書
        '****************************************************************
        Me.Visible = False
        '納品書ボタン等変更
        Form0.Button0_0.Visible = True
        Form0.Button0_1.Visible = False
        Form0.Button0_2.Visible = True
        ' Button0_1 is hidden, so Button0_2 is moved to Top 175.
        Form0.Button0_2.Top = 175
        Form0.Button0_0.Text = "納品書の作成"
        Form0.Button0_1.Text = ""
        Form0.Button0_2.Text = "作成者の登録"
        '納品書と作成者の登録のグループボックス文字(納品書/作成者登録)
        Form9.GroupBox9.Text = "作成者の登録"
        '納品書のタイトル
        Form2.Text = "納品一覧表"

        ' Only i = 1 opens Form0, and ShowDialog blocks, so the menu rebuild waits until Form0
        ' closes.
        Select Case i
            Case 1
                Form0.ShowDialog()
        End Select

        ' Clearing first keeps repeated calls from stacking duplicate File menus.
        MenuStrip1.Items.Clear()

        Dim objMenuFile As New ToolStripMenuItem
        objMenuFile.Text = "ファイル(&F)"
        objMenuFile.DropDownItems.Add("納品一覧表(&F)", Nothing, AddressOf TextFound)
        objMenuFile.DropDownItems.Add("印刷プレビュー(&P)", Nothing, AddressOf PrintView)
        objMenuFile.DropDownItems.Add("入力クリア(&C)", Nothing, AddressOf TextClear)
        objMenuFile.DropDownItems.Add("見積サンプル(&S)", Nothing, AddressOf Sample)
        ' Close is this form's own Close method.
        objMenuFile.DropDownItems.Add("メニューに戻る(&M)", Nothing, AddressOf Close)
        MenuStrip1.Items.Add(objMenuFile)
    End Sub

End Class
