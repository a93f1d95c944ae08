' Byte-based counterparts of Mid, Left, Right and Len: each encodes its text as Shift_JIS, so
' positions and lengths count bytes rather than characters, matching the fixed byte offsets Send
' reads from replies. bytLen returns its count as a string.
Option Strict Off
Option Explicit On
Imports System.Text

Module Module1

    ''' <summary>
    ''' S is 1-based like Mid; for example bytMid("AFD   0001", 7, 4) returns "0001". A range beyond
    ''' the byte count makes GetString throw.
    ''' </summary>
    Public Function bytMid(ByVal buf As String, ByVal S As Integer, ByVal L As Integer) As String
        Dim ByteData() As Byte
        ByteData = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        ' Bytes are decoded with the same Shift_JIS they were encoded with.
        bytMid = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(ByteData, S - 1, L)
    End Function

    Public Function bytLeft(ByVal buf As String, ByVal L As Integer) As String
        Dim ByteData() As Byte
        ByteData = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        bytLeft = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(ByteData, 0, L)
    End Function

    Public Function bytRight(ByVal buf As String, ByVal L As Integer) As String
        Dim ByteData() As Byte
        ByteData = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        ' The slice starts L bytes before the end of the encoded text.
        bytRight = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(ByteData, bytLen(buf) - L, L)
    End Function

    Public Function bytLen(ByVal buf As String) As String
        Dim ByteData() As Byte
        ByteData = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(buf)
        bytLen = CStr(ByteData.Length)
    End Function
End Module
