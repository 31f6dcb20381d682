''' <summary>
''' The start and the exit, through frmMain as the program shows and closes it.
''' </summary>
Public Class frmMainTest

    ''' <summary>
    ''' This is the settings file frmMain uses. Each test writes or deletes it before showing the
    ''' form, because the form reads it when it starts.
    ''' </summary>
    Private ReadOnly ini As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SSHC4BSample_Setting.ini")

    ''' <summary>
    ''' frmMain started with auto-connect on, on the line to a fresh controller stand-in.
    ''' </summary>
    Private Function StartConnected(ByVal line As StandInLine) As frmMain
        ' Auto-connect on, with the line's link as the port, makes Show connect at once; IsOpen
        ' confirms this before anything is clicked.
        IO.File.WriteAllLines(ini, New String() {"[Shutter]", "AutoConnectFlag=True", "COMPortName=" & line.Link})
        Dim form As New frmMain
        form.Show()
        Assert.True(form.ShutterControlClass.IsOpen)
        Return form
    End Function

    ''' <summary>
    ''' Lets the status monitor's updates run until the condition holds.
    ''' </summary>
    Private Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' DoEvents lets the form's timers and posted updates run on this thread between checks.
        ' The last assert fails the test if five seconds pass without the condition.
        Dim limit As Date = Date.Now.AddSeconds(5)
        While Not condition() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

    Private Sub Click(ByVal form As Form, ByVal name As String)
        ' Controls(name) looks only at the form's direct children; PerformClick runs the handler
        ' before returning.
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    Private Function MenuItem(ByVal form As Form, ByVal menu As String, ByVal item As String) As ToolStripMenuItem
        ' The menu and the item are both found by their Name.
        Return CType(CType(form.MainMenuStrip.Items(menu), ToolStripMenuItem).DropDownItems(item), ToolStripMenuItem)
    End Function

    <Fact>
    Public Sub StartsDisconnectedAndKeepsTheSettingsAcrossAnExit()
        ' With auto-connect off, no channel button or mode list may be enabled.
        IO.File.WriteAllLines(ini, New String() {"[Shutter]", "AutoConnectFlag=False", "COMPortName=COM12"})

        Using form As New frmMain
            form.Show()
            Assert.Equal("SSHC4BSample v1.0.0", form.Text)
            Assert.Equal("COM12", form.ShutterParameters.com_port_name)
            For ch As Integer = 1 To 4
                Assert.False(form.Controls("Button_OperateCH" & ch).Enabled)
                Assert.False(form.Controls("ComboBox_DriveModeCH" & ch).Enabled)
            Next
            ' The file is deleted before Exit, so the check after the Using shows that Exit wrote
            ' the settings back, rather than the old file surviving.
            IO.File.Delete(ini)
            MenuItem(form, "MenuStrip_File", "File_Exit").PerformClick()
            Assert.False(form.Visible)
        End Using

        Assert.Equal(New String() {"[Shutter]", "AutoConnectFlag=False", "COMPortName=COM12"}, IO.File.ReadAllLines(ini))
    End Sub

    <Fact>
    Public Sub VersionInformationShowsTheNameAndVersion()
        ' The form must still start and open About with no settings file.
        IO.File.Delete(ini)
        Using form As New frmMain
            form.Show()
            MenuItem(form, "MenuStrip_Help", "Help_About").PerformClick()
            ' The menu click returned while frmAbout is still open, so it is shown modeless and is
            ' found by name; OK must close and dispose it.
            Dim about As Form = Application.OpenForms("frmAbout")
            Assert.Equal("SSHC4BSample v1.0.0", about.Controls("Label_Version").Text)
            CType(about.Controls("Button_OK"), Button).PerformClick()
            Assert.True(about.IsDisposed)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeviceSettingShowsTheSettingsAndFixedKeepsTheAutoConnectBox()
        IO.File.WriteAllLines(ini, New String() {"[Shutter]", "AutoConnectFlag=False", "COMPortName=COM12"})
        Using form As New frmMain, answer As New Timer
            form.Show()
            Dim shownPort As String = Nothing
            Dim shownState As String = Nothing
            ' The dialog is modal: its controls are worked from a timer inside its message loop.
            AddHandler answer.Tick, Sub()
                                        Dim dialog As Form = Application.OpenForms("frmDeviceConfig")
                                        ' Ticks keep coming until the dialog exists. Stopping the
                                        ' timer first keeps a later tick from working the dialog a
                                        ' second time.
                                        If dialog Is Nothing Then Return
                                        answer.Stop()
                                        ' Find with True searches nested controls as well.
                                        shownPort = dialog.Controls.Find("CComboBox_ComPort", True)(0).Text
                                        shownState = dialog.Controls.Find("Label_IsOpen", True)(0).Text
                                        CType(dialog.Controls("CheckBox_AutoConnect"), CheckBox).Checked = True
                                        CType(dialog.Controls("Button_Fixed"), Button).PerformClick()
                                    End Sub
            answer.Interval = 50
            answer.Start()
            ' This returns only after Fixed has closed the dialog from the timer.
            MenuItem(form, "MenuStrip_Tool", "Config_Device").PerformClick()
            Assert.Equal("COM12", shownPort)
            ' The label reads disconnect because auto-connect was off at the start.
            Assert.Equal("disconnect", shownState)
            ' Fixed carries the ticked box into ShutterParameters while the port name stays COM12.
            Assert.True(form.ShutterParameters.auto_connect_flag)
            Assert.Equal("COM12", form.ShutterParameters.com_port_name)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UserManualShipsBesideTheProgram()
        Dim pdf As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SSHC4BSample User's Manual_E.pdf")
        ' A PDF file begins with %PDF, so this shows the manual is present beside the program.
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf))
    End Sub

    <Fact>
    Public Sub AutoConnectThenOpenAndCloseAreShownByTheMonitor()
        Using line As New StandInLine, form As frmMain = StartConnected(line)
            Assert.True(form.Controls("Button_OperateCH1").Enabled)
            ' The click opens channel 1. The monitor then relabels the button CLOSE, the next
            ' action, and WaitFor waits for that.
            Click(form, "Button_OperateCH1")
            WaitFor(Function() form.Controls("Button_OperateCH1").Text = "CLOSE")
            ' DeepSkyBlue marks the open channel, and black shows the interlock off.
            Assert.Equal(Color.DeepSkyBlue, form.Controls("Label_StateCH1").BackColor)
            Assert.Equal(Color.Black, form.Controls("Label_Ilock").BackColor)
            Click(form, "Button_OperateCH1")
            WaitFor(Function() form.Controls("Button_OperateCH1").Text = "OPEN")
            Assert.Equal(Color.Black, form.Controls("Label_StateCH1").BackColor)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AfterAFailedPollAReconnectIsMonitoredAgain()
        ' COM15 is linked in the current directory, so the bare name COM15 typed into the dialog
        ' resolves to it as a relative path; the GetFullPath check later confirms this.
        Using first As New StandInLine, second As New StandInLine(link:=IO.Path.Combine(Environment.CurrentDirectory, "COM15")), answer As New Timer
            IO.File.WriteAllLines(ini, New String() {"[Shutter]", "AutoConnectFlag=True", "COMPortName=" & first.Link})
            ' Device Setting reaches the main window through My.Forms, as in the program.
            Dim form As frmMain = SSH_C4B_Sample.My.MyProject.Forms.frmMain
            Dim warnings As Integer = 0
            ' The message boxes and the dialog are modal: they are answered from a timer.
            AddHandler answer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms
                                            ' Each tick answers at most one form. Return leaves
                                            ' the loop after a Close, because Close changes
                                            ' Application.OpenForms.
                                            If open.Text = "Warning" Then
                                                warnings += 1
                                                open.Close()
                                                Return
                                            ElseIf open.Name = "frmDeviceConfig" Then
                                                Dim connect As Button = CType(open.Controls.Find("Button_Connect", True)(0), Button)
                                                ' Connect is clicked on the port shown, then again
                                                ' once the port text is COM15. Cancel then closes
                                                ' the dialog, and the new port must stay in use.
                                                connect.PerformClick()
                                                open.Controls.Find("CComboBox_ComPort", True)(0).Text = "COM15"
                                                connect.PerformClick()
                                                CType(open.Controls("Button_Cancel"), Button).PerformClick()
                                                Return
                                            End If
                                        Next
                                    End Sub
            answer.Interval = 50
            answer.Start()
            form.Show()
            ' Stopping the first line makes the monitor's next poll fail, which must raise exactly
            ' one Warning.
            first.Dispose()
            WaitFor(Function() warnings = 1)
            ' This blocks until the timer has cancelled the dialog.
            MenuItem(form, "MenuStrip_Tool", "Config_Device").PerformClick()
            Assert.Equal(second.Link, IO.Path.GetFullPath(form.ShutterControlClass.PortName))
            ' Open then close, shown by the monitor on the new line, proves monitoring resumed.
            ' Warnings still being 1 means no later poll failed.
            For Each shown As String In New String() {"CLOSE", "OPEN"}
                Click(form, "Button_OperateCH1")
                WaitFor(Function() form.Controls("Button_OperateCH1").Text = shown)
            Next
            Assert.Equal(1, warnings)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub InterlockInputTurnsTheIndicatorRed()
        Using line As New StandInLine(interlock:=True), form As frmMain = StartConnected(line)
            ' OrangeRed shows the interlock input on once the monitor has polled.
            WaitFor(Function() form.Controls("Label_Ilock").BackColor = Color.OrangeRed)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ModelDriveModeAndTimerReachTheController()
        Using line As New StandInLine, form As frmMain = StartConnected(line)
            ' Index 1 is Model_Solenoid because list position equals the enum value, and it must
            ' reach the controller class at once.
            CType(form.Controls("ComboBox_ModelCH3"), ComboBox).SelectedIndex = 1
            Assert.Equal(clsShutterChannel.ShutterModelKind.Model_Solenoid, form.ShutterControlClass.ShutterModel(3))

            ' The timer button stays off in Bulk. Choosing Timer (index 1) turns the timer box and
            ' button on and the channel's tick box off.
            Assert.False(form.Controls("Button_SetTimerCH2").Enabled)
            CType(form.Controls("ComboBox_DriveModeCH2"), ComboBox).SelectedIndex = 1
            Assert.Equal(clsShutterChannel.DriveModeKind.Mode_Timer, form.ShutterControlClass.DriveMode(2))
            Assert.True(form.Controls("NTextBox_TimerValueCH2").Enabled)
            Assert.True(form.Controls("Button_SetTimerCH2").Enabled)
            Assert.False(form.Controls("CheckBox_IsOperateCH2").Enabled)

            ' 2.5 s becomes 25 in 0.1 s units; GetTimerValue reads back what the controller holds.
            form.Controls("NTextBox_TimerValueCH2").Text = "2.5"
            Click(form, "Button_SetTimerCH2")
            Assert.True(form.ShutterControlClass.GetTimerValue(2))
            Assert.Equal(25, form.ShutterControlClass.TimerValue(2))
            Assert.Equal(Color.LightSteelBlue, form.Controls("NTextBox_TimerValueCH2").BackColor)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AllAxesControlTogglesTheTickedBulkChannels()
        Using line As New StandInLine, form As frmMain = StartConnected(line)
            CType(form.Controls("ComboBox_DriveModeCH2"), ComboBox).SelectedIndex = 1
            ' C ticks every channel and relabels the button R.
            Click(form, "Button_AllCheckAndRelease")
            Assert.Equal("R", form.Controls("Button_AllCheckAndRelease").Text)
            Click(form, "Button_OperateAllChannel")
            Dim shutter As clsShutterController = form.ShutterControlClass
            For ch As Integer = 1 To 4
                Assert.True(CType(form.Controls("CheckBox_IsOperateCH" & ch), CheckBox).Checked)
                ' GetOpenState True only means the read succeeded. The indexer holds the state:
                ' open for every Bulk channel, and closed for channel 2 in Timer mode even though
                ' it is ticked.
                Assert.True(shutter.GetOpenState(ch))
                Assert.Equal(ch <> 2, shutter(ch))
            Next

            ' R clears every tick and relabels the button C; with nothing ticked, the all-channel
            ' button is disabled.
            Click(form, "Button_AllCheckAndRelease")
            Assert.Equal("C", form.Controls("Button_AllCheckAndRelease").Text)
            Assert.False(CType(form.Controls("CheckBox_IsOperateCH1"), CheckBox).Checked)
            Assert.False(form.Controls("Button_OperateAllChannel").Enabled)
            form.Close()
        End Using
    End Sub

End Class
