''' <summary>
''' Drives Form1 against a StandInPrinter on COM5: after typing into the port and display fields and
''' clicking open, display and close, the result box must hold exactly three CRLF-ended lines, the
''' middle one the printer's echo.
''' </summary>
Public Class Form1Tests

    <Fact>
    Public Sub OpenPortThenButtonShowsTheReplyToItsBoundField()
        Using printer As New StandInPrinter(5), form As New Form1
            form.Show()
            form.Controls("TextBoxComPort").Text = "5"
            DirectCast(form.Controls("ButtonOpenPort"), Button).PerformClick()
            form.Controls("TextBoxDisplayTextUL").Text = "Привіт"
            DirectCast(form.Controls("ButtonDisplayTextUL"), Button).PerformClick()
            DirectCast(form.Controls("ButtonClosePort"), Button).PerformClick()
            Assert.Equal("IsPortOpen: True" & vbCrLf & "2F Привіт" & vbCrLf & "IsPortOpen: False" & vbCrLf, form.Controls("TextBoxResult").Text)
        End Using
    End Sub

End Class
