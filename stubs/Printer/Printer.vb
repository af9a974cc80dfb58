Imports System.IO
Imports System.Text
''' <summary>
''' Stand-in for the fiscal printer, a device this machine lacks. It reads the frames that
''' FiscalPrinter writes from its end of a pseudo-terminal pair, prints one line per command and
''' answers each with a reply computed from what came in: the command code in hex, a space and the
''' data received. A frame whose checksum is wrong is answered with NAK (0x15).
''' </summary>
Module Printer

    Private ReadOnly cp1251 As Encoding = Encoding.GetEncoding(1251)

    Sub Main(ByVal args() As String)
        ' args(0): the path of the printer's end of the pair
        Using input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
              output As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Do
                Dim frame As List(Of Byte) = ReadFrame(input)
                If frame Is Nothing Then
                    Exit Do
                End If
                Dim bytes As Byte() = Answer(frame)
                output.Write(bytes, 0, bytes.Length)
                output.Flush()
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Reads 0x01, LEN, SEQ, CMD, DATA, 0x05, four BCC characters, 0x03 and returns LEN through
    ''' the BCC. LEN is 0x20 plus the count of bytes from LEN through 0x05, so DATA may hold any
    ''' byte. Returns Nothing at the end of the stream.
    ''' </summary>
    Private Function ReadFrame(ByVal input As Stream) As List(Of Byte)
        Dim b As Integer
        Do
            b = input.ReadByte()
            If b = -1 Then
                Return Nothing
            End If
        Loop Until b = &H1
        Dim frame As New List(Of Byte)
        b = input.ReadByte()
        If b = -1 Then
            Return Nothing
        End If
        frame.Add(CByte(b))
        For i As Integer = 1 To b - &H20 - 1 + 4 + 1
            b = input.ReadByte()
            If b = -1 Then
                Return Nothing
            End If
            frame.Add(CByte(b))
        Next
        frame.RemoveAt(frame.Count - 1) ' 0x03
        Return frame
    End Function

    ''' <summary>
    ''' Sum of the bytes modulo 65536, each of its four hex digits sent as 0x30 + digit.
    ''' </summary>
    Private Function BCC(ByVal bytes As IEnumerable(Of Byte)) As Byte()
        Dim sum As Integer = 0
        For Each b As Byte In bytes
            sum = (sum + b) And &HFFFF
        Next
        Return New Byte() {CByte(&H30 + (sum >> 12 And &HF)), CByte(&H30 + (sum >> 8 And &HF)), CByte(&H30 + (sum >> 4 And &HF)), CByte(&H30 + (sum And &HF))}
    End Function

    Private Function Answer(ByVal frame As List(Of Byte)) As Byte()
        Dim body As List(Of Byte) = frame.GetRange(0, frame.Count - 4)
        If Not BCC(body).SequenceEqual(frame.GetRange(frame.Count - 4, 4)) Then
            Console.WriteLine("NAK: wrong checksum")
            Return New Byte() {&H15}
        End If
        Dim seq As Byte = body(1)
        Dim cmd As Byte = body(2)
        Dim data As Byte() = body.GetRange(3, body.Count - 4).ToArray()
        Console.WriteLine(cmd.ToString("X2") & " " & cp1251.GetString(data))

        Dim reply As New List(Of Byte)
        reply.Add(0) ' LEN, set below
        reply.Add(seq)
        reply.Add(cmd)
        reply.AddRange(cp1251.GetBytes(cmd.ToString("X2") & " "))
        reply.AddRange(data)
        reply.Add(&H4)
        reply.AddRange({&H80, &H80, &H80, &H80, &H80, &H80}) ' six status bytes, no flag set
        reply.Add(&H5)
        reply(0) = CByte((&H20 + reply.Count) And &HFF)
        Dim whole As New List(Of Byte)
        whole.Add(&H1)
        whole.AddRange(reply)
        whole.AddRange(BCC(reply))
        whole.Add(&H3)
        Return whole.ToArray()
    End Function

End Module
