Imports System.IO.Ports

''' <summary>
''' A serial line to a fresh controller stand-in (stubs/serialline), and clsShutterController on a
''' SerialPort joined to it the way frmMain joins them. Needs stubs/ptyserial.so in LD_PRELOAD.
''' </summary>
Public Class StandInLine
    Implements IDisposable

    Private Shared ReadOnly script As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/serialline"))
    Public ReadOnly Link As String
    Public ReadOnly Port As New SerialPort
    Public ReadOnly Shutter As clsShutterController

    ''' <param name="link">Where the line is linked; by default a fresh name beside the tests.</param>
    Public Sub New(Optional ByVal interlock As Boolean = False, Optional ByVal link As String = Nothing)
        Me.Link = If(link, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "COM" & Guid.NewGuid().ToString("N")))
        Call Run("start " & Me.Link & If(interlock, " --interlock", ""))
        Shutter = New clsShutterController(Port)
        Shutter.PortName = Me.Link
    End Sub

    Private Sub Run(ByVal arguments As String)
        Using p As Process = Process.Start(New ProcessStartInfo("bash", script & " " & arguments) With {.UseShellExecute = False})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Port.Close()
        Call Run("stop " & Link)
    End Sub

End Class
