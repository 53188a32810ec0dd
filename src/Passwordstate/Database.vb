' The portal's SQLite database (Mono.Data.Sqlite); its path is the appSetting DatabasePath.
Imports Mono.Data.Sqlite

Namespace Passwordstate
    Friend Module Database
        ''' <summary>
        ''' Each call opens its own connection, and the caller owns it and must dispose it, as Query
        ''' and Execute do with Using.
        ''' </summary>
        Private Function Open() As SqliteConnection
            Dim path As String = System.Configuration.ConfigurationManager.AppSettings("DatabasePath")
            ' A path starting with ~ is resolved against the web application's root; any other
            ' path goes to SQLite unchanged.
            If path.StartsWith("~") Then path = System.Web.Hosting.HostingEnvironment.MapPath(path)
            Dim conn As New SqliteConnection("Data Source=" & path & ";Version=3;")
            conn.Open()
            Return conn
        End Function

        Private Function NewCommand(conn As SqliteConnection, sql As String, args As Object()) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, conn)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(args(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ' Values as SQLite gives them: Int64, String, Byte() or DBNull.
        Friend Function Query(sql As String, ParamArray args As Object()) As DataTable
            Dim dt As New DataTable
            Using conn = Open(), cmd = NewCommand(conn, sql, args), reader = cmd.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    ' Columns are typed Object, so a column whose rows hold different SQLite types
                    ' still loads.
                    dt.Columns.Add(reader.GetName(i), GetType(Object))
                Next
                ' One buffer serves every row, because Rows.Add copies its values into the new
                ' row.
                Dim values(reader.FieldCount - 1) As Object
                While reader.Read()
                    reader.GetValues(values)
                    dt.Rows.Add(values)
                End While
            End Using
            Return dt
        End Function

        Friend Sub Execute(sql As String, ParamArray args As Object())
            Using conn = Open(), cmd = NewCommand(conn, sql, args)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Module
End Namespace
