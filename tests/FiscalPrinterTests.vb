''' <summary>
''' A FiscalPrinter opened on the stand-in printer of COM3, shared by the tests of a class.
''' </summary>
Public Class OpenedPrinter
    Implements IDisposable

    ''' <summary>
    ''' Declared before FP, so its constructor, which waits up to 20 seconds for the COM3 link to
    ''' appear in the working directory, runs before OpenPort in the constructor below.
    ''' </summary>
    Public ReadOnly Printer As New StandInPrinter(3)
    Public ReadOnly FP As New priraVo.FiscalPrinter

    ''' <summary>
    ''' xUnit builds this fixture once per test class and passes it to each test's constructor, so
    ''' every test shares one open port and one printer process.
    ''' </summary>
    Public Sub New()
        FP.OpenPort(3, 19200)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FP.ClosePort()
        Printer.Dispose()
    End Sub

End Class

''' <summary>
''' One test a job of FiscalPrinter, each reply being what the stand-in computes from the data it
''' received, then the argument checks and fallbacks the jobs rest on.
''' </summary>
Public Class FiscalPrinterTests
    Implements IClassFixture(Of OpenedPrinter)

    Private ReadOnly Printer As StandInPrinter
    Private ReadOnly FP As priraVo.FiscalPrinter

    Public Sub New(ByVal Opened As OpenedPrinter)
        Printer = Opened.Printer
        FP = Opened.FP
    End Sub

    <Fact>
    Public Sub SerialPortOpensOnlyWithPortAndBaudRate()
        ' A second FiscalPrinter opens the COM3 link that the fixture already holds; it sends no
        ' command, so the printer script sees nothing from it.
        Dim other As New priraVo.FiscalPrinter
        ' Port 0 and baud 0 each leave the port closed without raising; the five-argument form
        ' that Form1 uses opens it.
        other.OpenPort(0, 19200)
        Assert.False(other.IsPortOpen())
        other.OpenPort(3, 0)
        Assert.False(other.IsPortOpen())
        other.OpenPort(3, 9600, 500, 500, 50)
        Assert.True(other.IsPortOpen())
        other.ClosePort()
        Assert.False(other.IsPortOpen())
    End Sub

    <Fact>
    Public Sub CommandWithCyrillicDataReturnsTheReplyComputedFromIt()
        ' The echo after "6B " shows the field order: P and the tax letter (2 gives Б), code,
        ' group, price, password, name; both ends use code page 1251, so the Cyrillic name
        ' survives the round trip.
        Assert.Equal("6B PБ12,1,12.5,0000,Хліб", FP.SetArticle(12, 2, 1, 12.5, "0000", "Хліб"))
    End Sub

    <Fact>
    Public Sub DebugLogHoldsCommandAndResponse()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        FP.Debugger(True, folder)
        FP.DisplayTextUL("Привіт")
        FP.Debugger(False, folder)
        Dim log As String = File.ReadAllText(Path.Combine(folder, "debug_fp3530.log"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Cmd: 2F, Data: Привіт", log)
        Assert.Contains("Data response: 2F Привіт", log)
        ' Once any old copy in the working directory is deleted, the calls without a folder show
        ' that the log then goes to the working directory.
        File.Delete("debug_fp3530.log")
        FP.Debugger(True)
        FP.DisplayTextUL("Без теки")
        FP.Debugger(False)
        Assert.Contains("Cmd: 2F, Data: Без теки", File.ReadAllText("debug_fp3530.log", Text.Encoding.GetEncoding(1251)))
    End Sub

    <Fact>
    Public Sub CustomerDisplay()
        Assert.Equal("21 ", FP.ClearDisplay())
        ' Too-long text is cut, not refused: 41 characters become 40 here and 21 become 20 on
        ' either row; commands without data get back only the code and a space.
        Assert.Equal("64 " & New String("x"c, 40), FP.DisplayFreeText(New String("x"c, 41)))
        Assert.Equal("2F Верхній рядок, довги", FP.DisplayTextUL("Верхній рядок, довгий"))
        Assert.Equal("23 Нижній рядок, довгий", FP.DisplayTextLL("Нижній рядок, довгий!"))
        Assert.Equal("3F ", FP.DisplayDateTime())
    End Sub

    <Fact>
    Public Sub FiscalReceipt()
        Assert.Equal("30 1,0000,1,I", FP.OpenFiscalReceipt(1, "0000", 1))
        Assert.Equal("3A 12*2.5,-5", FP.RegistrItem(12, 2.5, -5))
        Assert.Equal("34 12;3", FP.RegistrAndDisplayItem(12, 1, 10, 3))
        Assert.Equal("34 7", FP.RegistrAndDisplayItem(7, 1, 0))
        ' Receipt text is cut to 24 characters, as the echoed "Дякуємо за покупку, прих" shows.
        Assert.Equal("36 Дякуємо за покупку, прих", FP.PrintFiscalText("Дякуємо за покупку, приходьте"))
        Assert.Equal("33 01,10", FP.SubTotal(10))
        ' A zero first argument is left empty and the second follows a semicolon: (0, 5.5) gives
        ' "01,;5.5".
        Assert.Equal("33 01,;5.5", FP.SubTotal(0, 5.5))
        ' The data is the text, a tab, the pay mode as P, N, C or D for 1 to 4, and the amount
        ' with two decimals; -1 is sent as "1.00" without its sign.
        Assert.Equal("35 Готівка" & vbTab & "P12.50", FP.Total("Готівка", 1, 12.5))
        Assert.Equal("35 " & vbTab & "N1.00", FP.Total("", 2, -1))
        Assert.Equal("35 " & vbTab & "C0.00", FP.Total("", 3, 0))
        ' A 49-character text is split into two 24-character lines joined by LF, and the last
        ' character is dropped.
        Assert.Equal("35 123456789012345678901234" & vbLf & "567890123456789012345678" & vbTab & "D2.00", FP.Total("1234567890123456789012345678901234567890123456789", 4, 2))
        Assert.Equal("38 ", FP.CloseFiscalReceipt())
        Assert.Equal("39 ", FP.CancelReceipt())
        ' PrintNullCheck returns "Completed" instead of a reply, so the next line checks the
        ' printer's own log for the fiscal text it was sent.
        Assert.Equal("Completed", FP.PrintNullCheck())
        Assert.Contains("36 НУЛЬОВИЙ ЧЕК", Printer.LinesUntil("36 НУЛЬОВИЙ ЧЕК"))
    End Sub

    <Fact>
    Public Sub ReturnAndNonfiscalReceipts()
        ' Same data shape as OpenFiscalReceipt: operator, password, place number, then I; closing
        ' sends 38, the same code as CloseFiscalReceipt.
        Assert.Equal("55 2,0000,7,I", FP.OpenReturnReceipt(2, "0000", 7))
        Assert.Equal("38 ", FP.CloseReturnReceipt())
        Assert.Equal("26 ", FP.OpenNonfiscalReceipt())
        ' Non-fiscal text is cut to 34 characters: 35 "ж" come back as 34.
        Assert.Equal("2A " & New String("ж"c, 34), FP.PrintNonfiscalText(New String("ж"c, 35)))
        Assert.Equal("27 ", FP.CloseNonfiscalReceipt())
    End Sub

    <Fact>
    Public Sub Articles()
        ' The name is cut into two 24-character parts joined by a tab and the rest is dropped;
        ' code 14801, group 100 and price 10000000 are refused, so these are the largest values
        ' accepted.
        Assert.Equal("6B PД14800,99,9999999.99,1234,Молоко пастеризоване 2,5" & vbTab & "% жирності, пакет 900 г,", FP.SetArticle(14800, 5, 99, 9999999.99, "1234", "Молоко пастеризоване 2,5% жирності, пакет 900 г, акція"))
        ' The price is rounded to two decimals: 13.456 is sent as 13.46.
        Assert.Equal("6B C12,13.46,0000", FP.ChangeArticlePrice("0000", 12, 13.456))
        Assert.Equal("6B D12,0000", FP.DelArticle("0000", 12))
        Assert.Equal("6B R12", FP.GetArticle(12))
        Assert.Equal("6B I", FP.GetArticlesInfo())
        Assert.Equal("6B F", FP.GetFirstArticle())
        Assert.Equal("6B N", FP.GetNextArticle())
    End Sub

    <Fact>
    Public Sub Operators()
        ' Operator names are cut to 24 characters, dropping ", касир"; operator 16 is accepted
        ' while 17 is refused.
        Assert.Equal("66 16,0000,Коваленко Олена Петрівна", FP.SetOperatorName(16, "0000", "Коваленко Олена Петрівна, касир"))
        Assert.Equal("65 2,0000,1234", FP.SetOperatorPassword(2, "0000", "1234"))
        Assert.Equal("68 2,1234", FP.ClearOperator(2, "1234"))
        Assert.Equal("77 2,0000", FP.ClearOperatorPassword(2, "0000"))
        Assert.Equal("70 13", FP.GetOperatorInfo(13))
        Assert.Equal("76 0000,9999", FP.SetAdminPassword("0000", "9999"))
    End Sub

    <Fact>
    Public Sub Reports()
        Assert.Equal("45 0000,2", FP.XReport("0000"))
        ' X and Z reports share command 45 and differ only in the last field, 2 or 0.
        Assert.Equal("45 0000,0", FP.ZReport("0000"))
        Assert.Equal("4F 0000,010126,311226", FP.PrintRepByDate("0000", "010126", "311226"))
        Assert.Equal("5E 0000,010126,311226", FP.PrintRepByDateFull("0000", "010126", "311226"))
        Assert.Equal("5F 0000,1,5", FP.PrintRepByNum("0000", 1, 5))
        Assert.Equal("49 0000,1,5", FP.PrintRepByNumFull("0000", 1, 5))
        ' Report kinds 1, 2 and 3 are sent as S, P and G; 4 is refused with "Type error".
        Assert.Equal({"6F 0000,S", "6F 0000,P", "6F 0000,G"}, {FP.PrintRepByArt("0000", 1), FP.PrintRepByArt("0000", 2), FP.PrintRepByArt("0000", 3)})
        Assert.Equal("32 0000,", FP.PrintTaxReport("0000"))
        Assert.Equal("32 0000,010126,311226", FP.PrintTaxReport("0000", "010126", "311226"))
        Assert.Equal("47 ", FP.PrintDiagnosticInfo())
    End Sub

    <Fact>
    Public Sub Queries()
        Assert.Equal({"4A W", "4A X"}, {FP.GetStatus(), FP.GetStatus(False)})
        Assert.Equal("3E ", FP.GetDateTime())
        Assert.Equal("6E ", FP.GetDayInfo())
        Assert.Equal("41 3", FP.GetCurrentSums(3))
        Assert.Equal("43 ", FP.GetCorectSums())
        Assert.Equal("61 ", FP.GetCurrentTaxRates())
        Assert.Equal({"5A 1", "5A 0"}, {FP.GetDiagnosticInfo(True), FP.GetDiagnosticInfo(False)})
        Assert.Equal({"4C T", "4C "}, {FP.GetFiscalClosureStatus(), FP.GetFiscalClosureStatus(False)})
        Assert.Equal("44 ", FP.GetFreeClosures())
        ' Header lines are sent one lower: 8 becomes I7, and 9 is refused.
        Assert.Equal("2B I7", FP.GetHeader(8))
        Assert.Equal("71 ", FP.GetLastReceiptNum())
        Assert.Equal("67 ", FP.GetReceiptInfo())
        Assert.Equal("63 ", FP.GetTaxNumber())
        Assert.Equal("40 1", FP.LastFiscalClosure(1))
    End Sub

    <Fact>
    Public Sub DeviceSetup()
        ' Six date digits are split into pairs joined by dashes, so "151226" becomes "15-12-26";
        ' eight digits or a time with seconds are refused.
        Assert.Equal("3D 15-12-26 20:57", FP.SetDateTime("151226", "20:57"))
        Assert.Equal("2B 0ТОВ ""Хлібний дім"", м. Київ, вул. Хре", FP.SetHeaderFooter(1, "ТОВ ""Хлібний дім"", м. Київ, вул. Хрещатик"))
        Assert.Equal("53 0000,2,1111,20,7,0,99.99", FP.SetMulDecCurRF("0000", 2, "1111", 20, 7, 0, 99.99))
        Assert.Equal("54 1", FP.SetTaxType(1))
        Assert.Equal("62 123456789012,0", FP.SetTaxNumber("123456789012", 0))
        Assert.Equal("5C 1234567890", FP.SetFiscalNumber("1234567890"))
        Assert.Equal("5B 2,ПН12345678", FP.SetSerialNum("ПН12345678"))
        Assert.Equal("48 0000,ПН12345678", FP.Fiscalise("0000", "ПН12345678"))
        Assert.Equal("48 0000,ПН12345678,123456789012,1", FP.Fiscalise("0000", "ПН12345678", "123456789012", 1))
        Assert.Equal({"2B C1", "2B L0", "2B J1"}, {FP.EnableCutCheck(True), FP.EnableLogo(False), FP.EnableSmallFont(True)})
        Assert.Equal("73 0000,95,FF00FF", FP.LoadLogo("0000", 95, "FF00FF"))
    End Sub

    <Fact>
    Public Sub DrawerAndPaper()
        Assert.Equal("6A 20", FP.OpenDrawer())
        Assert.Equal("6A 150", FP.OpenDrawerEx(150))
        Assert.Equal("2D ", FP.CutReceipt())
        ' AdvancePaper's result is not checked here, so the printer's log is used to show that its
        ' 2C command arrived.
        FP.AdvancePaper(10)
        Assert.Contains("2C ", Printer.LinesUntil("2C "))
        Assert.Equal("50 ", FP.Sound())
        FP.DiscardDataInOutBuffers()
        Assert.Equal("6D 2", FP.MakeReceiptCopy(2))
    End Sub

    <Fact>
    Public Sub CashInAndOut()
        ' Amounts are rounded to two decimals and, unlike in Total, keep their sign.
        Assert.Equal("46 250.75", FP.InOut(250.754))
        Assert.Equal("46 -5.5", FP.InOut(-5.5))
    End Sub

    <Fact>
    Public Sub ArgumentChecksSendNothing()
        FP.DisplayTextUL("до перевірок")
        ' Waiting for the marker line makes the count include every command sent so far, since the
        ' printer script prints them in order.
        Dim printed As Integer = Printer.LinesUntil("2F до перевірок").Count
        Assert.Equal({"Code error", "Price error", "OperNum error", "OperNum error", "TaxNumType error", "Code error", "Line error", "OperNum error", "RowNumber error", "Msc error"},
                     {FP.ChangeArticlePrice("0000", 0, 1), FP.ChangeArticlePrice("0000", 1, 10000000), FP.ClearOperator(17, "0000"), FP.ClearOperatorPassword(0, "0000"), FP.Fiscalise("0000", "ПН12345678", "", 2), FP.GetArticle(14801), FP.GetHeader(9), FP.GetOperatorInfo(14), FP.LoadLogo("0000", 96, ""), FP.OpenDrawerEx(4)})
        Assert.Equal({"intOperator error", "PlaceNumber error", "intOperator error", "PlaceNumber error", "Type error"},
                     {FP.OpenFiscalReceipt(17, "0000", 1), FP.OpenFiscalReceipt(1, "0000", 65536), FP.OpenReturnReceipt(0, "0000", 1), FP.OpenReturnReceipt(1, "0000", 0), FP.PrintRepByArt("0000", 4)})
        Assert.Equal({"ArtNum error", "Qnty error", "PercentDisc error", "ArtNum error", "Qnty error", "PercentDisc error"},
                     {FP.RegistrAndDisplayItem(0, 1, 0), FP.RegistrAndDisplayItem(1, -0.001, 0), FP.RegistrAndDisplayItem(1, 1, -99.01), FP.RegistrItem(14801, 1, 0), FP.RegistrItem(1, -1, 0), FP.RegistrItem(1, 1, 100)})
        Assert.Equal({"Tax error", "Code error", "Grp error", "Price error"},
                     {FP.SetArticle(1, 6, 1, 1, "0000", ""), FP.SetArticle(0, 1, 1, 1, "0000", ""), FP.SetArticle(1, 1, 100, 1, "0000", ""), FP.SetArticle(1, 1, 1, -0.01, "0000", "")})
        Assert.Equal({"strDate error", "strTime error", "FN error", "FN error", "Line error", "OperatorNum error", "OperNum error"},
                     {FP.SetDateTime("15122026", "20:57"), FP.SetDateTime("151226", "20:57:00"), FP.SetFiscalNumber("123456789"), FP.SetFiscalNumber("12345678901"), FP.SetHeaderFooter(0, ""), FP.SetOperatorName(0, "0000", ""), FP.SetOperatorPassword(17, "0000", "1234")})
        Assert.Equal({"Dec error", "TaxEnable error", "TaxA error", "TaxB error", "TaxC error", "TaxD error"},
                     {FP.SetMulDecCurRF("0000", 4, "1111", 0, 0, 0, 0), FP.SetMulDecCurRF("0000", 2, "111", 0, 0, 0, 0), FP.SetMulDecCurRF("0000", 2, "1111", 100, 0, 0, 0), FP.SetMulDecCurRF("0000", 2, "1111", 0, -1, 0, 0), FP.SetMulDecCurRF("0000", 2, "1111", 0, 0, 99.995, 0), FP.SetMulDecCurRF("0000", 2, "1111", 0, 0, 0, -0.01)})
        Assert.Equal({"SerialNumber error", "Type error", "TaxNumber error", "Type error", "PercentDisc error", "PayMode error"},
                     {FP.SetSerialNum("1234567890"), FP.SetTaxNumber("123456789012", 2), FP.SetTaxNumber("1234567890", 1), FP.SetTaxType(-1), FP.SubTotal(-99.5), FP.Total("", 5, 1)})
        ' AdvancePaper(100) returns nothing to assert, so only the line count shows that it sent
        ' nothing.
        FP.AdvancePaper(100)
        FP.DisplayTextUL("після перевірок")
        ' Exactly one new line, the closing marker, shows that none of the refused calls reached
        ' the printer.
        Assert.Equal(printed + 1, Printer.LinesUntil("2F після перевірок").Count)
    End Sub

    <Fact>
    Public Sub OutOfRangeValuesFallBack()
        ' Out-of-range values here fall back instead of failing: 4 and 2 are sent as 0, a copy
        ' count of 3 as 1, and article 0 as A.
        Assert.Equal("41 0", FP.GetCurrentSums(4))
        Assert.Equal("40 0", FP.LastFiscalClosure(2))
        Assert.Equal("6D 1", FP.MakeReceiptCopy(3))
        Assert.Equal("6B DA,0000", FP.DelArticle("0000", 0))
    End Sub

End Class

''' <summary>
''' A socat pair with no stand-in printer on it: nobody answers, or the test answers by hand.
''' </summary>
Public Class SilentLineTests

    ''' <summary>
    ''' Removes any stale link, then has socat join two raw, echo-free pseudo-terminals named COMn
    ''' and COMn.printer, polling every 100 ms, with no limit, until both exist.
    ''' </summary>
    Private Shared Function StartPair(ByVal Port As Integer) As Process
        File.Delete("COM" & Port)
        Dim socat As Process = Process.Start("socat", "pty,raw,echo=0,link=COM" & Port & " pty,raw,echo=0,link=COM" & Port & ".printer")
        Do Until File.Exists("COM" & Port) And File.Exists("COM" & Port & ".printer")
            Threading.Thread.Sleep(100)
        Loop
        Return socat
    End Function

    <Fact>
    Public Sub NoReplyGivesComPortErrorAfterFiveSeconds()
        Using socat As Process = StartPair(4)
            Dim fp As New priraVo.FiscalPrinter
            Dim events As New List(Of String)
            AddHandler fp.BeginCommand, Sub() events.Add("BeginCommand")
            AddHandler fp.EndCommand, Sub() events.Add("EndCommand")
            AddHandler fp.TimeoutData, Sub(strCMD) events.Add("TimeoutData " & strCMD)
            fp.OpenPort(4, 19200)
            Dim watch As Stopwatch = Stopwatch.StartNew()
            ' Nobody answers, so GetStatus gives up; the test expects 5 to 8 seconds and "COM port
            ' error".
            Assert.Equal("COM port error", fp.GetStatus())
            Assert.InRange(watch.ElapsedMilliseconds, 5000, 8000)
            Assert.Equal({"BeginCommand", "EndCommand", "TimeoutData 4A"}, events)
            fp.ClosePort()
            socat.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub ReplyInTwoPiecesIsJoined()
        ' The reply to 4A with the data "OK", framed and checked as the printer sends it.
        Dim reply As Byte() = {&H1, &H2D, &H21, &H4A, &H4F, &H4B, &H4, &H80, &H80, &H80, &H80, &H80, &H80, &H5, &H30, &H34, &H33, &H3B, &H3}
        Using socat As Process = StartPair(6),
              request As New FileStream("COM6.printer", FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
              answer As New FileStream("COM6.printer", FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Dim fp As New priraVo.FiscalPrinter
            fp.OpenPort(6, 19200)
            ' GetStatus blocks until its reply arrives, so it runs on a pool thread while this
            ' thread plays the printer.
            Dim status As Task(Of String) = Task.Run(Function() fp.GetStatus())
            ' Reading one byte waits until the command has started to arrive, so the reply never
            ' comes before it.
            request.ReadByte()
            answer.Write(reply, 0, 4)
            answer.Flush()
            ' The pause leaves a gap after the first four bytes, so getting "OK" shows that
            ' FiscalPrinter keeps reading and joins the pieces before taking out the data.
            Threading.Thread.Sleep(500)
            answer.Write(reply, 4, reply.Length - 4)
            answer.Flush()
            Assert.Equal("OK", status.Result)
            fp.ClosePort()
            ' Disposing a Process object does not end the process, so socat is killed explicitly.
            socat.Kill()
        End Using
    End Sub

End Class
