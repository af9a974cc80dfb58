Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Text.RegularExpressions
''' <summary>
''' Public command methods return plain text: the reply data, "" when no valid reply came, "COM port
''' error" on timeout, or "&lt;Parameter&gt; error" when an argument check fails. In that last case
''' nothing is sent. Callers must tell these results apart by their text.
''' </summary>
<ComClass(FiscalPrinter.ClassId, FiscalPrinter.InterfaceId, FiscalPrinter.EventsId)> Public Class FiscalPrinter
    Implements IDisposable

#Region "COM GUIDs"
    Public Const ClassId As String = "d72cc124-179d-41d4-8daf-21521b425491"
    Public Const InterfaceId As String = "27323c61-db47-4056-9f40-7ca9f6393e63"
    Public Const EventsId As String = "3749201f-75ee-41e2-bdeb-a75dc40272c2"
#End Region

#Region "The class is an OLE server. Information is provided to OLE clients by means of events"
    Public Event TimeoutData(ByVal strCMD As String) 'Raised when the sent CMD does not receive, as a response, the expected data, marked  with ENQ

    'Following events can be used to manage the cursor when a long command is executed
    Public Event BeginCommand() 'Raised at the beggining of the execution of a ECR CMD
    Public Event EndCommand() 'Raised when the execution of a ECR CMD is finished


#End Region

#Region "declare variables"
    'String sent to ECRs
    Private byteSeq As Byte 'Sequence number. Used in strSeq
    Private strOpen As String 'Opening symbol for all CMD to ECRs
    Private strLen As String 'The length of the stream to be followed. 
    Private strSeq As String 'The sequence number (symbol from space to 0x7f)
    Private strCmd As String 'Data in String format, ready to be sent to ECR
    Private strData As String 'required parameters to the selected CMD
    Private strClose As String 'Symbol for closing a CMD to ECRs
    Private strBCC As String 'Check sum
    Private strDivider As String 'Divides the commands

    'Declare  MySerialPort as System.IO.Ports.SerialPort
    Private MySerialPort As SerialPort

    Private responseTimeoutAsms As Integer 'How long to wait after sending a CMD
    Private boolDebug As Boolean
    Private DebuggerLog As String

#End Region

    ''' <summary>
    ''' Any exception here is swallowed, and the object is still created.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Try
            ' The first DoCmd advances this to 33 before it is used.
            byteSeq = 32
            strOpen = Chr(&H1)
            strLen = ""
            strSeq = ""
            strCmd = ""
            strData = ""
            strClose = Chr(&H5)
            strBCC = "" 'means no BCC at all
            strDivider = Chr(&H3)

            MySerialPort = New SerialPort
            ' Write converts strings to bytes with code page 1251. Replies are read byte by byte
            ' with ReadByte and Chr, which do not use this setting.
            MySerialPort.Encoding = Encoding.GetEncoding(1251) 'recognise the symbols above 0x7f
            boolDebug = False
            DebuggerLog = Directory.GetCurrentDirectory() & "\debug_fp3530.log"

        Catch
            'NOTHING
        Finally
            'NOTHING
        End Try

    End Sub

    ''' <summary>
    ''' Out-of-range values are ignored silently. Nothing is sent and nothing is returned. The
    ''' reply is read and dropped, so that it cannot reach the next command.
    ''' </summary>
    Public Sub AdvancePaper(ByVal Lines As Integer)
        '  Lines: 1..99
        If Lines < 1 Or Lines > 99 Then
            Exit Sub
        End If
        ' The count is sent as one character whose code is the number, not as digits, so 10 lines
        ' send Chr(10).
        DoCmdRead("2C", Chr(Lines))
    End Sub

    ''' <summary>
    ''' Checksum over a frame body. The character codes are summed, and the low 16 bits are written
    ''' as four hex digits. Each digit becomes the character 0x30 plus its value. Example: a sum of
    ''' 0x01A5 gives the codes 30 31 3A 35, that is "01:5". Outgoing frames and reply checks both
    ''' use this routine.
    ''' </summary>
    Private Function BCC(ByVal strLine As String) As String
        'BCC=Block Check Character, analogy of the line below in C++
        '#define BCC(a,b,c) (0x80+(a-0x1F)*0x10+((b-0x1F)&0xF0)/0x10+(c-0x1F))\
        '                  *0x100+0x80+((b-0x1F)&0x0F)*0x10+((c-0x1F)&0xF0)/0x10
        Dim tmpSum As Long
        Dim tmpHex As String
        Dim i As Integer

        BCC = "30303030"
        tmpHex = ""

        Try
            'Calculate BCC code
            tmpSum = 0
            ' The sum is kept in a Long. Only its last four hex digits are used, so the result is
            ' the sum modulo 65536.
            For i = 1 To strLine.Length
                tmpSum = tmpSum + Asc(Mid(strLine, i, 1))
            Next

            'Turn Decimal format to ASC (4 chars) format
            tmpHex = Right("0000" & Hex(tmpSum), 4)

            'Add the chars to form the BCC check (ASC format)
            tmpHex = "3" & Mid(tmpHex, 1, 1) & "3" & Mid(tmpHex, 2, 1) & "3" & Mid(tmpHex, 3, 1) & "3" & Mid(tmpHex, 4, 1)

            'Turn BCC to Char format
            BCC = Chr(CInt("&H" & Mid(tmpHex, 1, 2))) & Chr(CInt("&H" & Mid(tmpHex, 3, 2))) & Chr(CInt("&H" & Mid(tmpHex, 5, 2))) & Chr(CInt("&H" & Mid(tmpHex, 7, 2)))

        Catch
            'Nothing
        Finally
            'Nothing
        End Try


    End Function

    Public Function CancelReceipt() As String
        ' close fiscal receipt with total or print void (cancel) fiscal receipt
        ' print on display "AHYJIPOBAHHA YEK"
        '%%  << 1E >> 39 cr << 1F >> ZREG bln, id, errs
        CancelReceipt = DoCmdRead("39", "")
    End Function

    Public Function ChangeArticlePrice(ByVal Pass As String, ByVal Code As Integer, ByVal Price As Double) As String
        '  Pass: 4 chars long
        ' Price: 0..9 999 999.99
        '  Code:          1..14800
        If Code < 1 Or Code > 14800 Then
            ChangeArticlePrice = "Code error"
            Exit Function
        End If
        ' Math.Round rounds halves to even by default, so 0.125 becomes 0.12. Rounding comes
        ' before the range check, so 9999999.994 passes as 9999999.99.
        Price = Math.Round(Price, 2)
        If Price < 0 Or Price > 9999999.99 Then
            ChangeArticlePrice = "Price error"
            Exit Function
        End If
        ' Str always writes a period as decimal separator, plus a leading space for non-negative
        ' numbers, which Trim removes. 12.5 becomes "12.5" whatever the culture.
        ChangeArticlePrice = DoCmdRead("6B", "C" & Code.ToString & "," & Trim(Str(Price)) & "," & Pass)
    End Function

    Public Function ClearDisplay() As String
        ' clear info on display
        '%%  << 15 >> 21 cr << 16 >> OK cr br
        ClearDisplay = DoCmdRead("21", "")
    End Function

    Public Function ClearOperator(ByVal OperNum As Integer, ByVal Pass As String) As String
        '  Pass: 4 chars long
        ' OperNum: 1..16
        ' empty one operator's memory!!!
        If OperNum < 1 Or OperNum > 16 Then
            ClearOperator = "OperNum error"
            Exit Function
        End If
        ClearOperator = DoCmdRead("68", OperNum.ToString & "," & Pass)
    End Function

    Public Function ClearOperatorPassword(ByVal OperNum As Integer, ByVal AdmPass As String) As String
        '  Pass: 4 chars long
        ' OperNum: 1..16
        If OperNum < 1 Or OperNum > 16 Then
            ClearOperatorPassword = "OperNum error"
            Exit Function
        End If

        ClearOperatorPassword = DoCmdRead("77", OperNum.ToString & "," & AdmPass)
    End Function

    Public Function CloseFiscalReceipt() As String
        ' close fiscal receipt without total
        '%%  << 1E >> 38 cr << 1F >> ZREG bln, id, errs
        CloseFiscalReceipt = DoCmdRead("38", "")
    End Function

    Public Function CloseNonfiscalReceipt() As String
        ' close nonfiscal receipt
        '%%  << 1E >> 27 cr << 1F>> error code cr unfin str
        CloseNonfiscalReceipt = DoCmdRead("27", "")
    End Function

    ''' <summary>
    ''' Does nothing when the port is not open. Otherwise it waits until the output buffer is empty,
    ''' or BytesToWrite fails, before closing.
    ''' </summary>
    Public Sub ClosePort()
        Try

            If Not (MySerialPort.IsOpen = True) Then
                Exit Sub
            End If
            Dim BytesLeftToWrite As Integer
            BytesLeftToWrite = SerialPortBytesToWrite()

            Do Until BytesLeftToWrite = 0 Or BytesLeftToWrite = -1
                BytesLeftToWrite = SerialPortBytesToWrite()
            Loop

            MySerialPort.Close()
        Catch
            'nothing, it is just a command
        Finally
            'Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Sends the same code 38 as CloseFiscalReceipt.
    ''' </summary>
    Public Function CloseReturnReceipt() As String
        'Analogue to CloseFiscalReceipt for receipts
        CloseReturnReceipt = DoCmdRead("38", "")
    End Function

    ''' <summary>
    ''' Length character = number of characters from the sequence up to and including 0x05, plus
    ''' 0x20 + 1. Example: sequence, command and 0x05 with no data are 3 characters, giving 0x24.
    ''' </summary>
    Private Function CountBytes(ByVal strLine As String) As String

        ' LEN, the following line in C++
        '#define LEN(a)   (a+0x20+1)
        CountBytes = Chr(strLine.Length + &H20 + 1)
    End Function

    Public Function CutReceipt() As String
        ' full cut at the end of fiscal receipt
        ' %%  << 1E >> 2D cr << 1F >> error code cr unfin str
        CutReceipt = DoCmdRead("2D", "")
    End Function

    ''' <summary>
    ''' Sets the log folder and switches logging on or off. Always returns False. Unless a folder
    ''' below is accepted, the log is debug_fp3530.log in the current directory. If anything throws,
    ''' logging is switched off.
    ''' </summary>
    Public Function Debugger(ByVal Debug As Boolean, Optional ByVal DebuggerPath As String = "") As Boolean
        ' The trailing backslash makes GetDirectoryName return the folder itself rather than its
        ' parent. "C:\logs" becomes "C:\logs\", whose directory name is "C:\logs".
        If Not (DebuggerPath = "") And Not (Microsoft.VisualBasic.Right(DebuggerPath, 1) = "\") Then
            DebuggerPath = DebuggerPath & "\"
        End If

        Try
            DebuggerLog = Directory.GetCurrentDirectory() & "\debug_fp3530.log"

            ' GetDirectoryName returns Nothing for a drive root such as "C:\", and Nothing equals
            ' "" here. The root is then used as the log folder.
            If DebuggerPath <> "" AndAlso System.IO.Path.GetDirectoryName(DebuggerPath) = "" AndAlso Directory.Exists(DebuggerPath) Then
                While Microsoft.VisualBasic.Right(DebuggerPath, 1) = "\"
                    DebuggerPath = Microsoft.VisualBasic.Left(DebuggerPath, DebuggerPath.Length - 1)
                End While
                DebuggerLog = DebuggerPath & "\debug_fp3530.log"
            End If

            ' For any other existing folder, the log goes into that folder. An empty path, which
            ' GetDirectoryName rejects, keeps the current directory.
            If DebuggerPath <> "" AndAlso System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(DebuggerPath)) Then
                DebuggerLog = System.IO.Path.GetDirectoryName(DebuggerPath) & "\debug_fp3530.log"
            End If

            boolDebug = Debug

            Debugger = False
        Catch
            boolDebug = False
            Debugger = False
        End Try

    End Function

    ''' <summary>
    ''' Appends one timestamped line in code page 1251. Any error gives False instead of an
    ''' exception, so logging cannot stop a command.
    ''' </summary>
    Private Function DebuggerWrite(ByVal strLine As String) As Boolean
        Try
            My.Computer.FileSystem.WriteAllText(DebuggerLog, DateTime.Now & " " & strLine & vbCrLf, True, Encoding.GetEncoding(1251))

            ' 10485760 bytes is 10 * 1024 * 1024. After a rename, the next write starts a new file
            ' under the original name.
            If FileLen(DebuggerLog) > 10485760 Then
                ' RenameFile takes a bare name, so the archived log stays in the same folder,
                ' named with the current date and time in yyyy-MM-dd_HH-mm-ss form, so that a second
                ' rename on the same day finds no file of that name.
                My.Computer.FileSystem.RenameFile(DebuggerLog, "debug_fp3530_at_" & Format(DateTime.Now, "yyyy-MM-dd_HH-mm-ss") & ".log")
            End If
            DebuggerWrite = True
        Catch ex As Exception
            DebuggerWrite = False
        End Try
    End Function

    ''' <summary>
    ''' Unlike the other article calls, an out-of-range Code is not rejected. The letter A is sent
    ''' in place of the number.
    ''' </summary>
    Public Function DelArticle(ByVal Pass As String, ByVal Code As Integer) As String
        ' Pass: 4 chars long
        '  Del one product
        Dim strCode As String
        strCode = ""

        If Code <= 0 Or Code > 14800 Then
            strCode = "A"
        Else
            strCode = Code.ToString
        End If
        DelArticle = DoCmdRead("6B", "D" & strCode & "," & Pass)
    End Function

    ''' <summary>
    ''' Errors, for example on a closed port, are swallowed.
    ''' </summary>
    Public Sub DiscardDataInOutBuffers()
        Try
            MySerialPort.DiscardInBuffer()
            MySerialPort.DiscardOutBuffer()
        Catch ex As Exception
            'just make sure
        End Try


    End Sub

    Public Function DisplayDateTime() As String
        ' display current date & time
        '%%  << 15 >> 3F cr << 16 >> YYMMDD b br hh:mm:ss c br
        DisplayDateTime = DoCmdRead("3F", "")
    End Function

    ''' <summary>
    ''' Text beyond the limit is cut without notice. The same applies to the other display and print
    ''' text calls.
    ''' </summary>
    Public Function DisplayFreeText(ByVal text As String) As String
        ' display free text at anything
        ' up to 40 chars
        text = Left(text, 40)
        '%%  << 15 >> 64 cr << 16 >> text
        DisplayFreeText = DoCmdRead("64", text)
    End Function

    Public Function DisplayTextLL(ByVal text As String) As String
        ' display text at lower line of display
        ' up to 20 chars
        text = Left(text, 20)
        '%%  << 15 >> 23 cr << 16 >> text
        DisplayTextLL = DoCmdRead("23", text)
    End Function

    Public Function DisplayTextUL(ByVal text As String) As String
        ' display text at upper line of display
        ' up to 20 chars
        text = Left(text, 20)
        '%%  << 15 >> 2F cr << 16 >> text
        DisplayTextUL = DoCmdRead("2F", text)
    End Function

    ''' <summary>
    ''' Writes one framed command and does not wait for a reply. The frame is 0x01, length,
    ''' sequence, command, data, 0x05, four checksum characters, 0x03. The checksum covers the
    ''' length character through 0x05, but not the opening 0x01. Returns False when the port is
    ''' closed or the write throws.
    ''' </summary>
    Private Function DoCmd(ByVal CmdAsHex As String, Optional ByVal strDataAsCharacters As String = "") As Boolean
        Dim bytesToWrite As Integer

        Try
            If Not (MySerialPort.IsOpen = True) Then
                DoCmd = False
                Exit Function
            End If

            ' Waits until earlier output has left the buffer. A value of -1 means BytesToWrite
            ' threw, and that also ends the wait.
            bytesToWrite = SerialPortBytesToWrite()
            Do Until bytesToWrite = 0 Or bytesToWrite = -1
                bytesToWrite = SerialPortBytesToWrite()
            Loop

            ' The sequence runs 33..127 and then wraps to 32. Every call advances it, including
            ' calls whose reply is never read.
            byteSeq = byteSeq + 1
            If byteSeq = 128 Then
                byteSeq = 32
            End If
            strSeq = Chr(byteSeq)
            ' The command code comes in as two hex digits and is sent as the single character with
            ' that code, so "2C" becomes Chr(&H2C).
            strCmd = Chr(CInt("&H" & CmdAsHex))
            strData = strDataAsCharacters

            'FIRST, CALCULATE THE LENGTH OF THE STREAM TO BE SENT - Use Function CountBytes to calculate the length of the stream
            'FOLLOWED BY THE OPEN DELIMITER (STX)
            strLen = CountBytes(strSeq & strCmd & strData & strClose)

            'CONSTRUCT THE COMPLETE COMMAND (FIRST - AND BCC IF REQ'D)
            'NOTE: bcc (Block check character) is required BY the pc
            '       BCC VALUE IS appended TO THE STREAM

            strBCC = BCC(strLen & strSeq & strCmd & strData & strClose)

            'Finally , Complete the command stream by adding the terminating character
            MySerialPort.Write(strOpen & strLen & strSeq & strCmd & strData & strClose & strBCC & strDivider)

            'All done, whew...
            DoCmd = True

        Catch
            DoCmd = False
        End Try

    End Function

    ''' <summary>
    ''' Sends one command and waits for a checked reply. It returns the data part of the reply. A
    ''' 5-second silence returns "COM port error". An empty string means no reply passed the
    ''' checksum within five rounds, or a step threw, for example BytesToRead on a closed port.
    ''' BeginCommand is always raised first, and EndCommand exactly once on each of these paths.
    ''' </summary>
    Private Function DoCmdRead(ByVal CmdAsHex As String, Optional ByVal strDataAsCharacters As String = "") As String
        Dim intWaitCoeff As Integer
        Dim strFP As String
        Dim strReplyBCC As String
        Dim timStart As Double


        intWaitCoeff = 1
        DoCmdRead = ""
        strFP = ""
        strReplyBCC = ""

        RaiseEvent BeginCommand() 'Cursor handler at the beggining

        If boolDebug = True Then
            DebuggerWrite("Cmd: " & CmdAsHex & IIf(strDataAsCharacters = "", "", ", Data: " & strDataAsCharacters))
        End If

        Try
            ' The command is written only once. The five rounds below only re-read and never
            ' resend. The result of DoCmd is not checked here.
            DoCmd(CmdAsHex, strDataAsCharacters)


            ' Round n polls every responseTimeoutAsms * n ms. With the default of 100 ms that
            ' gives 100, 200, 300, 400 and 500 ms. Until OpenPort sets the value it is 0, and the
            ' poll does not sleep.
            While intWaitCoeff <= 5
                ' The 5-second limit restarts at each round. The Stopwatch timestamp, in seconds,
                ' does not wrap at midnight.
                timStart = Stopwatch.GetTimestamp() / Stopwatch.Frequency

                'Loop here until timeout or response
                While MySerialPort.BytesToRead = 0
                    Threading.Thread.Sleep(responseTimeoutAsms * intWaitCoeff)
                    If timStart + 5.0 < Stopwatch.GetTimestamp() / Stopwatch.Frequency Then
                        If boolDebug = True Then
                            DebuggerWrite("COM port error. No reply within 5.0 seconds")
                        End If
                        ' On this path EndCommand is raised before TimeoutData.
                        RaiseEvent EndCommand() 'Cursor handler at the end
                        RaiseEvent TimeoutData(CmdAsHex)
                        Return "COM port error"
                    End If
                End While

                ' Only bytes that have already arrived are read. A reply that arrives in pieces is
                ' checked once it is as long as the shortest reply, 17 characters, and until it
                ' passes, each round appends what arrived since.
                While MySerialPort.BytesToRead > 0
                    strFP = strFP & Chr(MySerialPort.ReadByte())
                End While

                If boolDebug = True Then
                    DebuggerWrite("Sleep: " & (responseTimeoutAsms * intWaitCoeff).ToString & "ms, Raw response: " & strFP)
                End If


                ' A lone 0x15 or 0x16 byte is not taken as a reply. It is cleared, and the next
                ' round waits again.
                If strFP = Chr(&H15) Or strFP = Chr(&H16) Then
                    strFP = ""
                Else
                    ' Leading 0x16 bytes are dropped before the positions below are counted.
                    While Left(strFP, 1) = Chr(&H16)
                        strFP = Mid(strFP, 2)
                    End While
                    If Len(strFP) >= 17 Then
                        ' Assumed reply layout: the last character is the terminator and the four
                        ' before it are the checksum. The checksum covers character 2 up to just
                        ' before those four.
                        strReplyBCC = Mid(strFP, strFP.Length - 4, 4)
                        If Me.BCC(Mid(strFP, 2, strFP.Length - 6)) = strReplyBCC Then
                            ' Data starts at character 5, after four leading characters, and the
                            ' last 13 characters are cut off. Example: a 30-character reply yields
                            ' characters 5..17, which is 13 characters.
                            DoCmdRead = Mid(strFP, 5, strFP.Length - 17)
                            If boolDebug = True Then
                                DebuggerWrite("Data response: " & DoCmdRead)
                            End If
                            Exit While
                        ElseIf boolDebug = True Then
                            DebuggerWrite("The calculated checksum (" & Me.BCC(Mid(strFP, 2, strFP.Length - 6)) & ") is not equal to the returned (" & strReplyBCC & ")" & DoCmdRead)
                        End If
                    End If
                End If
                ' Reached after an ignored lone byte, a short reply or a failed checksum. After round
                ' 5 the loop ends with the result still "".
                intWaitCoeff = intWaitCoeff + 1
            End While

            RaiseEvent EndCommand() 'Cursor handler at the end

        Catch ex As Exception
            RaiseEvent EndCommand() 'Cursor handler at the end

            If boolDebug = True Then
                DebuggerWrite("Exception: " & ex.Message)
            End If

            DoCmdRead = ""
        End Try

    End Function

    Public Function EnableCutCheck(ByVal Enabled As Boolean) As String
        ' enable check system if cut
        EnableCutCheck = DoCmdRead("2B", "C" & IIf(Enabled = True, "1", "0"))
    End Function

    Public Function EnableLogo(ByVal Enabled As Boolean) As String
        ' enable/disable logo
        EnableLogo = DoCmdRead("2B", "L" & IIf(Enabled = True, "1", "0"))
    End Function

    Public Function EnableSmallFont(ByVal Enabled As Boolean) As String
        ' enable small font
        EnableSmallFont = DoCmdRead("2B", "J" & IIf(Enabled = True, "1", "0"))
    End Function

    ''' <summary>
    ''' TaxNum and TaxNumType are sent only when TaxNum is not empty. TaxNumType is checked even
    ''' when it is not sent.
    ''' </summary>
    Public Function Fiscalise(ByVal Pass As String, ByVal SerNum As String, Optional ByVal TaxNum As String = "", Optional ByVal TaxNumType As Integer = 0) As String
        '  Pass: 4 chars long
        ' TaxNum: 12 digits if private persone or 10 digits if firm
        ' TaxNumType: 0-private, 1-VAT number
        If TaxNumType < 0 Or TaxNumType > 1 Then
            Fiscalise = "TaxNumType error"
            Exit Function
        End If
        Fiscalise = DoCmdRead("48", Pass & "," & SerNum & IIf(TaxNum = "", "", "," & TaxNum & "," & TaxNumType.ToString))
    End Function

    Public Function GetArticle(ByVal Code As Integer) As String
        '  Code: 1..14 800
        If Code < 1 Or Code > 14800 Then
            GetArticle = "Code error"
            Exit Function
        End If
        ' All article calls use code 6B. The leading letter selects the action: C, D, R, I, F, N
        ' or P.
        GetArticle = DoCmdRead("6B", "R" & Code.ToString)
    End Function

    Public Function GetArticlesInfo() As String
        GetArticlesInfo = DoCmdRead("6B", "I")
    End Function

    Public Function GetCorectSums() As String
        ' correct sums a value for correcting after last recorded sale, storno, nulloutput, isolated disconnect or purchase
        ' of some value before root reception
        '%% << 1E >> 43 cr << 1F >> ZREG bln, id, errs
        GetCorectSums = DoCmdRead("43", "")
    End Function

    Public Function GetCurrentSums(ByVal Param As Integer) As String
        ' 0 all sums  1 serving sums
        ' 2 TOBIGAR  3 CIXOBOH
        If Param < 0 Or Param > 3 Then
            ' Values outside 0..3 fall back to 0 instead of being rejected.
            Param = 0
        End If
        '%% << 1E >> 41 b cr << 1F >> n, incom, expenses, corrincom cr correxp,
        ' corrdisc, stornmax, nullout, issueout, recgame, sbeldetmax cr recpain, incomdisc
        GetCurrentSums = DoCmdRead("41", Param.ToString)
    End Function

    Public Function GetCurrentTaxRates() As String
        ' receive current tax rate´s values
        '%%  << 1E >> 61 cr << 1F >> lett, percent b br
        GetCurrentTaxRates = DoCmdRead("61", "")
    End Function

    Public Function GetDateTime() As String
        ' get current date & time
        '%% >> 3E cr << YYMMDD, hh:mm cr << 1F >> ZREG bln, id, errs
        GetDateTime = DoCmdRead("3E", "")
    End Function

    Public Function GetDayInfo() As String
        ' get a short statement for the daily sales
        '%%  << 15 >> 6E cr << 16 >> number b Sum cr number b Sum - daily sales of goods by the operators begin repeated here
        GetDayInfo = DoCmdRead("6E", "")
    End Function

    Public Function GetDiagnosticInfo(ByVal CalcCRC As Boolean) As String
        ' get diagnostic information, CalcCRC - Check
        '%%  << 1E >> 5A b cr << 1F >> system_information, CRC    or   << 1E >> 5A3e3eb cr << 1F >> system_information
        GetDiagnosticInfo = DoCmdRead("5A", IIf(CalcCRC = True, "1", "0"))
    End Function

    Public Function GetFirstArticle() As String
        '  Just look the manual
        GetFirstArticle = DoCmdRead("6B", "F")
    End Function

    Public Function GetFiscalClosureStatus(Optional ByVal Current As Boolean = True) As String
        ' serving: ZREG bln, id, errs or MESSAGE bln, id, errs
        ' 28 >> nrec, Date, TIME, TIME   or    498 >> slog, dlog, TIME, TIME
        '%%  << 1E >> 4C b cr << 1F >> ZREG bln, id, errs cr << 1E >> 28 nzrep, Date, DLOGBEG, DLOGEND cr << 1F >> ZREG bln, id, errs cr << 1E >> 498 slog, DLOG cr << 1F >> ZREG bln, id, errs
        GetFiscalClosureStatus = DoCmdRead("4C", IIf(Current = True, "T", ""))
    End Function

    Public Function GetFreeClosures() As String
        ' By here are received count written by FD closures
        ' 0-22 >> MAXZREPORTS, FREEZREPORTS
        '%%  << 1E >> 44 cr << 1F >> ZREG bln, id, errs
        GetFreeClosures = DoCmdRead("44", "")
    End Function

    Public Function GetHeader(ByVal Line As Integer) As String
        '  Line: 1..8
        ' by here we request Nth Line of fiscal receipt header
        '%%  << 15 >> 2B 491e3 cr << 16 >> text
        ' OR
        '%%  << 15 >> 2B 503e3 cr << 16 >> text
        If Line < 1 Or Line > 8 Then
            GetHeader = "Line error"
            Exit Function
        End If
        GetHeader = DoCmdRead("2B", "I" & (Line - 1).ToString)
    End Function

    Public Function GetLastReceiptNum() As String
        ' get last fiscal receipt number
        '%%  << 1E >> 71 cr << 1F >> n cr n cr n
        GetLastReceiptNum = DoCmdRead("71", "")
    End Function

    Public Function GetNextArticle() As String
        ' just see the manual
        GetNextArticle = DoCmdRead("6B", "N")
    End Function

    ''' <summary>
    ''' This call accepts operators 1..13, while the other operator calls accept 1..16.
    ''' </summary>
    Public Function GetOperatorInfo(ByVal OperNum As Integer) As String
        '  OperNum: 1..13
        ' get info about operator
        '%%  << 15 >> 70 n cr << 16 >> common_sell, commisión,TIME b HORA
        '%%  << 15 >> 70 n cr << 16 >> common_sell, commisión, corrections_sell, corrections_comission, TIME b HORA
        If OperNum < 1 Or OperNum > 13 Then
            GetOperatorInfo = "OperNum error"
            Exit Function
        End If
        GetOperatorInfo = DoCmdRead("70", OperNum.ToString)
    End Function

    Public Function GetReceiptInfo() As String
        ' get last information about fiscal receipt
        '%%  << 15 >> 67 cr << 16 >> Fiscal_Receipt cr Error_Receipt cr FreeText cr parameters цr tax_group b a b
        GetReceiptInfo = DoCmdRead("67", "")
    End Function

    Public Function GetStatus(Optional ByVal Wait As Boolean = True) As String
        ' getting status of ECR - see Учаси протокол
        '  Wait: if True, wait for free device, if false and device is busy, returns empty string
        '%%  << 15 >> 4A W cr << 16 >> s1, s0
        '%%  << 15 >> 4A X cr << 16 >>   OR   << 15 >> 4AX cr << 17 >> ENQ s1 s0
        GetStatus = DoCmdRead("4A", IIf(Wait, "W", "X"))
    End Function

    Public Function GetTaxNumber() As String
        ' get the tax number
        '%%  << 1E >> 63 cr << 1F >> taxn, TaxNumType cr
        GetTaxNumber = DoCmdRead("63", "")
    End Function

    Public Function InOut(ByVal Sum As Double) As String
        ' just see the manual
        ' Sum: -9 999 999.00 .. 9 999 999.00
        Sum = Math.Round(Sum, 2)
        ' There is no range check. Str keeps the minus sign, so -5.5 goes out as "-5.5".
        InOut = DoCmdRead("46", Trim(Str(Sum)))
    End Function

    Public Function IsPortOpen() As Boolean
        If MySerialPort Is Nothing Then
            IsPortOpen = False
        Else
            IsPortOpen = MySerialPort.IsOpen
        End If
    End Function

    Public Function LastFiscalClosure(ByVal Param As Integer) As String
        ' available for:
        ' 0 - information for last fiscal closure
        ' 1 - information for last fiscal closure and for the beggining of shange
        ' cancelling of last fisdal closure
        If Param <> 1 Then
            Param = 0
        End If
        LastFiscalClosure = DoCmdRead("40", Param.ToString)
    End Function

    Public Function LoadLogo(ByVal Pass As String, ByVal RowNumber As Integer, ByVal Data As String)
        '  Pass: 4 chars long
        '  RowNumber: 0..95

        If RowNumber < 0 Or RowNumber > 95 Then
            LoadLogo = "RowNumber error"
            Exit Function
        End If
        LoadLogo = DoCmdRead("73", Pass & "," & RowNumber.ToString & "," & Data)
    End Function

    Public Function MakeReceiptCopy(ByVal Count As Integer) As String
        ' Just see cout
        ' print copies of last fiscal receipt
        If Count <> 2 Then
            Count = 1
        End If
        MakeReceiptCopy = DoCmdRead("6D", Count.ToString)
    End Function

    Public Function OpenDrawer() As String
        ' open drawer
        '%% >> 6A cr << 1F >> ZREG bln, id, errs
        OpenDrawer = OpenDrawerEx()
    End Function

    Public Function OpenDrawerEx(Optional ByVal Msc As Integer = 20) As String
        ' open drawer
        ' Msc: 5..150ms open time (real open time = (msc/5)*5 ms)
        '%% >> 6A cr << 1F >> ZREG bln, id, errs
        If Msc < 5 Or Msc > 150 Then
            OpenDrawerEx = "Msc error"
            Exit Function
        End If
        OpenDrawerEx = DoCmdRead("6A", Msc.ToString)
    End Function

    Public Function OpenFiscalReceipt(ByVal intOperator As Integer, ByVal Password As String, ByVal PlaceNumber As Integer) As String
        '  intOperator: 1..16
        '  Password: 4 chars long
        '   Customer: 7 chars long (may be empty string)
        ' PlaceNumber: 1..65535
        If intOperator < 1 Or intOperator > 16 Then
            OpenFiscalReceipt = "intOperator error"
            Exit Function
        End If

        If PlaceNumber < 1 Or PlaceNumber > 65535 Then
            OpenFiscalReceipt = "PlaceNumber error"
            Exit Function
        End If

        ' Data is operator,password,place,I. OpenReturnReceipt sends the same layout with code 55.
        OpenFiscalReceipt = DoCmdRead("30", intOperator.ToString & "," & Password & "," & PlaceNumber & ",I")
    End Function

    Public Function OpenNonfiscalReceipt() As String
        ' Open fiscal receipt. Before the first command is given, the commands day info and status must be sent
        ' and ECR must not be in mode "out of receipt" i.e. the ECR must not be in the illuminated state (which lights only once a day):
        '     REPORT OF THE DAY BREAK 
        '%% >> 26 cr << 1F >> ZREG bln, id, errs
        OpenNonfiscalReceipt = DoCmdRead("26", "")
    End Function

    ''' <summary>
    ''' Returns without opening when PortNumber or BaudRate is below 1, and the caller gets no
    ''' signal, so check IsPortOpen. On any exception the SerialPort object is disposed and no new
    ''' one is created.
    ''' </summary>
    Public Sub OpenPort(ByVal PortNumber As Integer, ByVal BaudRate As Integer, Optional ByVal ReadTimeout As Integer = 500, Optional ByVal WriteTimeout As Integer = 500, Optional ByVal respTimeoutAsms As Integer = 100)
        Try
            ' Check if the port exists (more>=1)
            If PortNumber < 1 Then
                Exit Sub
            End If
            ' The port name is built as COMn, so 3 gives "COM3".
            MySerialPort.PortName = "COM" & PortNumber.ToString

            ' Check that the baudrate is not zero, cannot be negative
            If BaudRate < 1 Then
                Exit Sub
            End If

            MySerialPort.BaudRate = BaudRate
            MySerialPort.ReadTimeout = ReadTimeout
            MySerialPort.WriteTimeout = WriteTimeout

            'No Parity, no handshaking, 1 stopbit, 8 databits
            MySerialPort.Parity = Parity.None
            MySerialPort.StopBits = StopBits.One
            MySerialPort.DataBits = 8
            MySerialPort.Handshake = Handshake.None

            ' Base poll interval for DoCmdRead. This is the only place that sets it.
            responseTimeoutAsms = respTimeoutAsms

            'Finally...
            If Not (MySerialPort.IsOpen = True) Then
                MySerialPort.Open()
            Else
                MySerialPort.Close()
                MySerialPort.Open()
            End If
        Catch
            MySerialPort.Dispose()
        Finally
            'nothing..yet
        End Try


    End Sub

    Public Function OpenReturnReceipt(ByVal intOperator As Integer, ByVal Pass As String, ByVal PlaceNum As Integer) As String
        '  intOperator: 1..16
        '  Pass: 4 chars long
        '   Customer: 7 chars long (may be empty string)

        If intOperator < 1 Or intOperator > 16 Then
            OpenReturnReceipt = "intOperator error"
            Exit Function
        End If

        If PlaceNum < 1 Or PlaceNum > 65535 Then
            OpenReturnReceipt = "PlaceNumber error"
            Exit Function
        End If

        OpenReturnReceipt = DoCmdRead("55", intOperator.ToString & "," & Pass & "," & PlaceNum & ",I")
    End Function

    Public Function PrintDiagnosticInfo() As String
        ' Print info. about the filled memory and the number of free records
        '%% >> 47 cr << 1F >> ZREG bln, id, errs
        PrintDiagnosticInfo = DoCmdRead("47", "")
    End Function

    Public Function PrintFiscalText(ByVal text As String) As String
        ' The command can not be executed another when the day is open and office is not opened
        ' One print a text of the greatness 24 symbols
        ' up to 24 chars
        text = Left(text, 24)
        '%%  << 15 >> 36 text << 16 >> OK cr unfin str
        PrintFiscalText = DoCmdRead("36", text)
    End Function

    Public Function PrintNonfiscalText(ByVal text As String) As String
        ' One print of the non-fiscal text greatness 34 symbols
        ' up to 34 chars
        text = Left(text, 34)
        '%%  << 15 >> 2A text << 16 >> OK cr unfin str
        PrintNonfiscalText = DoCmdRead("2A", text)
    End Function

    ''' <summary>
    ''' Prints a zero-amount receipt as operator 1, password "0000", place 1. The replies of the
    ''' five steps are not checked, and the result is "Completed" whenever no exception escapes.
    ''' </summary>
    Public Function PrintNullCheck() As String
        OpenFiscalReceipt(1, "0000", 1)
        PrintFiscalText("НУЛЬОВИЙ ЧЕК")
        SubTotal(0, 0)
        Total("", 1, 0)
        CloseFiscalReceipt()
        PrintNullCheck = "Completed"
    End Function

    Public Function PrintRepByArt(ByVal Pass As String, ByVal Type As Integer) As String
        ' Pass: the pass of manager
        ' Type: 1-Simple, 2-VAT, 3-GAAP
        Dim strType As String
        strType = ""

        ' Types 1..3 map to S, P and G. Anything else is rejected before sending.
        Select Case Type
            Case 1
                strType = "S"
            Case 2
                strType = "P"
            Case 3
                strType = "G"
            Case Else
                PrintRepByArt = "Type error"
                Exit Function
        End Select
        '<< 36 >> Print a report for existing/absent articles
        PrintRepByArt = DoCmdRead("6F", Pass & "," & strType)
    End Function

    Public Function PrintRepByDate(ByVal Pass As String, ByVal BegDateAsDDMMYY As String, ByVal EndDateAsDDMMYY As String) As String
        ' Shorter printout (short fiscal memory) for period of dates - in format DATE
        'ATTENTION!
        'Date get from DateNow to the beggining are formated DD-MM-YY. In reports, the date is DDMMYY
        '%%  << 1E >> 4F 888e3eбb cr << 1F >> ZREG bln, id, errs
        PrintRepByDate = DoCmdRead("4F", Pass & "," & BegDateAsDDMMYY & "," & EndDateAsDDMMYY)
    End Function

    Public Function PrintRepByDateFull(ByVal Pass As String, ByVal BegDateAsDDMMYY As String, ByVal EndDateAsDDMMYY As String) As String
        ' Printing of detailed report between dates
        'ATTENTION!
        'Date get from DateNow to the beggining are formated DD-MM-YY. In reports, the date is DDMMYY
        '%%  << 1E >> 5E 888e3eбb cr << 1F >> ZREG bln, id, errs
        PrintRepByDateFull = DoCmdRead("5E", Pass & "," & BegDateAsDDMMYY & "," & EndDateAsDDMMYY)
    End Function

    Public Function PrintRepByNum(ByVal Pass As String, ByVal BegNum As Integer, ByVal EndNum As Integer) As String
        ' Printing of short report from fiscal memory between number of fiscal closure
        '%%  << 1E >> 5F 999e3eбb cr << 1F >> ZREG bln, id, errs
        PrintRepByNum = DoCmdRead("5F", Pass & "," & BegNum.ToString() & "," & EndNum.ToString())
    End Function

    Public Function PrintRepByNumFull(ByVal Pass As String, ByVal BegNum As Integer, ByVal EndNum As Integer) As String
        ' Printing of full report from fiscal memory between number of fiscal closure
        '%%  << 1E >> 49 999e3eбb cr << 1F >> ZREG bln, id, errs
        PrintRepByNumFull = DoCmdRead("49", Pass & "," & BegNum.ToString() & "," & EndNum.ToString())
    End Function

    Public Function PrintTaxReport(ByVal Pass As String, Optional ByVal BegDateAsDDMMYY As String = "", Optional ByVal EndDateAsDDMMYY As String = "") As String
        ' Print a report for tax group's sum (with vat)
        ' tax group password(4), begin_date, end_date
        'ATTENTION!
        'Date get from DateNow to the beggining are formated DD-MM-YY. In reports, the date is DDMMYY
        '%%  << 1E >> cr << 1F >> ZREG bln, id, errs
        PrintTaxReport = DoCmdRead("32", Pass & "," & IIf(BegDateAsDDMMYY.Length = 0 And EndDateAsDDMMYY.Length = 0, "", BegDateAsDDMMYY & "," & EndDateAsDDMMYY))
    End Function

    Public Function RegistrAndDisplayItem(ByVal ArtNum As Integer, ByVal Qnty As Double, ByVal PercentDisc As Double, Optional ByVal SumDisc As Double = 0.0) As String
        ' start one operation or open non-fiscal receipt
        ' up to 36 chars
        ' One register sale - PERCENT or AMOUNT discount but without to print subtotals
        ' < 30 > NAME OF THE ARTICLE_BARCODE,Q,P 0d Q,; SD < 13 > and the cursor is moved at indicating the amount
        ' PercentDisc: +- 99,00% ... large percent than zero indicates premium
        ' SumDisc: component on the total receipt
        ' Depending on values, discount is to be % or none at all or even a sum, not total
        ' and both cannot be provided
        '  ArtNum: 1..14 800
        '   Qnty: 0..999999.999
        If ArtNum < 1 Or ArtNum > 14800 Then
            RegistrAndDisplayItem = "ArtNum error"
            Exit Function
        End If
        PercentDisc = Math.Round(PercentDisc, 2)
        SumDisc = Math.Round(SumDisc, 2)
        ' Rounding comes before the checks. -0.0004 becomes 0 and passes, and a discount of 99.004
        ' becomes 99 and passes.
        Qnty = Math.Round(Qnty, 3)
        If Qnty < 0 Then
            RegistrAndDisplayItem = "Qnty error"
            Exit Function
        End If
        If Math.Abs(PercentDisc) > 99 Then
            RegistrAndDisplayItem = "PercentDisc error"
            Exit Function
        End If

        RegistrAndDisplayItem = ""

        If Not (Qnty = 1) Then
            ' A quantity of exactly 1 is left out. Any other quantity follows "*". Example: ArtNum
            ' 12, Qnty 2.5, PercentDisc -5 gives "12*2.5,-5".
            RegistrAndDisplayItem = ArtNum.ToString & "*" & Trim(Str(Qnty))
        Else
            RegistrAndDisplayItem = ArtNum.ToString
        End If

        If PercentDisc = 0 And SumDisc = 0 Then

        Else
            ' A nonzero SumDisc wins, and PercentDisc is then not sent. The suffix is ",percent"
            ' or ";sum".
            RegistrAndDisplayItem = RegistrAndDisplayItem & IIf(SumDisc = 0, "," & Trim(Str(PercentDisc)), ";" & Trim(Str(SumDisc)))
        End If

        '%%  << 15 >> 34 NAME OF THE ARTICLE_123456789012 cr
        '           ">" 2 BSPACEs 12,34 &
        '           XXXXXXX*68,82,&
        '           TTTTTTTT3*0,00;,-4,00&
        '           212,234*12345,678;&
        '           1*99,00;-10 000,00              << 16 >> OK cr unfin str
        RegistrAndDisplayItem = DoCmdRead("34", RegistrAndDisplayItem)
    End Function

    Public Function RegistrItem(ByVal ArtNum As Integer, ByVal Qnty As Double, ByVal PercentDisc As Double, Optional ByVal SumDisc As Double = 0.0) As String
        ' start one operation or open non-fiscal receipt
        ' up to 36 chars
        ' One sale without printing the split sum, register sale
        ' 34 cr 212,234*12345,678 cr unfin str , << 15 >> 3A artText cr 212,234*12345,678 &, TTTTTTTT3*0,00;,-4,00,,€ 12,34, 14 860, Œ, cr << 16 >> text cr unfin str
        ' %% 36 cr 212,234*12345,678 cr unfin str, << 15 >> 3A artText b qntrawn &, TTTTTTTT3*0,00;,-4,00, 12,34, 14 860 € Œ, cr << 16 >> text cr unfin str
        ' end scan b
        ' cr << 16 >> text cr unfin str
        ' PercentDisc: 0 to 99%... more than zero to more than zero
        ' SumDisc: component on the total receipt
        ' The Discount cannot be even percent and sum, nor is the same as more than zero value affects only the initiation of a sale
        '  ArtNum: 1..14 800
        '   Qnty: 0..999999.999
        If ArtNum < 1 Or ArtNum > 14800 Then
            RegistrItem = "ArtNum error"
            Exit Function
        End If
        PercentDisc = Math.Round(PercentDisc, 2)
        SumDisc = Math.Round(SumDisc, 2)
        Qnty = Math.Round(Qnty, 3)
        If Qnty < 0 Then
            RegistrItem = "Qnty error"
            Exit Function
        End If
        If Math.Abs(PercentDisc) > 99 Then
            RegistrItem = "PercentDisc error"
            Exit Function
        End If

        RegistrItem = ""

        If Not (Qnty = 1) Then
            RegistrItem = ArtNum.ToString & "*" & Trim(Str(Qnty))
        Else
            RegistrItem = ArtNum.ToString
        End If

        If PercentDisc = 0 And SumDisc = 0 Then

        Else
            RegistrItem = RegistrItem & IIf(SumDisc = 0, "," & Trim(Str(PercentDisc)), ";" & Trim(Str(SumDisc)))
        End If

        ' Same data as RegistrAndDisplayItem, sent with code 3A instead of 34.
        RegistrItem = DoCmdRead("3A", RegistrItem)
    End Function

    ''' <summary>
    ''' Returns -1 instead of throwing when BytesToWrite fails, for example on a closed port. The
    ''' waiting loops in DoCmd and ClosePort stop on -1.
    ''' </summary>
    Public Function SerialPortBytesToWrite() As Integer
        ' Check if COM port is already open
        ' That is handy if the user clicks ClosePort before it is closed

        Try
            SerialPortBytesToWrite = MySerialPort.BytesToWrite
        Catch
            SerialPortBytesToWrite = -1
        Finally
            'Nothing, yet...
        End Try

    End Function

    Public Function SetAdminPassword(ByVal OldPass As String, ByVal NewPass As String) As String
        '  OldPass: 4 chars long
        '  NewPass: 4 chars long
        SetAdminPassword = DoCmdRead("76", OldPass & "," & NewPass)
    End Function

    Public Function SetArticle(ByVal Code As Integer, ByVal Tax As Integer, ByVal Grp As Integer, ByVal Price As Double, ByVal Pass As String, ByVal Name As String) As String
        '  Pass: 4 chars long
        ' Price: 0..9 999 999.99
        '  Code:          1..14800
        '   Tax: 1-А, 2-Б, 3-В, 4-Г, 5-Д
        '  Grp: 1..99
        Dim strTax As String
        strTax = ""

        ' The tax letters go out through the port's code page 1251.
        Select Case Tax
            Case 1
                strTax = "А"
            Case 2
                strTax = "Б"
            Case 3
                strTax = "В"
            Case 4
                strTax = "Г"
            Case 5
                strTax = "Д"
            Case Else
                SetArticle = "Tax error"
                Exit Function
        End Select

        If Code < 1 Or Code > 14800 Then
            SetArticle = "Code error"
            Exit Function
        End If

        If Grp < 1 Or Grp > 99 Then
            SetArticle = "Grp error"
            Exit Function
        End If
        Price = Math.Round(Price, 2)
        If Price < 0 Or Price > 9999999.99 Then
            SetArticle = "Price error"
            Exit Function
        End If

        ' Names longer than 24 characters are split by a tab after character 24 and cut after
        ' character 48. Names of 24 or fewer go unchanged.
        If Name.Length > 24 Then
            Name = Left(Name, 24) & vbTab & Mid(Name, 25, 24)
        End If

        SetArticle = DoCmdRead("6B", "P" & strTax & Code.ToString & "," & Grp.ToString & "," & Trim(Str(Price)) & "," & Pass & "," & Name)
    End Function

    Public Function SetDateTime(ByVal strDate As String, ByVal strTime As String) As String
        ' Date & Time syncronization with PC 
        ' Set the date as following (current date in Balgaria is 02 June2007)
        ' strDate = "072006"
        ' strTime = "11:54"
        If strDate.Length <> 6 Then
            SetDateTime = "strDate error"
            Exit Function
        End If
        If strTime.Length <> 5 Then
            SetDateTime = "strTime error"
            Exit Function
        End If
        ' Only the lengths are checked. The six characters are split into pairs joined by "-",
        ' followed by a space and the time. "010203" and "11:54" become "01-02-03 11:54".
        SetDateTime = DoCmdRead("3D", Left(strDate, 2) & "-" & Mid(strDate, 3, 2) & "-" & Mid(strDate, 5, 2) & " " & strTime)
    End Function

    Public Function SetFiscalNumber(ByVal FN As String) As String
        ' The pattern is anchored only at the start. The comparison with m.Value makes the whole
        ' string exactly 10 digits.
        Dim r As New Regex("^[0-9]{10}")
        Dim m As Match = r.Match(FN)

        If (m.Value <> FN) Or FN.Length > 10 Then
            SetFiscalNumber = "FN error"
            Exit Function
        End If

        SetFiscalNumber = DoCmdRead("5C", FN)
    End Function

    Public Function SetHeaderFooter(ByVal Line As Integer, ByVal Text As String) As String
        '  Line: 1..8
        ' by here we set Nth Line of fiscal receipt header
        ' up to 36 chars
        '%%  << 15 >> 2B 490a3g  text    << 16 >>
        ' or
        '%%  << 15 >> 2B 502a3g  text    << 16 >>
        If Line < 1 Or Line > 8 Then
            SetHeaderFooter = "Line error"
            Exit Function
        End If
        Text = Left(Text, 36)
        ' The index 0..7 is sent as one digit directly before the text, with no letter, unlike
        ' GetHeader.
        SetHeaderFooter = DoCmdRead("2B", (Line - 1).ToString & Text)
    End Function

    Public Function SetMulDecCurRF(ByVal Pass As String, ByVal Dec As Integer, ByVal TaxEnable As String, ByVal TaxA As Double, ByVal TaxB As Double, ByVal TaxC As Double, ByVal TaxD As Double) As String
        ' setting of quantity with of amount, sequence from the Byte 500, and the tax rates with sequence from Byte 51
        '  Pass: 4 chars long
        ' Dec:  0..3
        ' TaxEnable: Must have exactly 4 symbols, each can be 0 or 1, every digit in Turn corresponds to the first, second and so on this tax
        'If Tax[i]=ON Then the first i-tou symbol of TaxEnable is 1, Else if 0
        ' Tax: PERCENT%
        If Dec < 0 Or Dec > 3 Then
            SetMulDecCurRF = "Dec error"
            Exit Function
        End If
        If TaxEnable.Length <> 4 Then
            SetMulDecCurRF = "TaxEnable error"
            Exit Function
        End If
        TaxA = Math.Round(TaxA, 2)
        TaxB = Math.Round(TaxB, 2)
        TaxC = Math.Round(TaxC, 2)
        TaxD = Math.Round(TaxD, 2)
        If TaxA < 0 Or TaxA > 99.99 Then
            SetMulDecCurRF = "TaxA error"
            Exit Function
        End If
        If TaxB < 0 Or TaxB > 99.99 Then
            SetMulDecCurRF = "TaxB error"
            Exit Function
        End If
        If TaxC < 0 Or TaxC > 99.99 Then
            SetMulDecCurRF = "TaxC error"
            Exit Function
        End If
        If TaxD < 0 Or TaxD > 99.99 Then
            SetMulDecCurRF = "TaxD error"
            Exit Function
        End If
        ' TaxEnable is checked only for length, not for containing only 0 and 1.
        SetMulDecCurRF = DoCmdRead("53", Pass & "," & Dec & "," & TaxEnable & "," & Trim(Str(TaxA)) & "," & Trim(Str(TaxB)) & "," & Trim(Str(TaxC)) & "," & Trim(Str(TaxD)))
    End Function

    Public Function SetOperatorName(ByVal OperatorNum As Integer, ByVal Password As String, ByVal Name As String) As String
        ' OperatorNum: 1..16
        '    Password: 4 chars long
        ' Name: 24 chars max
        If OperatorNum < 1 Or OperatorNum > 16 Then
            SetOperatorName = "OperatorNum error"
            Exit Function
        End If
        Name = Left(Name, 24)
        SetOperatorName = DoCmdRead("66", OperatorNum.ToString & "," & Password & "," & Name)
    End Function

    Public Function SetOperatorPassword(ByVal OperNum As Integer, ByVal OldPass As String, ByVal NewPass As String) As String
        '  OperNum: 1..16
        '  OldPass: 4 chars long
        '  NewPass: 4 chars long
        If OperNum < 1 Or OperNum > 16 Then
            SetOperatorPassword = "OperNum error"
            Exit Function
        End If
        SetOperatorPassword = DoCmdRead("65", OperNum.ToString & "," & OldPass & "," & NewPass)
    End Function

    Public Function SetSerialNum(ByVal SerialNumber As String) As String
        ' Serial number of device. A one-time change in fiscal memory.
        ' Get SerialNumber as string
        Dim r As New Regex("^\D\D[0-9]{8}")
        Dim m As Match = r.Match(SerialNumber)

        If (m.Value <> SerialNumber) Or SerialNumber.Length > 10 Then
            SetSerialNum = "SerialNumber error"
            Exit Function
        End If

        SetSerialNum = DoCmdRead("5B", "2," & SerialNumber)

        ' sysnum,serialnum=OK   or
        '%%  << 1E >> 5B 2, sysnum, serialnum cr << 1F >> ZREG bln, id, errs
    End Function

    Public Function SetTaxNumber(ByVal TaxNumber As String, ByVal Type As Integer) As String
        ' TaxNumber: string with digits (12 digits if private persone or 10 digits if firm)
        '      Type: 0-private, 1-VAT number
        Dim r As Regex
        Dim m As Match

        If Type < 0 Or Type > 1 Then
            SetTaxNumber = "Type error"
            Exit Function
        Else
            ' Both types require exactly 12 digits here.
            r = New Regex("^[0-9]{12}")
            m = r.Match(TaxNumber)

            If (m.Value <> TaxNumber) Or TaxNumber.Length > 12 Then
                SetTaxNumber = "TaxNumber error"
                Exit Function
            End If
        End If

        SetTaxNumber = DoCmdRead("62", TaxNumber & "," & Type.ToString)
    End Function

    Public Function SetTaxType(ByVal Type As Integer) As String
        If Type < 0 Or Type > 1 Then
            SetTaxType = "Type error"
            Exit Function
        End If
        SetTaxType = DoCmdRead("54", Type.ToString)
    End Function

    Public Function Sound() As String
        ' Sound
        '   "Short"
        '%%  << 1E >> 50 cr << 1F >> ZREG bln, id, errs
        Sound = DoCmdRead("50", "")
    End Function

    Public Function SubTotal(ByVal PercentDisc As Double, Optional ByVal SumDisc As Double = 0.0) As String
        ' PercentDisc: percent from subtotal. maybe zero value (without discount)
        ' SumDisc: component from subtotal
        ' The disc not can be percent or sum, and can not be both any disc
        ' Display appears sum disctout or percent disctout - FD divide buffer around 26 characters
        ' TaxName, Quantity%Price, 0.0%
        If Math.Abs(PercentDisc) > 99 Then
            SubTotal = "PercentDisc error"
            Exit Function
        End If
        PercentDisc = Math.Round(PercentDisc, 2)
        ' Data is "01" then ",percent", or ",;sum" when SumDisc is nonzero. SubTotal(0) sends
        ' "01,0".
        SumDisc = Math.Round(SumDisc, 2)
        '%%  << 15 >> 33 011,,< 17 >> or 011,,<+#668*-1234567,891>< 17 >> cr << 16 >> Sp1 cr Sp2 unfin str
        SubTotal = DoCmdRead("33", "01" & IIf(SumDisc = 0, "," & Trim(Str(PercentDisc)), ",;" & Trim(Str(SumDisc))))
    End Function

    Public Function Total(ByVal Text As String, ByVal PayMode As Integer, ByVal Sum As Double) As String
        ' picking up for full total
        ' PayMode: 1 - Money
        '          2 - Credit
        '          3 - #668 - check
        '          4 - a voucher
        ' Сash is preference
        ' The fiscal receipt greatness is 112 characters (4 strings) and including the non-fiscal text
        ' Sum: 0.01 .. 9 999 999.00
        Dim strPayMode As String

        ' Text of exactly 25 characters is sent unchanged. Longer text is split by a line feed
        ' after character 24 and cut after character 48.
        If Text.Length > 25 Then
            Text = Left(Text, 24) & vbLf & Mid(Text, 25, 24)
        End If

        strPayMode = ""
        ' Math.Abs below drops the sign of Sum. Format depends on culture, so a comma separator is
        ' replaced by a period, and 12.5 becomes "12.50". A tab separates the text from the
        ' pay-mode letter.
        Sum = Math.Round(Sum, 2)
        Select Case PayMode
            Case 1
                strPayMode = "P"
            Case 2
                strPayMode = "N"
            Case 3
                strPayMode = "C"
            Case 4
                strPayMode = "D"
            Case Else
                Total = "PayMode error"
                Exit Function
        End Select
        '%% << 15 >> 35 b textrd
        Total = DoCmdRead("35", Text & vbTab & strPayMode & Replace(Format(Math.Abs(Sum), "###0.00"), ",", "."))

    End Function

    ''' <summary>
    ''' X and Z reports share code 45. Only the suffix differs: ",2" versus ",0".
    ''' </summary>
    Public Function XReport(ByVal Pass As String) As String
        ' print x report
        '  Pass: 4 chars long
        '%% << 1E >> 45b3e, ., ., ., ., .  << 1F >> ZREG bln, id, errs
        XReport = DoCmdRead("45", Pass & ",2")
    End Function

    Public Function ZReport(ByVal Pass As String) As String
        ' Return a pages from the fiscal memory of the device about the implemented during the last XX financial days. maximum 11 days
        '  Pass: 4 chars long
        '%% << 1E >> 45b3e, ., ., ., ., .  << 1F >> ZREG bln, id, errs
        ZReport = DoCmdRead("45", Pass & ",0")
    End Function

#Region "Dispose interface implementations"

    ''' <summary>
    ''' Closes and disposes the serial port, so that the COM port is free for others.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                MySerialPort.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls
#End Region

End Class
