Module ZZ_name
    ''' <summary>Stores the name's ASCII bytes into WW from index N on, with one 0 byte after them.</summary>
    Public Sub 别名回存WW(ByVal WW() As Byte, ByVal N As Integer, ByVal name As String)
        Dim b() As Byte = Text.Encoding.ASCII.GetBytes(name)
        b.CopyTo(WW, N)
        WW(N + b.Length) = 0
    End Sub
End Module
