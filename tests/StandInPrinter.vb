''' <summary>
''' Runs stubs/printer for a port in the current directory and keeps the lines that the stand-in
''' printer prints, one per command it received. Disposing it closes the script's input, which
''' stops the printer.
''' </summary>
Public Class StandInPrinter
    Implements IDisposable

    Private ReadOnly Script As Process
    Private ReadOnly Printed As New List(Of String)

    Public Sub New(ByVal Port As Integer)
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))
        File.Delete("COM" & Port)
        Dim info As New ProcessStartInfo("bash", """" & Path.Combine(stubs, "printer") & """ " & Port)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Script = Process.Start(info)
        AddHandler Script.OutputDataReceived, Sub(sender, e)
                                                  SyncLock Printed
                                                      If e.Data IsNot Nothing Then Printed.Add(e.Data)
                                                  End SyncLock
                                              End Sub
        Script.BeginOutputReadLine()
        Dim waited As Integer = 0
        Do Until File.Exists("COM" & Port) Or waited > 20000
            Threading.Thread.Sleep(100)
            waited += 100
        Loop
    End Sub

    ''' <summary>
    ''' The lines printed so far, once the given one is among them (or after 5 seconds).
    ''' </summary>
    Public Function LinesUntil(ByVal Line As String) As List(Of String)
        For i As Integer = 1 To 50
            SyncLock Printed
                If Printed.Contains(Line) Then
                    Return New List(Of String)(Printed)
                End If
            End SyncLock
            Threading.Thread.Sleep(100)
        Next
        SyncLock Printed
            Return New List(Of String)(Printed)
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Script.StandardInput.Close()
        Script.WaitForExit(10000)
    End Sub

End Class
