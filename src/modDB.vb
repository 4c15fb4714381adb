''' <summary>
''' Database access for frmMain. SQLite, through Mono.Data.Sqlite, stands in for the engine that the
''' SQL was written for. The file lies beside the program and is made from BookMarkSeiri.sql when it
''' does not exist yet.
''' </summary>
Module modDB
    Public ReadOnly C_BKCONN As String = "Data Source=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookMarkSeiri.db")

    Private Function OpenConnection(ByVal strConn As String) As SqliteConnection
        Dim blnNew As Boolean = Not IO.File.Exists(New SqliteConnectionStringBuilder(strConn).DataSource)
        Dim cn As New SqliteConnection(strConn)
        cn.Open()
        If blnNew Then
            Using cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookMarkSeiri.sql")), cn)
                cmd.ExecuteNonQuery()
            End Using
        End If
        Return cn
    End Function

    Public Function Select_Query(ByVal strSQL As String, ByVal strConn As String) As DataTable
        ' SQLite has no SELECT TOP n; it reads LIMIT n at the end of the query.
        Dim m As Match = Regex.Match(strSQL, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
        If m.Success Then
            strSQL = "SELECT " & strSQL.Substring(m.Length) & " LIMIT " & m.Groups(1).Value
        End If

        Dim dt As New DataTable
        Using cn As SqliteConnection = OpenConnection(strConn), da As New SqliteDataAdapter(strSQL, cn)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Sub Execute_Query(ByVal strSQL As String, ByVal strConn As String)
        Using cn As SqliteConnection = OpenConnection(strConn), cmd As New SqliteCommand(strSQL, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
