Imports Microsoft.Win32

''' <summary>Jobs 1, 11 and 12: the start, the way back to the menu and out, and the Help menu.</summary>
Public Class StartTests

    Public Sub New()
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub FirstStartStampsTheRegistryAsksForTheCreatorThenOpensTheMenu()
        ' No creator is saved here, so the start shows Form9 first. Its step types the first line
        ' and registers it, and the OK answers 登録しますか？.
        Dim bMenuShown As Boolean
        OnShown(Forms.Form9, Sub()
                                 Forms.Form9._TextBox9(0).Text = "Xxxx"
                                 Forms.Form9.Button9_0.PerformClick()
                             End Sub)
        Answer("OK")
        OnShown(Forms.Form0, Sub()
                                 ' And is used instead of AndAlso, so both button captions are
                                 ' read. Button0_0 then opens the quotation form.
                                 bMenuShown = Forms.Form0.Button0_0.Text = "見積書の作成" And Forms.Form0.Button0_2.Text = "作成者の登録"
                                 Forms.Form0.Button0_0.PerformClick()
                             End Sub)
        Forms.Form1.Show()
        Done()

        ' The first start writes "0_" plus today's yyyyMMdd under the value named "1.02" of the
        ' program's key.
        Assert.Equal("0_" & Format(Now, "yyyyMMdd"), Registry.CurrentUser.OpenSubKey("SoftWare\RenreTix\ValroTec").GetValue("1.02"))
        Assert.Equal({"登録しますか？"}, Messages)
        Assert.Equal("Xxxx", New ValroTec.IniFile().IniFileRead("Profile", "TextBox0", "", IniPath))
        Assert.True(bMenuShown)
        Assert.True(Forms.Form1.Visible And Forms.Form1.Enabled)
        Assert.Equal("見積書作成君", Forms.Form1.Text)
    End Sub

    <Fact>
    Public Sub LaterStartsGoStraightToTheMenu()
        Dim f1 As ValroTec.Form1 = StartQuotation()
        ' A saved creator skips Form9 altogether.
        Assert.False(Forms.Form9.Visible)
        Assert.True(f1.Visible)
    End Sub

    <Fact>
    Public Sub BackToTheMenuAsksFirstThenExitFromTheMenuEndsTheProgram()
        Dim f1 As ValroTec.Form1 = StartQuotation()
        Answer("Cancel")
        ' Button1_1 asks before going back to the menu, and Cancel keeps the quotation form open.
        f1.Button1_1.PerformClick()
        Done()
        Assert.True(f1.Visible)

        Answer("OK")
        ' Item 4 of the File menu asks the same question; after OK the form is hidden, not closed.
        MenuItem(f1.MenuStrip1, 4).PerformClick()
        Done()
        Assert.Equal({"入力を中止しメニューに戻ります。", "入力を中止しメニューに戻ります。"}, Messages)
        Assert.False(f1.Visible)
        Assert.True(Forms.Form0.Visible)

        ' Exiting from the menu disposes the quotation form as well.
        Forms.Form0.Button0_3.PerformClick()
        Assert.True(f1.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitOrClosingTheFirstMenuEndsTheProgram()
        Call New ValroTec.IniFile().IniFileWrite("Profile", "TextBox0", "Xxxx", IniPath)
        Dim f1 As ValroTec.Form1 = Forms.Form1
        ' The menu's exit button is pressed on the very first menu, before the quotation form is
        ' ever used.
        OnShown(Forms.Form0, Sub() Forms.Form0.Button0_3.PerformClick())
        f1.Show()
        Done()
        Assert.True(f1.IsDisposed)

        Ui.Reset()
        Call New ValroTec.IniFile().IniFileWrite("Profile", "TextBox0", "Xxxx", IniPath)
        f1 = Forms.Form1
        ' Closing the menu window ends the program the same way the exit button does.
        OnShown(Forms.Form0, Sub() Forms.Form0.Close())
        f1.Show()
        Done()
        Assert.True(f1.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpShowsTheVersionHandsMailAndManualToTheSystemAndUninstalls()
        Dim f1 As ValroTec.Form1 = Forms.Form1
        Dim handedOff As New List(Of String)
        Dim bMenuStays As Boolean = True
        Call New ValroTec.IniFile().IniFileWrite("Profile", "TextBox0", "Xxxx", IniPath)
        OnShown(Forms.Form0, Sub()
                                 Dim help As ToolStripMenuItem = CType(Forms.Form0.MenuStrip0.Items(0), ToolStripMenuItem)
                                 For i As Integer = 0 To 1
                                     ' Help items 0 and 1 hand an address to the recording shell.
                                     ' Opened waits until the address has been written down, and
                                     ' the menu must stay visible meanwhile.
                                     help.DropDownItems(i).PerformClick()
                                     handedOff.Add(Opened())
                                     bMenuStays = bMenuStays And Forms.Form0.Visible
                                 Next
                                 help.DropDownItems(2).PerformClick()
                                 ' Item 2 shows the version box, and item 3 asks before deleting
                                 ' the registry key, then reports it. The three OKs answer those
                                 ' three boxes.
                                 help.DropDownItems(3).PerformClick()
                             End Sub)
        Answer("OK", "OK", "OK")
        f1.Show()
        Done()

        Assert.StartsWith("mailto:support@software.example?subject=あったらいいな機能&body=", handedOff(0))
        ' The mail body holds the program name and version, with line breaks encoded as %0D%0A.
        Assert.Contains("%0D%0Aアプリ名：見積書作成君 <Ver 1.02>%0D%0A", handedOff(0))
        Assert.Equal("http://www.software.example/", handedOff(1))
        Assert.True(bMenuStays)
        Assert.Equal(vbCrLf & "　　見積書作成君" & vbCrLf & vbCrLf & "　　ValroTec" & vbCrLf & "　　Ver 1.02" & vbCrLf & vbCrLf & "　　Copyright © 2015 Sample Works　　　　　" & vbCrLf, Messages(0))
        Assert.StartsWith("見積書作成君 で使用しているレジストリを削除します。", Messages(1))
        Assert.StartsWith("レジストリを削除しました。", Messages(2))
        ' The whole vendor key is gone, not only the program's own subkey.
        Assert.Null(Registry.CurrentUser.OpenSubKey("SoftWare\RenreTix"))
        ' After the registry is deleted, the program ends.
        Assert.True(f1.IsDisposed)
    End Sub

End Class
