Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own forms as a user would. Steps wait in a queue and run from a Windows
''' Forms timer, which keeps ticking inside the program's modal loops (ShowDialog, MsgBox): each
''' step waits until its form is shown, then clicks or types. Every test starts from a clean state.
''' </summary>
Friend Module Ui

    ''' <summary>The program's default form instances (My.Forms), which are kept per thread.</summary>
    Public ReadOnly Property Forms As ValroTec.My.MyProject.MyForms
        Get
            Return ValroTec.My.MyProject.Forms
        End Get
    End Property
    Public ReadOnly AppPath As String = IO.Path.GetDirectoryName(GetType(ValroTec.Form1).Assembly.Location)
    Public ReadOnly IniPath As String = IO.Path.Combine(AppPath, "ValroTec.ini")
    Public ReadOnly DataPath As String = IO.Path.Combine(AppPath, "data101")
    Public ReadOnly PrintPath As String = IO.Path.Combine(AppPath, "print.htm")
    Private ReadOnly OpenedPath As String = IO.Path.Combine(AppPath, "opened.txt")
    ''' <summary>The texts of the message boxes answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    Private ReadOnly steps As New Queue(Of Func(Of Boolean))
    Private WithEvents clock As Timer
    Private lastStep As Date
    Private failure As Exception

    ''' <summary>No ini, no data101, no print page, no registry key and no form left open.</summary>
    Public Sub Reset()
        If clock Is Nothing Then
            AddHandler Application.ThreadException, Sub(sender, e) failure = If(failure, e.Exception)
            UseRecordingBrowser()
        Else
            clock.Dispose()
        End If
        failure = Nothing
        steps.Clear()
        Messages.Clear()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            f.Dispose()
        Next
        Forms.Form0 = Nothing : Forms.Form1 = Nothing : Forms.Form2 = Nothing : Forms.Form3 = Nothing : Forms.Form9 = Nothing
        If IO.File.Exists(IniPath) Then IO.File.Delete(IniPath)
        If IO.File.Exists(PrintPath) Then IO.File.Delete(PrintPath)
        If IO.File.Exists(OpenedPath) Then IO.File.Delete(OpenedPath)
        If IO.Directory.Exists(DataPath) Then IO.Directory.Delete(DataPath, True)
        If Registry.CurrentUser.OpenSubKey("SoftWare\RenreTix") IsNot Nothing Then
            Registry.CurrentUser.DeleteSubKeyTree("SoftWare\RenreTix")
        End If
        lastStep = Now
        clock = New Timer With {.Interval = 50}
        clock.Start()
    End Sub

    ''' <summary>Answers the next message boxes, one button each (OK, Cancel, Yes, No).</summary>
    Public Sub Answer(ParamArray sButtons() As String)
        For Each sButton As String In sButtons
            Dim sText As String = sButton
            steps.Enqueue(Function()
                              Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" And f.Visible)
                              If box Is Nothing Then Return False
                              Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                              box.Controls.OfType(Of Button).Single(Function(b) b.Text = sText).PerformClick()
                              Return True
                          End Function)
        Next
    End Sub

    ''' <summary>Runs an action once the form is shown, as its own message, so that it may open
    ''' further modal forms.</summary>
    Public Sub OnShown(ByVal f As Form, ByVal action As Action)
        steps.Enqueue(Function()
                          If Not f.Visible Or Application.OpenForms.Cast(Of Form).Any(Function(o) o.GetType().Name = "MessageBoxForm") Then Return False
                          f.BeginInvoke(Sub()
                                            Try
                                                action()
                                            Catch ex As Exception
                                                failure = If(failure, ex)
                                            End Try
                                        End Sub)
                          Return True
                      End Function)
    End Sub

    ''' <summary>Every queued step has run, and no event handler threw.</summary>
    Public Sub Done()
        If failure IsNot Nothing Then Throw New Exception("An event handler threw", failure)
        Assert.Empty(steps)
    End Sub

    ''' <summary>An IExplore.exe and an explorer.exe that write down what they are asked to open
    ''' stand first on PATH.</summary>
    Private Sub UseRecordingBrowser()
        Dim sDir As String = IO.Path.Combine(AppPath, "browser")
        IO.Directory.CreateDirectory(sDir)
        For Each sName As String In {"IExplore.exe", "explorer.exe"}
            Dim sExe As String = IO.Path.Combine(sDir, sName)
            IO.File.WriteAllText(sExe, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & OpenedPath & ".new' && mv '" & OpenedPath & ".new' '" & OpenedPath & "'" & vbLf)
            Process.Start("chmod", "+x " & sExe).WaitForExit()
        Next
        Environment.SetEnvironmentVariable("PATH", sDir & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>The page or address the browser or the shell was asked to open, once it has
    ''' written it down; the next call waits for the next one.</summary>
    Public Function Opened() As String
        For i As Integer = 1 To 100
            If IO.File.Exists(OpenedPath) Then
                Dim sOpened As String = IO.File.ReadAllText(OpenedPath).Trim()
                IO.File.Delete(OpenedPath)
                Return sOpened
            End If
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    Private Sub clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clock.Tick
        If steps.Count > 0 AndAlso steps.Peek()() Then
            steps.Dequeue()
            lastStep = Now
        ElseIf (Now - lastStep).TotalSeconds > If(failure Is Nothing, 30, 2) Then
            ' A modal form that no step answers would hold the run for ever: end it, saying why.
            Dim sOpen As String = String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name & " " & f.Text))
            Console.Error.WriteLine("Stuck with " & steps.Count & " steps left; open: " & sOpen & "; " & If(failure, "").ToString())
            Environment.Exit(1)
        End If
    End Sub

    ''' <summary>The program started with a creator already registered: the menu opens and
    ''' 見積書の作成 is chosen, so the quotation form is shown.</summary>
    Public Function StartQuotation() As ValroTec.Form1
        Call New ValroTec.IniFile().IniFileWrite("Profile", "TextBox0", "Xxxx", IniPath)
        OnShown(Forms.Form0, Sub() Forms.Form0.Button0_0.PerformClick())
        Forms.Form1.Show()
        Done()
        Return Forms.Form1
    End Function

    ''' <summary>Types a value into a grid cell and ends the edit, as Tab or a click elsewhere does.</summary>
    Public Sub Type(ByVal grid As DataGridView, ByVal iRow As Integer, ByVal iCol As Integer, ByVal sText As String)
        grid.CurrentCell = grid.Rows(iRow).Cells(iCol)
        grid.BeginEdit(True)
        grid.EditingControl.Text = sText
        grid.EndEdit()
    End Sub

    ''' <summary>A key pressed in a control, through its own key handling.</summary>
    Public Sub Press(ByVal c As Control, ByVal keys As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>A double-click on a grid row.</summary>
    Public Sub DoubleClick(ByVal grid As DataGridView, ByVal iRow As Integer)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, iRow)})
    End Sub

    ''' <summary>A mouse click on a control.</summary>
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>A File menu item of a form, by its position.</summary>
    Public Function MenuItem(ByVal strip As MenuStrip, ByVal i As Integer) As ToolStripItem
        Return CType(strip.Items(0), ToolStripMenuItem).DropDownItems(i)
    End Function

    Public Function ReadShiftJis(ByVal sPath As String) As String
        Return IO.File.ReadAllText(sPath, Text.Encoding.GetEncoding("shift_jis"))
    End Function

End Module
