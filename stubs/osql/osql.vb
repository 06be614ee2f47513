' Stand-in for SQL Server's osql.exe: runs a script's batches, split at lines that read GO, on the
' PostgreSQL stand-in through SqlHelper. Takes the -S -U -P -d and -i arguments that main.vb passes.
Imports System.Text
Imports Microsoft.ApplicationBlocks.Data

Module Osql
    Function Main(ByVal args() As String) As Integer
        Dim options As New Hashtable
        For Each arg As String In args
            options(arg.Substring(0, 2)) = arg.Substring(2)
        Next
        Dim conn As String = "server=" & options("-S") & ";database=" & options("-d") & ";uid=" & options("-U") & ";pwd=" & options("-P")
        Dim failed As Integer = 0
        Dim batch As New StringBuilder
        Dim lines As New ArrayList(File.ReadAllLines(options("-i")))
        lines.Add("GO")
        For Each line As String In lines
            If line.Trim.ToUpper <> "GO" Then
                batch.AppendLine(line)
            ElseIf batch.ToString.Trim <> "" Then
                Try
                    SqlHelper.ExecuteNonQuery(conn, CommandType.Text, batch.ToString)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                    failed += 1
                End Try
                batch.Length = 0
            End If
        Next
        Return failed
    End Function
End Module
