Imports Mono.Data.Sqlite

''' <summary>The site's database, read and reset by the tests.</summary>
Public Module Db
    ''' <summary>
    ''' The path climbs two folders from the test assembly into src/App_Data, so the tests read and
    ''' reset the same database file the site writes.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Browser).Assembly.Location), "..", "..", "src", "App_Data", "emr.db"))

    Public Function Query(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        ' The data adapter opens and closes the connection itself, so Query never calls Open.
        Using con As New SqliteConnection("Data Source=" & File), adapter As New SqliteDataAdapter(sql, con)
            adapter.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function Scalar(ByVal sql As String) As String
        ' Returns the first column of the first row as text and throws when the query returns no
        ' rows.
        Return Query(sql).Rows(0)(0).ToString()
    End Function

    Public Sub Execute(ByVal sql As String)
        Using con As New SqliteConnection("Data Source=" & File)
            con.Open()
            Using cmd As New SqliteCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Removes what earlier tests saved and gives the sample data back its states.</summary>
    Public Sub Reset()
        ' Visit 7001 goes back to 'C' and every other visit to 'O'. The out-patient tests rely on
        ' 7001 being locked and 7002 open. Vitals and the node tree are left unchanged.
        Execute("DELETE FROM EMR_ICC; DELETE FROM EMR_ICC_LOG; DELETE FROM EMR_ICN; DELETE FROM OP_CONSULT; UPDATE DOCTOR_SETTINGS SET LOAD_PREV_DYN_DATA = 'N'; " &
                "UPDATE OP_VISIT SET VSC_STATUS = CASE VSC_SLNO WHEN 7001 THEN 'C' ELSE 'O' END, RECONSULT = 'N', RSLT_READY = 'N'")
    End Sub
End Module
