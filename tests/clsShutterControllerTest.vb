Imports SSH_C4B_Sample.clsShutterChannel

''' <summary>
''' clsShutterController's public calls against the controller stand-in.
''' </summary>
Public Class clsShutterControllerTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts its own line and controller,
    ''' and Dispose stops them; the fields initialise in this order.
    ''' </summary>
    Private ReadOnly line As New StandInLine
    Private ReadOnly shutter As clsShutterController = line.Shutter
    ''' <summary>
    ''' This is the message before any failure. The error checks below expect each failure's text to
    ''' be appended to it.
    ''' </summary>
    Private ReadOnly noError As String = shutter.LastErrorMessage

    Public Sub Dispose() Implements IDisposable.Dispose
        line.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectReadsTheStateOnce()
        ' ConnectDevice reads the state once; a second call on the open port returns False.
        Assert.True(shutter.ConnectDevice())
        Assert.True(shutter.IsOpen)
        Assert.False(shutter.IsInterLock)
        Assert.False(shutter.ConnectDevice())
    End Sub

    <Fact>
    Public Sub OpenAndCloseAreReadBack()
        Assert.True(shutter.ConnectDevice())
        Assert.True(shutter.OpenShutter(2, True))
        Assert.True(shutter.GetOpenState(2))
        ' The indexer gives the cached open state, which GetOpenState has just refreshed from the
        ' controller.
        Assert.True(shutter(2))
        Assert.True(shutter.OpenShutter(2, False))
        Assert.True(shutter.UpdateStatus())
        Assert.False(shutter(2))
    End Sub

    <Fact>
    Public Sub DriveModeIsSetAndReadBack()
        Assert.True(shutter.ConnectDevice())
        Assert.True(shutter.SetActiveMode(3, DriveModeKind.Mode_Timer))
        Assert.Equal(DriveModeKind.Mode_Timer, shutter.DriveMode(3))
        ' The raw SM is read back through GetActiveMode before DriveMode is checked.
        Assert.True(shutter.SendCommand("SM 3,0"))
        Assert.True(shutter.GetActiveMode(3))
        Assert.Equal(DriveModeKind.Mode_Bulk, shutter.DriveMode(3))
    End Sub

    <Fact>
    Public Sub TimerValuesOfEveryWidthAreSentAndReadBack()
        Assert.True(shutter.ConnectDevice())
        For Each units As Integer In New Integer() {5, 42, 350, 1234}
            Assert.True(shutter.SetTimerValue(1, units))
            Assert.True(shutter.GetTimerValue(1))
            Assert.Equal(units, shutter.TimerValue(1))
        Next
    End Sub

    <Fact>
    Public Sub ModelIsSetAndReadBack()
        Assert.True(shutter.ConnectDevice())
        Assert.True(shutter.SetShutterModel(4, ShutterModelKind.Model_Solenoid))
        Assert.Equal(ShutterModelKind.Model_Solenoid, shutter.ShutterModel(4))
        Assert.True(shutter.SendCommand("PC 4,100"))
        Assert.True(shutter.GetShutterModel(4))
        Assert.Equal(ShutterModelKind.Model_Release, shutter.ShutterModel(4))
    End Sub

    <Fact>
    Public Sub WithInterruptsOnShWaitsForTheSecondLine()
        Assert.True(shutter.ConnectDevice())
        ' This turns interrupts on at the controller, so each accepted SH is followed by a state
        ' line.
        Assert.True(shutter.SetConnectCondition(clsShutterController.ConnectConditionKind.interrupt_use))
        Assert.True(shutter.OpenShutter(1, True))
        Assert.True(shutter(1))
        ' A,01000 means interlock 0, channel 1 open, and channels 2 to 4 closed.
        Assert.Equal("A,01000", shutter.RecieveCommandSecondLine)

        ' A raw SH is also paired with its notification; the plain reply and the second line are
        ' kept apart.
        Assert.True(shutter.SendCommand("SH 1,0"))
        Assert.Equal("A", shutter.RecieveCommandLine)
        Assert.Equal("A,00000", shutter.RecieveCommandSecondLine)
    End Sub

    <Fact>
    Public Sub ShFailsWhenTheSecondLineNeverComes()
        Assert.True(shutter.ConnectDevice())
        ' The class expects interrupts while the controller has them off: no second line comes.
        shutter.ConnectCondition = clsShutterController.ConnectConditionKind.interrupt_use
        ' Each call runs on a task with a five-second cap, so a hang fails the test instead of
        ' blocking it. Both calls must return False with the timeout message appended.
        For Each send As Func(Of Boolean) In New Func(Of Boolean)() {Function() shutter.OpenShutter(1, True), Function() shutter.SendCommand("SH 1,0")}
            Dim sent As Threading.Tasks.Task(Of Boolean) = Threading.Tasks.Task.Run(send)
            Assert.True(sent.Wait(5000))
            Assert.False(sent.Result)
            Assert.Equal(noError & "The operation has timed out.", shutter.LastErrorMessage)
        Next
    End Sub

    <Fact>
    Public Sub RawSpCommandRefreshesTheConnectCondition()
        Assert.True(shutter.ConnectDevice())
        ' A raw SP 1 must still switch ConnectCondition.
        Assert.True(shutter.SendCommand("SP 1"))
        Assert.Equal("SP 1", shutter.SendCommandLine)
        Assert.Equal("A", shutter.RecieveCommandLine)
        Assert.Equal(clsShutterController.ConnectConditionKind.interrupt_use, shutter.ConnectCondition)
    End Sub

    <Fact>
    Public Sub ChannelOutsideOneToFourSendsNothing()
        Assert.True(shutter.ConnectDevice())
        ' Channels 0 and 5 are refused before anything is sent, so no message is added.
        Assert.False(shutter.OpenShutter(0, True))
        Assert.False(shutter.GetOpenState(5))
        Assert.False(shutter.SetActiveMode(5, DriveModeKind.Mode_Timer))
        Assert.False(shutter.SetTimerValue(0, 1))
        Assert.False(shutter.SetShutterModel(5, ShutterModelKind.Model_Solenoid))
        Assert.Equal(noError, shutter.LastErrorMessage)
    End Sub

    <Fact>
    Public Sub RefusedRepliesReturnFalseWithTheirMessage()
        Assert.True(shutter.ConnectDevice())
        Assert.False(shutter.SetTimerValue(1, 10000))
        Assert.Equal(noError & "Parameters error", shutter.LastErrorMessage)

        ' This line has the interlock input on, so it answers F to SH 1,1.
        Using interlocked As New StandInLine(interlock:=True)
            Assert.True(interlocked.Shutter.ConnectDevice())
            Assert.True(interlocked.Shutter.IsInterLock)
            Assert.False(interlocked.Shutter.OpenShutter(1, True))
            Assert.Equal(noError & "Parameters error", interlocked.Shutter.LastErrorMessage)
        End Using
    End Sub

    <Fact>
    Public Sub MissingPortFailsWithThePortsOwnMessage()
        ' Setting PortName moves the shared SerialPort to a path that does not exist. Opening it
        ' directly captures the port's own message, which ConnectDevice must then append.
        shutter.PortName = line.Link & "-missing"
        Dim message As String = Assert.ThrowsAny(Of Exception)(Sub() line.Port.Open()).Message
        Assert.False(shutter.ConnectDevice())
        Assert.False(shutter.IsOpen)
        Assert.Equal(noError & message, shutter.LastErrorMessage)
    End Sub

End Class
