Imports System.IO
''' <summary>
''' Main window: each field is bound to the setting of its name, and each button sends the call
''' that its setting feeds and shows the text it returns, a line per call.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' One FiscalPrinter lives as long as the form and keeps the port state between clicks;
    ''' WithEvents lets the Handles clauses below receive its events.
    ''' </summary>
    Private WithEvents FiscalPrinter1 As New priraVo.FiscalPrinter

    ''' <summary>
    ''' Appends with CRLF instead of replacing, so the box keeps one line per call; Form1Tests
    ''' compares the whole text, separators included.
    ''' </summary>
    Private Sub ShowResult(ByVal text As String)
        TextBoxResult.AppendText(text & vbCrLf)
    End Sub

    ''' <summary>
    ''' Debugger keeps the log in this folder. The trailing separator makes it take the folder
    ''' itself, not its parent.
    ''' </summary>
    Private Sub SetDebugger()
        FiscalPrinter1.Debugger(CheckBoxDebugger.Checked, My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar)
    End Sub

    Private Sub ButtonOpenPort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOpenPort.Click
        ' The tests show that a port or baud rate of 0 leaves the port closed without raising,
        ' which the report below then shows as False.
        FiscalPrinter1.OpenPort(My.Settings.ComPort, My.Settings.ComPortBaudrate, My.Settings.ComPortReadTimeout, My.Settings.ComPortWriteTimeout, My.Settings.ComPortResponseSleep)
        SetDebugger()
        ShowResult("IsPortOpen: " & FiscalPrinter1.IsPortOpen())
    End Sub

    Private Sub ButtonClosePort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClosePort.Click
        FiscalPrinter1.ClosePort()
        ShowResult("IsPortOpen: " & FiscalPrinter1.IsPortOpen())
    End Sub

    Private Sub CheckBoxDebugger_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxDebugger.CheckedChanged
        SetDebugger()
    End Sub

    Private Sub ButtonDisplayFreeText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDisplayFreeText.Click
        ' Over-long text is cut, not refused: the tests show 41 characters sent as 40 here and 21
        ' as 20 on either row below.
        ShowResult(FiscalPrinter1.DisplayFreeText(My.Settings.DisplayFreeText))
    End Sub

    Private Sub ButtonDisplayTextUL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDisplayTextUL.Click
        ShowResult(FiscalPrinter1.DisplayTextUL(My.Settings.DisplayTextUL))
    End Sub

    Private Sub ButtonDisplayTextLL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDisplayTextLL.Click
        ShowResult(FiscalPrinter1.DisplayTextLL(My.Settings.DisplayTextLL))
    End Sub

    Private Sub ButtonOpenDrawer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOpenDrawer.Click
        ' The tests show 150 accepted and 4 refused with "Msc error", and nothing is sent in that
        ' case.
        ShowResult(FiscalPrinter1.OpenDrawerEx(My.Settings.DrawerImpulse))
    End Sub

    Private Sub ButtonGetOperatorInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonGetOperatorInfo.Click
        ShowResult(FiscalPrinter1.GetOperatorInfo(My.Settings.OperNumGetOperatorInfo))
    End Sub

    Private Sub ButtonXReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonXReport.Click
        ShowResult(FiscalPrinter1.XReport(My.Settings.XReportPass))
    End Sub

    Private Sub ButtonZReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonZReport.Click
        ShowResult(FiscalPrinter1.ZReport(My.Settings.XReportPass))
    End Sub

    Private Sub ButtonPrintRepByNum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrintRepByNum.Click
        ShowResult(FiscalPrinter1.PrintRepByNum(My.Settings.XReportPass, My.Settings.ZRangeBegin, My.Settings.ZRangeEnd))
    End Sub

    Private Sub ButtonClearOperatorPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClearOperatorPassword.Click
        ShowResult(FiscalPrinter1.ClearOperatorPassword(My.Settings.NumberClearOperPass, My.Settings.Password14Oper))
    End Sub

    Private Sub ButtonSetMulDecCurRF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSetMulDecCurRF.Click
        ' The fixed 2 and "1111" pass checks that refuse 4 and "111"; tax values of 100, -1,
        ' 99.995 or -0.01 are refused.
        ShowResult(FiscalPrinter1.SetMulDecCurRF(My.Settings.Password14Oper, 2, "1111", My.Settings.TaxA, My.Settings.TaxB, My.Settings.TaxC, My.Settings.TaxD))
    End Sub

    ''' <summary>
    ''' IndexOf gives -1 for a value missing from the list, so that value is sent as tax 0; the
    ''' group is fixed at 1 and the price text converts implicitly.
    ''' </summary>
    Private Sub ButtonSetArticle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSetArticle.Click
        ' Группа А..Д is tax 1..5.
        ShowResult(FiscalPrinter1.SetArticle(My.Settings.ArticleNumber, ComboBoxTaxSetArticle.Items.IndexOf(My.Settings.TaxSetArticle) + 1, 1, TextBoxArticlePrice.Text, My.Settings.Password14Oper, TextBoxArticleName.Text))
    End Sub

    Private Sub ButtonInOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonInOut.Click
        ' Converted under the current culture; text that is not a number throws
        ' InvalidCastException before anything is sent.
        Dim Sum As Double = TextBoxInOutSum.Text
        ' Only the exact value "Вынос" negates the sum, so 100 goes out as -100; the tests show
        ' that InOut keeps the sign.
        If My.Settings.InOutTypeOper = "Вынос" Then
            Sum = -Sum
        End If
        ShowResult(FiscalPrinter1.InOut(Sum))
    End Sub

    ''' <summary>
    ''' BeginCommand and EndCommand bracket a command, so the wait cursor shows while the call
    ''' blocks.
    ''' </summary>
    Private Sub FiscalPrinter1_BeginCommand() Handles FiscalPrinter1.BeginCommand
        Cursor = Cursors.WaitCursor
    End Sub

    Private Sub FiscalPrinter1_EndCommand() Handles FiscalPrinter1.EndCommand
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For an unanswered command the tests see this event after EndCommand, carrying a code such as
    ''' "4A", while the call itself returns "COM port error".
    ''' </summary>
    Private Sub FiscalPrinter1_TimeoutData(ByVal strCMD As String) Handles FiscalPrinter1.TimeoutData
        ShowResult("Нет ответа на команду " & strCMD)
    End Sub

End Class
