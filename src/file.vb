Module file
    ''' <summary>Reads a text file into d() from index 0 and sets N to its line count.</summary>
    Public Function FileLoad(ByVal path As String, ByRef d() As String, ByRef N As Short) As Boolean
        Dim lines() As String = IO.File.ReadAllLines(path)
        lines.CopyTo(d, 0)
        N = CShort(lines.Length)
        Return True
    End Function
    ''' <summary>Writes lines 0 to N - 1 of d() as the whole file.</summary>
    Public Sub FileSave11(ByVal path As String, ByVal d() As String, ByVal N As Integer, ByVal flag As Boolean)
        Using w As New IO.StreamWriter(path, False)
            For Axi As Integer = 0 To N - 1
                w.WriteLine(d(Axi))
            Next
        End Using
    End Sub
End Module
