''' <summary>
''' Shared helpers for the jobs.
''' </summary>
Public Class CodeBank
    ''' <summary>
    ''' Reads a tab-delimited text file into a grid: each line is a row, each tab-separated field a
    ''' column. Rows with fewer fields leave the remaining columns empty.
    ''' </summary>
    Function TxtToArray(ByVal path As String) As String(,)
        Dim rows()() As String = IO.File.ReadAllLines(path).Select(Function(l) Split(l, vbTab)).ToArray()
        Dim result(rows.Length - 1, rows.Max(Function(r) r.Length) - 1) As String
        For row As Integer = 0 To rows.Length - 1
            For col As Integer = 0 To rows(row).Length - 1
                result(row, col) = rows(row)(col)
            Next
        Next
        Return result
    End Function
End Class
