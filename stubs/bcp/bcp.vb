' Stand-in for SQL Server's bcp.exe: loads a data file into a table of the PostgreSQL stand-in
' through SqlHelper, as `DB..TABLE in "FILE" -f"FORMAT" -SSERVER -UUSER -PPASS -mN` asks. The
' format file is bcp's non-XML one: version, field count, then per field host order, type, prefix
' length, data length, terminator ("" for a fixed-width field), server column order (0: not
' loaded), server column name and collation.
Imports System.Text.RegularExpressions
Imports Microsoft.ApplicationBlocks.Data

Module Bcp
    Function Main(ByVal args() As String) As Integer
        Dim target() As String = args(0).Split(New String() {".."}, StringSplitOptions.None)
        Dim options As New Hashtable
        For i As Integer = 3 To args.Length - 1
            options(args(i).Substring(0, 2)) = args(i).Substring(2)
        Next
        Dim maxErrors As Integer = CInt(options("-m"))
        Dim conn As String = "server=" & options("-S") & ";database=" & target(0) & ";uid=" & options("-U") & ";pwd=" & options("-P")

        Dim format() As String = File.ReadAllLines(options("-f"))
        Dim count As Integer = CInt(format(1).Trim)
        Dim lengths(count - 1) As Integer, terminators(count - 1) As String, loaded(count - 1) As Boolean
        Dim columns As New List(Of String), names As New List(Of String)
        For i As Integer = 0 To count - 1
            Dim field() As String = format(i + 2).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            lengths(i) = CInt(field(3))
            terminators(i) = Regex.Unescape(field(4).Trim(""""c))
            loaded(i) = field(5) <> "0"
            If loaded(i) Then
                columns.Add(field(6))
                names.Add("@p" & names.Count)
            End If
        Next
        Dim insert As String = "insert into " & target(1) & " (" & String.Join(", ", columns) & ") values (" & String.Join(", ", names) & ")"

        Dim data As String = File.ReadAllText(args(2))
        Dim pos As Integer = 0, rows As Integer = 0, errors As Integer = 0
        Do While pos < data.Length
            Dim values As New List(Of SqlParameter)
            For i As Integer = 0 To count - 1
                Dim value As String
                If terminators(i) = "" Then
                    value = data.Substring(pos, Math.Min(lengths(i), data.Length - pos))
                    pos += value.Length
                Else
                    Dim ends As Integer = data.IndexOf(terminators(i), pos)
                    If ends < 0 Then ends = data.Length
                    value = data.Substring(pos, ends - pos)
                    pos = Math.Min(ends + terminators(i).Length, data.Length)
                End If
                value = value.TrimEnd()
                If loaded(i) Then values.Add(New SqlParameter(names(values.Count), If(value = "", DBNull.Value, CObj(value))))
            Next
            Try
                SqlHelper.ExecuteNonQuery(conn, CommandType.Text, insert, values.ToArray())
                rows += 1
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                errors += 1
                If errors > maxErrors Then
                    Console.Error.WriteLine("Too many errors: the load stops.")
                    Exit Do
                End If
            End Try
        Loop
        Console.WriteLine(rows & " rows copied.")
        Return If(errors > maxErrors, 1, 0)
    End Function
End Module
