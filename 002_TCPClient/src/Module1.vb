''' <summary>
''' Measures and slices strings by Shift_JIS byte count, not characters: each function encodes the
''' string, then counts or decodes a byte range.
''' </summary>
Module Module1
    Public Function bytMid(ByVal buf As String, ByVal S As Integer, ByVal L As Integer) As String
        Dim b As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        ' S is 1-based as in Mid, so S=3, L=2 decodes byte indices 2 and 3.
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetString(b, S - 1, L)
    End Function
    Public Function bytLeft(ByVal buf As String, ByVal L As Integer) As String
        Dim b As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetString(b, 0, L)
    End Function
    Public Function bytRight(ByVal buf As String, ByVal L As Integer) As String
        Dim b As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        ' For a 5-byte string and L=2, decoding starts at index 3.
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetString(b, CInt(bytLen(buf) - L), L)
    End Function
    Public Function bytLen(ByVal buf As String) As String
        Dim b As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        ' The count is returned as a String, which bytRight converts back with CInt.
        Return b.Length
    End Function

End Module
