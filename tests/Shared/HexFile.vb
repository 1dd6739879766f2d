''' <summary>Writes Intel HEX files for the firmware tests.</summary>
Public Module HexFile

    Private Function Record(ByVal type As Integer, ByVal address As Integer, ByVal data As Byte()) As String
        Dim bytes As New List(Of Byte) From {CByte(data.Length), CByte(address \ 256), CByte(address Mod 256), CByte(type)}
        bytes.AddRange(data)
        Dim sum As Integer = bytes.Sum(Function(b) CInt(b))
        bytes.Add(CByte((256 - sum Mod 256) Mod 256))
        Return ":" & String.Concat(bytes.Select(Function(b) b.ToString("X2")))
    End Function

    ''' <summary>
    ''' One record of 32 bytes across the 512-byte boundary at 0x1F0, and 16 bytes at 0x10000
    ''' through an extended linear address record, written first so that the blocks must be
    ''' sorted. Returns the file's bytes by address.
    ''' </summary>
    Public Function WriteSample(ByVal fileName As String) As Dictionary(Of Long, Byte)
        Dim image As New Dictionary(Of Long, Byte)
        Dim lines As New List(Of String)
        Dim add = Sub(upper As Integer, address As Integer, count As Integer)
                      Dim data = Enumerable.Range(0, count).Select(Function(i) CByte((address + i * 7 + upper) Mod 251 + 1)).ToArray()
                      lines.Add(Record(4, 0, {CByte(upper \ 256), CByte(upper Mod 256)}))
                      lines.Add(Record(0, address, data))
                      For i = 0 To count - 1
                          image(upper * 65536L + address + i) = data(i)
                      Next
                  End Sub
        add(1, 0, 16)
        add(0, &H1F0, 32)
        lines.Add(Record(1, 0, {}))
        File.WriteAllLines(fileName, lines)
        Return image
    End Function
End Module
