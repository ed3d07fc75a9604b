Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' The SQLite data access the BLL classes share. The database is the "EMR" connection string of
    ''' web.config; args are parameter names and values in pairs ("@name", value), Nothing as NULL.
    ''' </summary>
    Friend Module Db

        ''' <summary>
        ''' Opens a new connection on every call. The caller owns it and must dispose it, as Query
        ''' and Execute do with Using.
        ''' </summary>
        Friend Function Connect() As SqliteConnection
            Dim con As New SqliteConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            con.Open()
            Return con
        End Function

        Private Function Command(ByVal con As SqliteConnection, ByVal sql As String, ByVal args() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, con)
            ' Arguments are read as name/value pairs. A trailing name with no value is skipped:
            ' five args bind two parameters.
            For i As Integer = 0 To args.Length - 2 Step 2
                ' A Nothing value is bound as DBNull.Value, so SQL sees NULL.
                cmd.Parameters.AddWithValue(CStr(args(i)), If(args(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function Query(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
            Dim dt As New DataTable
            Using con As SqliteConnection = Connect(), adapter As New SqliteDataAdapter(Command(con, sql, args))
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Runs on the caller's connection, so it can join that connection's transaction. The
        ''' connection stays open. Callers append SELECT last_insert_rowid() to read a new key.
        ''' </summary>
        Friend Function Scalar(ByVal con As SqliteConnection, ByVal sql As String, ByVal ParamArray args() As Object) As Object
            Using cmd As SqliteCommand = Command(con, sql, args)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Returns the number of rows changed. ChangeReconsultStatus tests it with &gt; 0.
        ''' </summary>
        Friend Function Execute(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
            Using con As SqliteConnection = Connect(), cmd As SqliteCommand = Command(con, sql, args)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

    End Module

End Namespace
