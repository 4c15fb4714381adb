''' <summary>
''' Reads and writes BookMarkSeiri.ini beside the program: UTF-8, [section] lines and key=value lines.
''' </summary>
Module modSetting
    Private ReadOnly m_IniFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookMarkSeiri.ini")

    ''' <summary>
    ''' Returns the value of strKey in [strSection], or "" when it is not there.
    ''' </summary>
    Public Function Get_Setting(ByVal strSection As String, ByVal strKey As String) As String
        Dim lines() As String = IO.File.ReadAllLines(m_IniFile, Text.Encoding.UTF8)
        Dim i As Integer = FindKey(lines, strSection, strKey)
        If i < 0 Then
            Return ""
        End If
        Return lines(i).Trim.Substring(strKey.Length + 1)
    End Function

    ''' <summary>
    ''' Replaces the value of strKey in [strSection]; a key not found is added at the end under its
    ''' section.
    ''' </summary>
    Public Sub Put_Setting(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        Dim lines As New List(Of String)(IO.File.ReadAllLines(m_IniFile, Text.Encoding.UTF8))
        Dim i As Integer = FindKey(lines, strSection, strKey)
        If i < 0 Then
            lines.Add("[" & strSection & "]")
            lines.Add(strKey & "=" & strValue)
        Else
            lines(i) = strKey & "=" & strValue
        End If
        IO.File.WriteAllLines(m_IniFile, lines, New Text.UTF8Encoding(False))
    End Sub

    ''' <summary>
    ''' The index of the first strKey= line in [strSection], or -1.
    ''' </summary>
    Private Function FindKey(ByVal lines As IList(Of String), ByVal strSection As String, ByVal strKey As String) As Integer
        Dim strCurrent As String = ""
        For i As Integer = 0 To lines.Count - 1
            Dim strLine As String = lines(i).Trim
            If strLine.StartsWith("[") AndAlso strLine.EndsWith("]") Then
                strCurrent = strLine.Substring(1, strLine.Length - 2)
            ElseIf strCurrent = strSection AndAlso strLine.StartsWith(strKey & "=") Then
                Return i
            End If
        Next
        Return -1
    End Function
End Module
