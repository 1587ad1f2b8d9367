Imports System.Math
Imports System.Management
Imports System.IO
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.NetworkInformation

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once as the form loads. It sets the window titles, checks the stored machine value when
    ''' iAppCost is above 0, and builds the indexed control lists. Then it does first-run setup,
    ''' records each control's layout, and sets iStart. A failed check only sets iExit, so the rest
    ''' still runs and the form is closed again at the end.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim sVersion, sMac, sHttp As String

        AddHandler NetworkChange.NetworkAvailabilityChanged, AddressOf NetworkChange_NetworkAvailabilityChanged
        Me.Text = sAppName
        My.Forms.Form0.Text = sAppName
        My.Forms.Form9.Text = sAppName
        ' The value name is sAppVersion without "Ver ", so "Ver 1.2" gives "1.2". A missing key
        ' gives "" from Reg_Get, and a missing value gives Nothing, which VB also treats as equal
        ' to "" on the next line.
        sVersion = Reg_Get("SoftWare\RenreTix\" & sAppExe, Replace(sAppVersion, "Ver ", ""))
        If sVersion = "" Then
            ' An unconfirmed install is marked by "0_" followed by the date as yyyyMMdd. The
            ' prefix test below sends such a value to the server check.
            sVersion = "0_" & Format(Now, "yyyyMMdd")
            Reg_Put("SoftWare\RenreTix\" & sAppExe, Replace(sAppVersion, "Ver ", ""), sVersion)
        End If
        If iAppCost > 0 Then
            sMac = Mac_Get()
            sMac = Replace(sMac, ":", "")
            ' The colon-free hex MAC is parsed as base 16 and rewritten in decimal, e.g.
            ' "00000000010A" becomes "266". This decimal text is what gets stored and compared.
            sMac = Convert.ToString(Convert.ToInt64(sMac, 16), 10)
            ' A "0_" value means the server has not yet answered OK. Any response containing
            ' "OK<hr />" replaces the marker with the decimal MAC, so later starts take the
            ' comparison branch instead.
            If Mid(sVersion, 1, 2) = "0_" Then
                MsgBox("バージョンを確認します。", MsgBoxStyle.Exclamation, "メッセージ")
                sHttp = Http_Get()
                If InStr(sHttp, "OK<hr />") > 0 Then
                    Reg_Put("SoftWare\RenreTix\" & sAppExe, Replace(sAppVersion, "Ver ", ""), sMac)
                    MsgBox("バージョンを確認しました。", MsgBoxStyle.Exclamation, "メッセージ")
                Else
                    MsgBox("このパソコンでは使用できません。" & vbCrLf & "終了します。", MsgBoxStyle.Exclamation, "メッセージ")
                    ' Setting iExit first lets FormClosing skip its confirm-and-cancel step, so
                    ' Close really closes the form.
                    iExit = 1
                    Me.Close()
                End If
            ElseIf sVersion <> sMac Then
                MsgBox("このパソコンでは使用できません。" & vbCrLf & "終了します。", MsgBoxStyle.Exclamation, "メッセージ")
                iExit = 1
                Me.Close()
            End If
        End If

        ' List order fixes each control's index. The indexes are used as ini keys in saved files,
        ' as the Label_Key and Label_Tax numbers, and as the codes in grid header tags, so
        ' reordering would break existing data.
        _Button1.Clear()
        _Button1.Add(Button1_0)
        _Button1.Add(Button1_1)
        ' There is one row per button, with five slots: font size, top, left, height and width.
        ' The loops after SetSelect(1) fill them.
        ReDim _iButton1(_Button1.Count - 1, 4)
        _Label1.Clear()
        _Label1.Add(Label1_0)
        _Label1.Add(Label1_1)
        _Label1.Add(Label1_2)
        _Label1.Add(Label1_3)
        _Label1.Add(Label1_4)
        _Label1.Add(Label1_5)
        _Label1.Add(Label1_6)
        _Label1.Add(Label1_7)
        _Label1.Add(Label1_8)
        _Label1.Add(Label1_9)
        _Label1.Add(Label1_10)
        _Label1.Add(Label1_11)
        _Label1.Add(Label1_12)
        _Label1.Add(Label1_13)
        _Label1.Add(Label1_14)
        _Label1.Add(Label1_15)
        _Label1.Add(Label1_16)
        ReDim _iLabel1(_Label1.Count - 1, 4)
        _TextBox1.Clear()
        _TextBox1.Add(TextBox1_0)
        _TextBox1.Add(TextBox1_1)
        _TextBox1.Add(TextBox1_2)
        _TextBox1.Add(TextBox1_3)
        _TextBox1.Add(TextBox1_4)
        _TextBox1.Add(TextBox1_5)
        _TextBox1.Add(TextBox1_6)
        _TextBox1.Add(TextBox1_7)
        _TextBox1.Add(TextBox1_8)
        _TextBox1.Add(TextBox1_9)
        _TextBox1.Add(TextBox1_10)
        _TextBox1.Add(TextBox1_11)
        _TextBox1.Add(TextBox1_12)
        _TextBox1.Add(TextBox1_13)
        _TextBox1.Add(TextBox1_14)
        ReDim _iTextBox1(_TextBox1.Count - 1, 4)
        _DataGridView1.Clear()
        _DataGridView1.Add(DataGridView1_0)
        _DataGridView1.Add(DataGridView1_1)
        ' The third entry belongs to Form2, so index 2 in the grid lists and layout arrays refers
        ' to another form.
        _DataGridView1.Add(My.Forms.Form2.DataGridView2_0)
        ReDim _iDataGridView1(_DataGridView1.Count - 1, 4)
        ' This array has eleven slots per grid and is only sized here.
        ReDim _iDataGridView11(_DataGridView1.Count - 1, 10)

        ' Without the ini file named after sAppExe, SetSelect(-1) runs and Form9 is shown modally
        ' before the normal SetSelect(1).
        If Not File.Exists(sAppPath & "\" & sAppExe & ".ini") Then
            SetSelect(-1)
            My.Forms.Form9.ShowDialog()
        End If
        SetSelect(1)
        ' Mono leaves this form disabled after the start menu's modal loop.
        Me.Enabled = True

        ' Only row 1 of _iGroupBox1 is filled. It uses the same five-slot layout as the control
        ' arrays.
        _iGroupBox1(1, 0) = CInt(GroupBox1.Font.Size)
        _iGroupBox1(1, 1) = GroupBox1.Top
        _iGroupBox1(1, 2) = GroupBox1.Left
        _iGroupBox1(1, 3) = GroupBox1.Height
        _iGroupBox1(1, 4) = GroupBox1.Width
        ' Layouts are captured after SetSelect(1), so they record whatever that call left on the
        ' controls.
        For i = 0 To _Button1.Count - 1
            _iButton1(i, 0) = CInt(_Button1(i).Font.Size)
            _iButton1(i, 1) = _Button1(i).Top
            _iButton1(i, 2) = _Button1(i).Left
            _iButton1(i, 3) = _Button1(i).Height
            _iButton1(i, 4) = _Button1(i).Width
        Next
        For i = 0 To _Label1.Count - 1
            _iLabel1(i, 0) = CInt(_Label1(i).Font.Size)
            _iLabel1(i, 1) = _Label1(i).Top
            _iLabel1(i, 2) = _Label1(i).Left
            _iLabel1(i, 3) = _Label1(i).Height
            _iLabel1(i, 4) = _Label1(i).Width
        Next
        For i = 0 To _TextBox1.Count - 1
            _iTextBox1(i, 0) = CInt(_TextBox1(i).Font.Size)
            _iTextBox1(i, 1) = _TextBox1(i).Top
            _iTextBox1(i, 2) = _TextBox1(i).Left
            _iTextBox1(i, 3) = _TextBox1(i).Height
            _iTextBox1(i, 4) = _TextBox1(i).Width
        Next
        For i = 0 To _DataGridView1.Count - 1
            _iDataGridView1(i, 0) = CInt(_DataGridView1(i).Font.Size)
            _iDataGridView1(i, 1) = _DataGridView1(i).Top
            _iDataGridView1(i, 2) = _DataGridView1(i).Left
            _iDataGridView1(i, 3) = _DataGridView1(i).Height
            _iDataGridView1(i, 4) = _DataGridView1(i).Width
        Next
        ' InputCheck exits while iStart is 0. Setting it only now keeps the text changes made
        ' during setup from recomputing totals.
        iStart = 1

        If Not Directory.Exists(sAppPath & "\" & sDataFolder) Then
            Directory.CreateDirectory(sAppPath & "\" & sDataFolder)
        End If
        ' The close is repeated here because Load carries on after a failed check calls Me.Close.
        If iExit <> 0 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The WMI query lists adapters that have a MAC address, and only the first one returned is
    ''' used. The result is "" when there is none. Callers strip the colons themselves.
    ''' </summary>
    Public Function Mac_Get() As String
        Dim sMac As String
        Dim objMo As ManagementObject
        Dim objSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
        Dim objMoc As ManagementObjectCollection = objSearcher.Get()
        sMac = ""
        For Each objMo In objMoc
            sMac = CStr(objMo("MacAddress"))
            Exit For
        Next
        Return sMac
    End Function

    ''' <summary>
    ''' The key is opened read-only under the current user. A missing key gives "".
    ''' </summary>
    Public Function Reg_Get(ByVal sSubKeyName As String, ByVal sRegName As String) As String
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey(sSubKeyName, False)
        If rKey Is Nothing Then
            Return ""
        Else
            ' DirectCast requires the stored value to be a string. A value of another registry
            ' type makes this line throw.
            Dim sRegData As String = DirectCast(rKey.GetValue(sRegName), String)
            rKey.Close()
            Return sRegData
        End If
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key for writing and creates it if needed. The value is always stored
    ''' as a string.
    ''' </summary>
    Public Sub Reg_Put(ByVal sSubKeyName As String, ByVal sRegName As String, ByVal sRegData As String)
        Dim rKey As RegistryKey = Registry.CurrentUser.CreateSubKey(sSubKeyName)
        rKey.SetValue(sRegName, sRegData)
        rKey.Close()
    End Sub

    ''' <summary>
    ''' Creating the key first means DeleteSubKeyTree always finds a key to delete.
    ''' </summary>
    Public Sub Reg_Del(ByVal sSubKeyName As String)
        Dim rKey As RegistryKey = Registry.CurrentUser.CreateSubKey(sSubKeyName)
        rKey.Close()
        Registry.CurrentUser.DeleteSubKeyTree(sSubKeyName)
    End Sub

    ''' <summary>
    ''' The key must exist, because OpenSubKey gives Nothing for a missing key and SubKeyCount is
    ''' read from it directly.
    ''' </summary>
    Public Function Reg_SubCount(ByVal sSubKeyName As String) As Integer
        Dim iCount As Integer
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey(sSubKeyName, False)
        iCount = rKey.SubKeyCount
        Return iCount
    End Function

    ''' <summary>
    ''' The event can arrive off the UI thread, so the call is posted back to the form's thread.
    ''' Once there, the handler has no further work.
    ''' </summary>
    Public Sub NetworkChange_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As NetworkAvailabilityEventArgs)
        If Me.InvokeRequired Then
            Me.Invoke(New NetworkAvailabilityChangedEventHandler(AddressOf NetworkChange_NetworkAvailabilityChanged), New Object() {sender, e})
            Return
        End If
    End Sub

    ''' <summary>
    ''' It returns 1 only when a network is available and a ping to sServer succeeds within 1000 ms.
    ''' Any error jumps to L0 with the result still 0. Normal completion also falls through to L0,
    ''' so the Ping is disposed on both paths.
    ''' </summary>
    Public Function Ping_Completed() As Integer
        Dim objPing As Ping = Nothing
        On Error GoTo L0
        Ping_Completed = 0
        If NetworkInterface.GetIsNetworkAvailable() Then
            objPing = New Ping
            Dim objReply As PingReply = objPing.Send(sServer, 1000)
            If objReply.Status = IPStatus.Success Then
                Ping_Completed = 1
            End If
        End If
