''' <summary>
''' Shared helpers for the jobs.
''' </summary>
Public Class CodeBank
    ''' <summary>
    ''' Reads a tab-delimited text file into a grid: each line is a row, each tab-separated field a
    ''' column. Rows with fewer fields leave the remaining columns empty.
    ''' </summary>
    Function TxtToArray(ByVal path As String) As String(,)
        Dim lines() As String = IO.File.ReadAllLines(path)
        Dim columns As Integer = lines.Max(Function(l) Split(l, vbTab).Length)
        Dim result(lines.Length - 1, columns - 1) As String
        For row As Integer = 0 To lines.Length - 1
            Dim fields() As String = Split(lines(row), vbTab)
            For col As Integer = 0 To fields.Length - 1
                result(row, col) = fields(col)
            Next
        Next
        Return result
    End Function
End Class
