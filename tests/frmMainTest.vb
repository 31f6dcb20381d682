''' <summary>
''' The start and the exit, through frmMain as the program shows and closes it.
''' </summary>
Public Class frmMainTest

    Private Function MenuItem(ByVal form As Form, ByVal menu As String, ByVal item As String) As ToolStripMenuItem
        Return CType(CType(form.MainMenuStrip.Items(menu), ToolStripMenuItem).DropDownItems(item), ToolStripMenuItem)
    End Function

    <Fact>
    Public Sub StartsDisconnectedAndKeepsTheSettingsAcrossAnExit()
        Dim ini As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SSHC4BSample_Setting.ini")
        IO.File.WriteAllLines(ini, New String() {"[Shutter]", "AutoConnectFlag=False", "COMPortName=COM12"})

        Using form As New frmMain
            form.Show()
            Assert.Equal("SSHC4BSample v1.0.0", form.Text)
            Assert.Equal("COM12", form.ShutterParameters.com_port_name)
            For ch As Integer = 1 To 4
                Assert.False(form.Controls("Button_OperateCH" & ch).Enabled)
                Assert.False(form.Controls("ComboBox_DriveModeCH" & ch).Enabled)
            Next
            IO.File.Delete(ini)
            MenuItem(form, "MenuStrip_File", "File_Exit").PerformClick()
            Assert.False(form.Visible)
        End Using

        Assert.Equal(New String() {"[Shutter]", "AutoConnectFlag=False", "COMPortName=COM12"}, IO.File.ReadAllLines(ini))
    End Sub

    <Fact>
    Public Sub VersionInformationShowsTheNameAndVersion()
        Using form As New frmMain
            form.Show()
            MenuItem(form, "MenuStrip_Help", "Help_About").PerformClick()
            Dim about As Form = Application.OpenForms("frmAbout")
            Assert.Equal("SSHC4BSample v1.0.0", about.Controls("Label_Version").Text)
            CType(about.Controls("Button_OK"), Button).PerformClick()
            Assert.True(about.IsDisposed)
            form.Close()
        End Using
    End Sub

End Class
