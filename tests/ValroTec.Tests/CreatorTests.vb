''' <summary>Jobs 2, 3 and 4: the creator registration (Form9) opened from the menu.</summary>
Public Class CreatorTests

    Private ReadOnly ini As New ValroTec.IniFile

    ''' <summary>
    ''' Ui.Reset clears the ini, data, print page, registry key and open forms; writing
    ''' Profile/TextBox0 afterwards lets the program start at the menu instead of asking for a
    ''' creator first, as StartQuotation does.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
        ini.IniFileWrite("Profile", "TextBox0", "Xxxx", IniPath)
    End Sub

    ''' <summary>Opens Form9 from the start menu, runs the action in it, answers the message boxes
    ''' it raises, and leaves by 終了.</summary>
    Private Sub InCreatorForm(ByVal action As Action, ByVal ParamArray sAnswers() As String)
        ' The steps are only queued here; Form1.Show below starts the program, and the queued
        ' steps run from Ui's timer while the program's forms are up. Button0_2 is the menu's
        ' 作成者の登録 button.
        OnShown(Forms.Form0, Sub() Forms.Form0.Button0_2.PerformClick())
        OnShown(Forms.Form9, action)
        ' The answers are queued after the Form9 step, so they take the message boxes that the
        ' action raises, in order.
        Answer(sAnswers)
        ' Once Form9 closes, the menu shows again, and Button0_3 ends the program, which lets Show
        ' return.
        OnShown(Forms.Form0, Sub() Forms.Form0.Button0_3.PerformClick())
        Forms.Form1.Show()
        ' By this point every queued step must have run and no handler may have thrown.
        Done()
    End Sub

    <Fact>
    Public Sub RegistrationRestylesEachLineSavesTheProfileAndReloadsIt()
        ' Font values are read inside the action because the form is gone when the asserts run.
        ' fBold holds the size when the font is bold and 0 otherwise, so one number checks both.
        Dim fSize, fBold As Single
        InCreatorForm(Sub()
                          With Forms.Form9
                              .TextBox9_3.Text = "〒000-0000"
                              .ComboBox9_3.SelectedItem = "24"
                              fSize = .TextBox9_3.Font.Size
                              .CheckBox9_3.Checked = True
                              fBold = If(.TextBox9_3.Font.Bold, .TextBox9_3.Font.Size, 0)
                              ' Sizes are pixels scaled to the window (ixy), a little under 1 here.
                              .Button9_0.PerformClick()
                          End With
                      End Sub, "OK")
        ' Rounding absorbs the scaling. Both values round to the 24 that was chosen, and the
        ' second one shows that ticking the box kept that size.
        Assert.Equal(24, Math.Round(fSize))
        Assert.Equal(24, Math.Round(fBold))
        Assert.Equal("〒000-0000", ini.IniFileRead("Profile", "TextBox3", "", IniPath))
        Assert.Equal("24", ini.IniFileRead("Profile", "ComboBox3", "", IniPath))
        Assert.Equal("True", ini.IniFileRead("Profile", "CheckBox3", "", IniPath))
        Assert.Equal("False", ini.IniFileRead("Profile", "CheckBox4", "", IniPath))
        ' The "?" default would show a missing key. Registering writes every stamp key: Stamp as
        ' empty and the four positions as 100, 710, 100 and 100.
        Assert.Equal({"", "100", "710", "100", "100"}, {"Stamp", "StampTop", "StampLeft", "StampHeight", "StampWidth"}.Select(Function(k) ini.IniFileRead("Profile", k, "?", IniPath)))

        ' Next time the form loads what was saved.
        Forms.Form1 = Nothing : Forms.Form0 = Nothing : Forms.Form9 = Nothing
        ' Built from the text, size choice, check state and rounded font size that the reopened
        ' form shows. This is only the saved profile, because the form instances were set to
        ' Nothing just before.
        Dim sLoaded As String = ""
        InCreatorForm(Sub()
                          With Forms.Form9
                              sLoaded = .TextBox9_3.Text & " " & .ComboBox9_3.Text & " " & .CheckBox9_3.Checked & " " & Math.Round(.TextBox9_3.Font.Size)
                              ' Button9_1 leaves without saving; its question is answered OK.
                              .Button9_1.PerformClick()
                          End With
                      End Sub, "OK")
        Assert.Equal("〒000-0000 24 True 24", sLoaded)
    End Sub

    <Fact>
    Public Sub CancelAndBackToTheMenuAskBeforeDiscardingInput()
        ' Read between the two ways out, to prove that Cancel on the first question leaves the
        ' form open.
        Dim bStillOpen As Boolean
        InCreatorForm(Sub()
                          With Forms.Form9
                              .TextBox9_0.Text = "Changed"
                              .Button9_1.PerformClick()
                              bStillOpen = .Visible
                              ' Item 2 of the File menu asks the same question as Button9_1, and
                              ' here it is answered OK.
                              MenuItem(.MenuStrip9, 2).PerformClick()
                          End With
                      End Sub, "Cancel", "OK")
        Assert.True(bStillOpen)
        Assert.Equal({"入力を中止しメニューに戻ります。", "入力を中止しメニューに戻ります。"}, Messages)
        ' Neither way out saved the changed first line.
        Assert.Equal("Xxxx", ini.IniFileRead("Profile", "TextBox0", "", IniPath))
    End Sub

    <Fact>
    Public Sub SampleFillsTheTenLines()
        Dim sLines As String() = Nothing
        Dim bBold As Boolean
        InCreatorForm(Sub()
                          With Forms.Form9
                              ' Item 1 of the File menu fills in the sample. The two OK answers
                              ' take its message box and the one that registering raises.
                              MenuItem(.MenuStrip9, 1).PerformClick()
                              sLines = ._TextBox9.Select(Function(t) t.Text).ToArray()
                              bBold = .TextBox9_0.Font.Bold And Math.Round(.TextBox9_1.Font.Size) = 20
                              .Button9_0.PerformClick()
                          End With
                      End Sub, "OK", "OK")
        ' The sample keeps the registered first line ("Xxxx") rather than replacing it.
        Assert.Equal("Xxxx", sLines(0))
        Assert.Equal("○○○○株式会社", sLines(1))
        Assert.Equal("　　　　担当　○○", sLines(9))
        Assert.All(sLines, Sub(s) Assert.NotEqual("", s))
        Assert.True(bBold)
        ' The tenth line of the sample is saved as Profile/TextBox9.
        Assert.Equal("　　　　担当　○○", ini.IniFileRead("Profile", "TextBox9", "", IniPath))
    End Sub

    <Fact>
    Public Sub PrintImageIsBuiltFromTheFormsControls()
        ' A different saved value proves that the page uses the typed text and not the ini.
        ini.IniFileWrite("Profile", "TextBox1", "Saved Co.", IniPath)
        InCreatorForm(Sub()
                          With Forms.Form9
                              .TextBox9_1.Text = "Typed Co."
                              .ComboBox9_1.SelectedItem = "26"
                              .CheckBox9_1.Checked = True
                              ' Item 0 of the File menu writes the print page and hands it to the
                              ' recording browser that Opened reads.
                              MenuItem(.MenuStrip9, 0).PerformClick()
                              .Button9_1.PerformClick()
                          End With
                      End Sub, "OK")
        Dim sPage As String = ReadShiftJis(PrintPath)
        Assert.Equal(PrintPath, Opened())
        Assert.Contains("<tr><td class=""s-co1"">Typed Co.&nbsp;</td></tr>", sPage)
        ' A size chosen on the form is written as 26px. A size read from the saved profile shows
        ' up zero-padded in PrintTests (020px).
        Assert.Contains(".s-co1     {font-family: ＭＳ 明朝; font-size: 26px;", sPage)
        Assert.Matches("\.s-co1 .*font-weight: bold;", sPage)
        ' The untouched second line comes out at 18px and normal weight.
        Assert.Matches("\.s-co2 .*font-size: 18px;.*font-weight: normal;", sPage)
        ' No $word$ token is left unreplaced anywhere on the page.
        Assert.DoesNotMatch("\$\w*\$", sPage)
    End Sub

End Class
