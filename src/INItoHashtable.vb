Imports System.IO

Namespace com.dorlara
    ''' <summary>
    ''' Reads and writes settings files whose lines are key, delimiter, value.
    ''' </summary>
    Public Class INItoHashtable
        ''' <summary>
        ''' Splits each line at the first occurrence of the delimiter, so with "|" the line "a|b|c"
        ''' gives key "a" and value "b|c". Lines without the delimiter are skipped, and a later
        ''' duplicate key overwrites an earlier one.
        ''' </summary>
        Public Shared Function ReadINI(ByVal path As String, ByVal delimiter As String) As Hashtable
            Dim table As New Hashtable
            For Each line As String In File.ReadAllLines(path)
                Dim i As Integer = line.IndexOf(delimiter)
                If i >= 0 Then table(line.Substring(0, i)) = line.Substring(i + delimiter.Length)
            Next
            Return table
        End Function

        Public Shared Sub WriteINI(ByVal table As Hashtable, ByVal path As String, ByVal delimiter As String)
            Dim writer As New StreamWriter(path, False)
            For Each entry As DictionaryEntry In table
                ' Entries are written in Hashtable order, not in the order they were read.
                writer.WriteLine(entry.Key & delimiter & entry.Value)
            Next
            writer.Close()
        End Sub
    End Class
End Namespace