L0:
        If objPing IsNot Nothing Then objPing.Dispose()
    End Function

    ''' <summary>
    ''' It builds an HTTP/1.1 POST by hand on a raw TCP socket to port 80. It returns the whole raw
    ''' response, headers included, or "" when the ping fails or any socket step throws. Form1_Load
    ''' searches that text for "OK&lt;hr /&gt;".
    ''' </summary>
    Private Function Http_Get() As String
        If Ping_Completed() <> 0 Then
            Dim enc As System.Text.Encoding
            Dim ipEnd As IPEndPoint
            Dim sIniPath As String
            Dim ipAdd As IPAddress
            Dim ini As New IniFile
            sIniPath = sAppPath & "\" & sAppExe & ".ini"
            Dim bytSend As Byte()
            Dim sName As String
            Dim sMac As String = Replace(Mac_Get(), ":", "")
            Dim sock As Socket
            Dim sPage As String = "/appver.php"
            sName = ""
            Dim sParam, sReq As String
            ' Profile keys Text1 to Text9 are joined, each followed by "_", so nine empty values
            ' give nine underscores.
            For i As Integer = 0 To 8
                sName = sName & ini.IniFileRead("Profile", "Text" & CStr(i + 1), "", sIniPath) & "_"
            Next
            Dim ms As MemoryStream
            Dim bytRecv As Byte()
            Dim sRecv As String
            Dim iLen As Integer

            ' The values are sent without URL encoding. The trailing CRLF is part of the body and
            ' is counted in Content-Length.
            sParam = "s0=" & sAppExe & "&s1=" & Replace(sAppVersion, "Ver ", "") & "&s9=" & sMac & "&sn=" & sName & "&s10=" & CStr(iAppCost) & vbCrLf
            ' The length is counted in code page 932, while the request is encoded as shift_jis
            ' below. The header is correct only while both give the same bytes for the body.
            sReq = "POST " & sPage & " HTTP/1.1" & vbCrLf & "Host: " & sServer & vbCrLf & "Content-Type: application/x-www-form-urlencoded" & vbCrLf & "Content-Length: " & CStr(System.Text.Encoding.GetEncoding(932).GetByteCount(sParam)) & vbCrLf & vbCrLf & sParam
            enc = System.Text.Encoding.GetEncoding("shift_jis")
            bytSend = enc.GetBytes(sReq)
            ' Only the first DNS address is used. The socket is IPv4, so an address of another
            ' family fails in Connect and the Catch returns "".
            ipAdd = Dns.GetHostEntry(sServer).AddressList(0)
            ipEnd = New IPEndPoint(ipAdd, 80)
            sock = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Try
                sock.Connect(ipEnd)
                sock.Send(bytSend, bytSend.Length, SocketFlags.None)
                bytRecv = New Byte(4095) {}
                ms = New MemoryStream
                ' Receive returns 0 only when the server closes the connection, so the loop ends
                ' only then.
                Do
                    iLen = sock.Receive(bytRecv, bytRecv.Length, SocketFlags.None)
                    If iLen = 0 Then
                        Exit Do
                    End If
                    ms.Write(bytRecv, 0, iLen)
                Loop
                ' GetBuffer can be longer than the data written, so the decode is limited to
                ' ms.Length.
                sRecv = enc.GetString(ms.GetBuffer(), 0, CInt(ms.Length))
                ms.Close()
                sock.Shutdown(SocketShutdown.Both)
                sock.Close()
                Return sRecv
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' It saves the screen to the data folder as a file named after the key text box.
    ''' Label_Key.Text gives that box's index, and the same index picks the label used in the
    ''' messages.
    ''' </summary>
    Private Sub Button1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_0.Click
        If MsgBox("登録します。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "メッセージ") = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        Dim sFile, sIni As String
        Dim i As Integer
        Dim ini As IniFile
        Dim cInvalid As Char()
        Dim j, iPos As Integer
        Dim sNo As String = _TextBox1(CInt(Label_Key.Text)).Text
        ' The check list is the platform's invalid file-name characters plus an explicit set. For
        ' example, "A/1" is rejected at the IndexOfAny check, and the message shows "/".
        cInvalid = (New String(Path.GetInvalidFileNameChars()) & "\/:*?""<>|").ToCharArray()
        ini = New IniFile
        Dim sData As String
        Dim sw As StreamWriter
        Dim enc As System.Text.Encoding
        Dim ipEnd As IPEndPoint
        Dim ipAdd As IPAddress
        Dim bytSend As Byte()
        Dim sName, sMac As String
        Dim sock As Socket
        Dim sPage, sParam, sReq As String

        sFile = sAppPath & "\" & sDataFolder & "\" & sNo & ".txt"
        sIni = sAppPath & "\" & sAppExe & ".ini"
        If Not Directory.Exists(sAppPath & "\" & sDataFolder) Then
            Directory.CreateDirectory(sAppPath & "\" & sDataFolder)
        End If
        If sNo = "" Then
            MsgBox(_Label1(CInt(Label_Key.Text)).Text & "を入力してください。", MsgBoxStyle.Information, "メッセージ")
            Exit Sub
        End If
        iPos = sNo.IndexOfAny(cInvalid)
        If iPos >= 0 Then
            MsgBox(_Label1(CInt(Label_Key.Text)).Text & "に使用できな文字（" & Mid(sNo, iPos + 1, 1) & "）があります。", MsgBoxStyle.Information, "メッセージ")
            Exit Sub
        End If
        ' After the overwrite is confirmed, the old file is emptied. IniFileWrite writes key by
        ' key, so keys from an earlier, larger save would otherwise remain.
        If FileFound(sNo) = 1 Then
            If MsgBox(_Label1(CInt(Label_Key.Text)).Text & " " & sNo & " は登録済です。上書き登録しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "メッセージ") = MsgBoxResult.No Then
                Exit Sub
            End If
            sw = New StreamWriter(sFile, False, System.Text.Encoding.GetEncoding("shift_jis"))
            sw.Close()
        End If

        sData = Format(DateTimePicker1.Value, "yyyy/MM/dd")
        ini.IniFileWrite("Date", "Date", sData, sFile)
        For i = 0 To _TextBox1.Count - 1
            ' Only visible boxes are saved, each under its list index. Line breaks become "<br />"
            ' so multi-line text fits in one ini value.
            If _TextBox1(i).Visible Then
                sData = _TextBox1(i).Text
                sData = Replace(sData, vbCrLf, "<br />")
                ini.IniFileWrite("Text", CStr(i), sData, sFile)
                ' The box at the Label_Tax index is also written to the application ini as
                ' Tax/Tax. FormulaCheck and InputCheck read it as the fallback rate.
                If CDbl(Label_Tax.Text) = i Then
                    ini.IniFileWrite("Tax", "Tax", sData, sIni)
                End If
            End If
        Next
        ' Each cell is saved under "row-col", so row 2, column 4 becomes "2-4". RowCount includes
        ' any new-row placeholder, and its empty cells are written too.
        With DataGridView1_0
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    sData = CStr(.Rows(i).Cells(j).Value)
                    ini.IniFileWrite("Data0", CStr(i) & "-" & CStr(j), sData, sFile)
                Next
            Next
        End With
        With DataGridView1_1
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    sData = CStr(.Rows(i).Cells(j).Value)
                    ini.IniFileWrite("Data1", CStr(i) & "-" & CStr(j), sData, sFile)
                Next
            Next
        End With

        ' After saving, a notice is posted with the date and number in sn and s10=0. Unlike
        ' Http_Get, s1 keeps the "Ver " prefix. No response is read, errors are swallowed, and the
        ' success message appears either way.
        If Ping_Completed() <> 0 Then
            sMac = Replace(Mac_Get(), ":", "")
            sName = Format(DateTimePicker1.Value, "yyyyMMdd") & sNo
            sPage = "/appver.php"
            sParam = "s0=" & sAppExe & "&s1=" & sAppVersion & "&s9=" & sMac & "&sn=" & sName & "&s10=0" & vbCrLf
            sReq = "POST " & sPage & " HTTP/1.1" & vbCrLf & "Host: " & sServer & vbCrLf & "Content-Type: application/x-www-form-urlencoded" & vbCrLf & "Content-Length: " & CStr(System.Text.Encoding.GetEncoding(932).GetByteCount(sParam)) & vbCrLf & vbCrLf & sParam
            enc = System.Text.Encoding.GetEncoding("shift_jis")
            bytSend = enc.GetBytes(sReq)
            ipAdd = Dns.GetHostEntry(sServer).AddressList(0)
            ipEnd = New IPEndPoint(ipAdd, 80)
            sock = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Try
                sock.Connect(ipEnd)
                sock.Send(bytSend, bytSend.Length, SocketFlags.None)
                sock.Shutdown(SocketShutdown.Both)
                sock.Close()
            Catch ex As Exception
            End Try
        End If
        MsgBox("登録できました。", MsgBoxStyle.OkOnly, "メッセージ")
    End Sub

    ''' <summary>
    ''' Closing goes through Form1_FormClosing, which normally hides the form instead.
    ''' </summary>
    Private Sub Button1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This parameterless form is the one the File menu's preview item calls. It forwards 1 as the
    ''' argument.
    ''' </summary>
    Public Sub PrintView()
        PrintView(1)
    End Sub

    ''' <summary>
    ''' Form2's grid is entry 2 of _DataGridView1.
    ''' </summary>
    Private Sub TextFound()
        My.Forms.Form2.ShowDialog()
    End Sub

    ''' <summary>
    ''' It returns 1 when a .txt file in the data folder tree has the name sNo, and 0 otherwise. A
    ''' file in a subfolder yields "sub\name", which never matches, since the save path rejects "\".
    ''' </summary>
    Private Function FileFound(ByVal sNo As String) As Integer
        Dim iFound, i As Integer
        Dim sName As String
        Dim sFiles As String() = Directory.GetFiles(sAppPath & "\" & sDataFolder, "*.txt", SearchOption.AllDirectories)
        iFound = 0
        For i = 0 To sFiles.Length - 1
            sName = sFiles(i)
            sName = Replace(Mid(sName, Len(sAppPath & "\" & sDataFolder & "\") + 1), ".txt", "")
            If sName = sNo Then
                iFound = 1
                Exit For
            End If
        Next
        Return iFound
    End Function

    ''' <summary>
    ''' The clear is delegated to SetSelect(0) once the user confirms.
    ''' </summary>
    Private Sub TextClear()
        If MsgBox("クリアしますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "メッセージ") = MsgBoxResult.Ok Then
            SetSelect(0)
        End If
    End Sub

    ''' <summary>
    ''' Only one sAppExe value has sample data, and any other just clears the form and sets the
    ''' date. The rows sum to 190,000, tax at 8% adds 15,200, and the total is 205,200. Box 11 holds
    ''' 205,200 × 0.08 = 16,416.
    ''' </summary>
    Private Sub Sample()
        If MsgBox("サンプルを表示します。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "メッセージ") = MsgBoxResult.Ok Then
            SetSelect(0)
            DateTimePicker1.Value = Now
            Dim sRow() As String
            Select Case sAppExe
                Case "ValroTec"
                    _TextBox1(0).Text = "□□□□株式会社" & vbCrLf & "　　　　◇◇◇"
                    _TextBox1(1).Text = "○○○○○○○○"
                    _TextBox1(2).Text = "受注後２０日"
                    _TextBox1(3).Text = "御社ご指定場所"
                    _TextBox1(4).Text = "別途御協議"
                    _TextBox1(5).Text = "３０日"
                    _TextBox1(6).Text = "\205,200-(税込)"
                    _TextBox1(7).Text = "000000"
                    _TextBox1(8).Text = "8"
                    _TextBox1(9).Text = "205,200"
                    _TextBox1(10).Text = "190,000"
                    _TextBox1(11).Text = "16,416"
                    With DataGridView1_0
                        sRow = New String(4) {}
                        sRow(0) = "○○○○"
                        sRow(1) = "1"
                        sRow(2) = "式"
                        sRow(3) = "100,000"
                        sRow(4) = "100,000"
                        .Rows.Add(sRow)
                        sRow(0) = "□□□□"
                        sRow(1) = "2"
                        sRow(2) = "式"
                        sRow(3) = "45,000"
                        sRow(4) = "90,000"
                        .Rows.Add(sRow)
                        sRow(0) = "消費税(8%)"
                        sRow(1) = "1"
                        sRow(2) = "式"
                        sRow(3) = "15,200"
                        sRow(4) = "15,200"
                        .Rows.Add(sRow)
                        sRow(0) = "　－－－　以下余白　－－－"
                        sRow(1) = ""
                        sRow(2) = ""
                        sRow(3) = ""
                        sRow(4) = ""
                        .Rows.Add(sRow)
                        ' CellEnter paints the current cell yellow, so the sample resets it to
                        ' white.
                        .CurrentCell.Style.BackColor = Color.White
                        .CurrentCell.Style.SelectionBackColor = Color.White
                    End With
            End Select
        End If
    End Sub

    ''' <summary>
    ''' While iExit is 0, every close is cancelled. OK hides this form and shows Form0 instead, so
    ''' the form and its input stay alive. Only a nonzero iExit lets the form actually close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If iExit = 0 Then
            If MsgBox("入力を中止しメニューに戻ります。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "メッセージ") = MsgBoxResult.Ok Then
                My.Forms.Form0.Visible = True
                Me.Visible = False
            End If
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' This close also goes through Form1_FormClosing.
    ''' </summary>
    Public Sub Exit_()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each box passes its own index, and InputCheck runs only when that index equals
    ''' Label_Tax.Text. So only edits to the tax-rate box recompute the totals.
    ''' </summary>
    Private Sub TextBox1_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_0.TextChanged
        InputCheck(Label_Tax.Text, "0")
    End Sub

    Private Sub TextBox1_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_1.TextChanged
        InputCheck(Label_Tax.Text, "1")
    End Sub

    Private Sub TextBox1_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_2.TextChanged
        InputCheck(Label_Tax.Text, "2")
    End Sub

    Private Sub TextBox1_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_3.TextChanged
        InputCheck(Label_Tax.Text, "3")
    End Sub

    Private Sub TextBox1_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_4.TextChanged
        InputCheck(Label_Tax.Text, "4")
    End Sub

    Private Sub TextBox1_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_5.TextChanged
        InputCheck(Label_Tax.Text, "5")
    End Sub

    Private Sub TextBox1_6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_6.TextChanged
        InputCheck(Label_Tax.Text, "6")
    End Sub

    Private Sub TextBox1_7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_7.TextChanged
        InputCheck(Label_Tax.Text, "7")
    End Sub

    Private Sub TextBox1_8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_8.TextChanged
        InputCheck(Label_Tax.Text, "8")
    End Sub

    Private Sub TextBox1_9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_9.TextChanged
        InputCheck(Label_Tax.Text, "9")
    End Sub

    Private Sub TextBox1_10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_10.TextChanged
        InputCheck(Label_Tax.Text, "10")
    End Sub

    Private Sub TextBox1_11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_11.TextChanged
        InputCheck(Label_Tax.Text, "11")
    End Sub

    Private Sub TextBox1_12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_12.TextChanged
        InputCheck(Label_Tax.Text, "12")
    End Sub

    Private Sub TextBox1_13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_13.TextChanged
        InputCheck(Label_Tax.Text, "13")
    End Sub

    Private Sub TextBox1_14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1_14.TextChanged
        InputCheck(Label_Tax.Text, "14")
    End Sub
End Class
