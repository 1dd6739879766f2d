''' <summary>
''' Loads an Intel HEX file into an in-memory image made of fixed-size blocks, each aligned to a
''' multiple of the block size. CaricaFileProg resets the shared state, splits every data byte into
''' its block through Find_Current_Buffer, sorts the blocks by address and can write a text dump.
''' buf_prog and n_buf are public and are read afterwards by the firmware upload code.
''' </summary>
Module Intel_HEX386

    ''' <summary>
    ''' Holds one aligned block. base_address is a multiple of block_size, and bytes no record
    ''' writes remain 0.
    ''' </summary>
    Public Structure prog_block
        Dim base_address As Long
        Dim b_prog() As Byte
    End Structure
    Public buf_prog() As prog_block
    ''' <summary>
    ''' n_buf counts the blocks in use and is reset to 0 at the start of each load.
    ''' </summary>
    Public n_buf As Integer
    Public p_buffer As Integer

    ''' <summary>
    ''' Searches the existing blocks linearly for one with the given base address; if none matches,
    ''' it appends a new zero-filled block and returns its index.
    ''' </summary>
    Function Find_Current_Buffer(ByVal address As Long, ByVal block_size As Integer) As Integer
        Dim i As Integer

        If n_buf > 0 Then
            For i = 0 To n_buf - 1
                If buf_prog(i).base_address = address Then
                    Return i
                End If
            Next
        End If
        ' ReDim Preserve grows the array by one element and keeps the blocks already filled.
        ReDim Preserve buf_prog(n_buf)
        ReDim buf_prog(n_buf).b_prog(block_size - 1)
        buf_prog(n_buf).base_address = address
        Find_Current_Buffer = n_buf
        n_buf = n_buf + 1
    End Function

    ''' <summary>
    ''' Reads an Intel HEX file into buf_prog, then sorts the blocks by address. Returns False if
    ''' the file is missing, a line does not start with a colon or a record is not hex digits.
    ''' </summary>
    Function CaricaFileProg(ByRef nome_file As String, ByVal block_size As Integer, ByVal debug_out As Boolean) As Boolean
        Dim base_address As Long
        Dim active_buffer As Long
        Dim current_buffer As Long
        Dim result As Boolean
        Dim file_name As String
        Dim base_line As Integer
        Dim i As Integer
        Dim j As Integer
        Dim temp_string As String
        Dim base_string As String
        Dim file_debug_out As System.IO.StreamWriter
        Dim last_byte As Integer
        Dim k As Integer
        Dim record_type As String
        Dim temp_prog_block As prog_block

        result = True
        If Dir(nome_file) <> "" And nome_file <> "" Then
            FileOpen(1, nome_file, OpenMode.Input)
            ' Starting a new load discards any image from a previous file.
            ReDim buf_prog(0)
            base_address = 0
            base_line = 0
            n_buf = 0
            Try
                ' Reading stops at the first line that does not begin with a colon.
                Do While Not EOF(1) And result = True
                    temp_string = LineInput(1)
                    If Mid(temp_string, 1, 1) = ":" Then
                        record_type = Mid(temp_string, 8, 2)
                        Select Case record_type
                            Case "00"
                                ' last_byte is the byte count minus one. For example, a count of 10 hex
                                ' gives last_byte 15, and i runs from 10 to 40, reading 16 pairs; the
                                ' checksum pair after them is not read. A count of 0 reads nothing.
                                last_byte = Convert.ToInt32(Mid(temp_string, 2, 2), 16) - 1
                                base_line = Convert.ToInt32(Mid(temp_string, 4, 4), 16)
                                k = 0
                                For i = 10 To last_byte * 2 + 10 Step 2
                                    ' With block_size 512, address 0x1234 (4660) gives block base
                                    ' 9 * 512 = 0x1200, and the next line gives offset 4660 mod
                                    ' 512 = 52 (0x34) inside it.
                                    active_buffer = ((base_address + base_line + k) \ block_size) * block_size
                                    current_buffer = Find_Current_Buffer(active_buffer, block_size)
                                    active_buffer = (base_address + base_line + k) Mod block_size
                                    buf_prog(current_buffer).b_prog(active_buffer) = Convert.ToInt32(Trim(Mid(temp_string, i, 2)), 16)
                                    k = k + 1
                                Next
                            ' End-of-file and start address records are ignored, and reading continues
                            ' to the real end of the file.
                            Case "01"
                            Case "02"
                                base_string = Mid$(temp_string, 10, 4)
                                ' An extended segment address is multiplied by 16, so 1000 hex
                                ' gives base 10000 hex for the data records that follow.
                                base_address = Convert.ToInt32(Trim(base_string), 16) * 16
                            Case "03"
                            Case "04"
                                base_string = Mid$(temp_string, 10, 4)
                                ' An extended linear address supplies the upper 16 bits, so 0001
                                ' gives base 10000 hex.
                                base_address = Convert.ToInt32(Trim(base_string), 16) * 65536L
                            Case "05"
                        End Select
                    Else
                        MsgBox("Errore formato file f", MsgBoxStyle.OkOnly, "Errore")
                        result = False
                    End If
                Loop
            Catch ex As Exception
                ' A record with characters that are not hex digits is a format error too.
                MsgBox("Errore formato file f", MsgBoxStyle.OkOnly, "Errore")
                result = False
            End Try
            FileClose(1)
        Else
            MsgBox("File non esistente " & nome_file, MsgBoxStyle.OkOnly, "Errore")
            result = False
        End If
        ' Blocks are created in the order their addresses first appear in the file, and this
        ' exchange sort puts them in ascending address order.
        For i = 0 To n_buf - 1
            For j = i To n_buf - 1
                If buf_prog(i).base_address > buf_prog(j).base_address Then
                    temp_prog_block = buf_prog(i)
                    buf_prog(i) = buf_prog(j)
                    buf_prog(j) = temp_prog_block
                End If
            Next
        Next
        If debug_out Then
            ' The last four characters, normally ".hex", are replaced by ".txt".
            file_name = Mid(nome_file, 1, Len(nome_file) - 4) & ".txt"
            file_debug_out = System.IO.File.CreateText(file_name)
            For i = 0 To n_buf - 1
                For j = 0 To buf_prog(i).b_prog.GetUpperBound(0)
                    ' A blank line separates blocks, and each run of 16 bytes starts a new line
                    ' with its address in hex.
                    If ((buf_prog(i).base_address + j) Mod block_size) = 0 Then
                        file_debug_out.Write(vbNewLine)
                    End If
                    If ((buf_prog(i).base_address + j) Mod 16) = 0 Then
                        file_debug_out.Write(vbNewLine & Hex(buf_prog(i).base_address + j) & vbTab & vbTab)
                    End If
                    ' Hex() adds no leading zero, so byte 5 is written as "5", not "05".
                    file_debug_out.Write(" " & Hex(buf_prog(i).b_prog(j)))
                Next
            Next
            file_debug_out.Close()
        End If
        CaricaFileProg = result
    End Function
End Module
