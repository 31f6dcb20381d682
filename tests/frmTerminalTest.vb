Imports SSH_C4B_Sample.clsShutterChannel

''' <summary>
''' The terminal, on the controller class that Device Setting hands it.
''' </summary>
Public Class frmTerminalTest

    <Fact>
    Public Sub SendLogsTheRepliesAndClosingReadsTheSettingsBack()
        Using line As New StandInLine
            ' The controller must report a successful connection before the terminal is given it.
            Assert.True(line.Shutter.ConnectDevice())
            Using form As New frmTerminal
                ' The controller is assigned before Show, so the form starts with it.
                form.ShutterControlClass = line.Shutter
                form.Show()
                ' Find searches nested containers, and the first match is taken.
                Dim command As Control = form.Controls.Find("TextBox_Commands", True)(0)
                Dim send As Button = CType(form.Controls.Find("Button_SendCommand", True)(0), Button)
                For Each text As String In New String() {"SM 1,1", "SP 1", "SH 2,1"}
                    command.Text = text
                    send.PerformClick()
                Next
                ' The log is split on CRLF with empty entries dropped, so each entry is one send
                ' or receive line.
                Dim log() As String = form.Controls.Find("TextBox_ControlLog", True)(0).Text.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                ' There are seven lines: SM and SP each log a send and one reply, and SH logs a
                ' send and two replies.
                Assert.Equal(7, log.Length)
                Assert.StartsWith("[Send ", log(0))
                Assert.EndsWith("]:  SM 1,1", log(0))
                Assert.StartsWith("[Recieve ", log(1))
                Assert.EndsWith("]:  A", log(1))
                Assert.EndsWith("]:  SH 2,1", log(4))
                Assert.EndsWith("]:  A", log(5))
                Assert.EndsWith("]:  A,00100", log(6))
                ' While the form is open, channel 1 still reports Bulk.
                Assert.Equal(DriveModeKind.Mode_Bulk, line.Shutter.DriveMode(1))
                form.Close()
            End Using
            ' Closing the form reads the settings back, which turns channel 1's mode to Timer.
            Assert.Equal(DriveModeKind.Mode_Timer, line.Shutter.DriveMode(1))
        End Using
    End Sub

End Class
