Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes the program's ini files (ValroTec.ini and each data101\&lt;No&gt;.txt): Shift_JIS
''' text of [section] lines, each followed by its key=value lines.
''' </summary>
Public Class IniFile

    Private enc As Encoding = Encoding.GetEncoding("shift_jis")

    ''' <summary>
    ''' The value of sKey in [sSection], trimmed of spaces and tabs (full-width spaces stay), or
    ''' sDefault when the file, the section or the key is missing. Section and key names compare
    ''' without case.
    ''' </summary>
    Public Function IniFileRead(ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String, ByVal sPath As String) As String
        Dim sLines As List(Of String) = IniLines(sPath)
        Dim iSection, iEnd, iKey As Integer
        iKey = KeyLine(sLines, sSection, sKey, iSection, iEnd)
        If iKey < 0 Then
            Return sDefault
        End If
        Return Mid(sLines(iKey), InStr(sLines(iKey), "=") + 1).Trim(" "c, ControlChars.Tab)
    End Function

    ''' <summary>
    ''' Sets sKey in [sSection] to sValue, creating the file, the section or the key as needed. An
    ''' existing key is replaced on its own line, and every other line stays.
    ''' </summary>
    Public Sub IniFileWrite(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String, ByVal sPath As String)
        Dim sLines As List(Of String) = IniLines(sPath)
        Dim iSection, iEnd, iKey As Integer
        iKey = KeyLine(sLines, sSection, sKey, iSection, iEnd)
        If iKey >= 0 Then
            sLines(iKey) = sKey & "=" & sValue
        ElseIf iSection >= 0 Then
            sLines.Insert(iEnd, sKey & "=" & sValue)
        Else
            sLines.Add("[" & sSection & "]")
            sLines.Add(sKey & "=" & sValue)
        End If
        File.WriteAllText(sPath, String.Join(vbCrLf, sLines.ToArray()) & vbCrLf, enc)
    End Sub

    Private Function IniLines(ByVal sPath As String) As List(Of String)
        If Not File.Exists(sPath) Then
            Return New List(Of String)
        End If
        Return New List(Of String)(File.ReadAllLines(sPath, enc))
    End Function

    ''' <summary>
    ''' The index of sKey's line in [sSection], or -1. iSection is set to the section's line (-1
    ''' when it is missing) and iEnd to the line after its last non-blank line, where a new key goes.
    ''' </summary>
    Private Function KeyLine(ByVal sLines As List(Of String), ByVal sSection As String, ByVal sKey As String, ByRef iSection As Integer, ByRef iEnd As Integer) As Integer
        Dim i, iPos As Integer
        Dim sLine As String
        iSection = -1
        iEnd = sLines.Count
        For i = 0 To sLines.Count - 1
            sLine = sLines(i).Trim(" "c, ControlChars.Tab)
            If sLine.StartsWith("[") Then
                If iSection >= 0 Then Exit For
                If String.Compare(sLine, "[" & sSection & "]", True) = 0 Then
                    iSection = i
                    iEnd = i + 1
                End If
            ElseIf iSection >= 0 And sLine <> "" Then
                iEnd = i + 1
                iPos = InStr(sLine, "=")
                If iPos > 0 AndAlso String.Compare(Mid(sLine, 1, iPos - 1).Trim(" "c, ControlChars.Tab), sKey, True) = 0 Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

End Class
