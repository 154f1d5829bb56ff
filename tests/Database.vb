Imports System.Diagnostics
Imports System.IO

''' <summary>
''' The site's database through psql: reloaded from the schema and seed before each test, and
''' read to see what a save left.
''' </summary>
Public Module Database
    ''' <summary>
    ''' Resolved once, the first time the module is used, and every schema and seed path is built
    ''' from it.
    ''' </summary>
    Private ReadOnly Root As String = FindRoot()

    Private Function FindRoot() As String
        Dim folder As String = AppContext.BaseDirectory
        ' Walks up from the test binaries' folder to the first folder that holds db/seed.sql; if
        ' none does, GetDirectoryName eventually returns Nothing and Path.Combine throws.
        Do Until File.Exists(Path.Combine(folder, "db", "seed.sql"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Return folder
    End Function

    Public Sub Reset()
        ' Schema and seed run in one psql call, schema first; with ON_ERROR_STOP the first failing
        ' statement ends the run.
        Psql("-f", Path.Combine(Root, "db", "schema.sql"), "-f", Path.Combine(Root, "db", "seed.sql"))
    End Sub

    Public Function Scalar(ByVal sql As String) As String
        ' -t and -A strip headers and alignment, so a one-value query yields only that value, and
        ' Trim drops the trailing newline; statements returning no rows yield an empty string.
        Return Psql("-tAc", sql).Trim()
    End Function

    Private Function Psql(ByVal ParamArray arguments() As String) As String
        Dim start As New ProcessStartInfo("psql") With {.RedirectStandardOutput = True, .RedirectStandardError = True}
        ' The fixed connection options go before the caller's arguments; ON_ERROR_STOP=1 makes any
        ' SQL error give a non-zero exit code, which the check below turns into an exception.
        For Each argument As String In {"-h", "127.0.0.1", "-p", "5433", "-U", "postgres", "-d", "laundry", "-q", "-v", "ON_ERROR_STOP=1"}.Concat(arguments)
            start.ArgumentList.Add(argument)
        Next
        Using process As Process = Process.Start(start)
            Dim output As String = process.StandardOutput.ReadToEnd()
            Dim errors As String = process.StandardError.ReadToEnd()
            process.WaitForExit()
            ' The exception carries psql's error text, so a failed reset or query fails the test
            ' with the database's own message.
            If process.ExitCode <> 0 Then Throw New InvalidOperationException(errors)
            Return output
        End Using
    End Function
End Module
