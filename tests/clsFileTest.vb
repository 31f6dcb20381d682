''' <summary>
''' The settings file's rules, on a file of its own beside the tests.
''' </summary>
Public Class clsFileTest

    ''' <summary>
    ''' Each test gets its own GUID-named file in the program folder, so tests do not see each
    ''' other's keys. SetIniFilePath must return True because every path is built from FilePath.
    ''' </summary>
    Private Function NewFile() As clsFile
        Dim file As New clsFile
        Assert.True(file.SetIniFilePath())
        file.FileName = Guid.NewGuid().ToString() & "_Setting.ini"
        Return file
    End Function

    <Fact>
    Public Sub MissingFileOrKeyGivesTheDefault()
        Dim file As clsFile = NewFile()
        Assert.Equal("COM1", file.GetStr("Shutter", "COMPortName", "COM1"))
        Assert.True(file.GetBool("Shutter", "AutoConnectFlag", True))

        ' This write creates the file and the Shutter section, but AutoConnectFlag is still
        ' missing, so the default comes back.
        file.SetStr("Shutter", "COMPortName", "COM12")
        Assert.False(file.GetBool("Shutter", "AutoConnectFlag", False))
        ' FindKey looks only inside the named section, so Other gives the default.
        Assert.Equal("x", file.GetStr("Other", "COMPortName", "x"))
    End Sub

    <Fact>
    Public Sub ValuesWrittenToOneSectionReadBackAndRewritingOneKeepsTheOther()
        Dim file As clsFile = NewFile()
        file.SetBool("Shutter", "AutoConnectFlag", True)
        file.SetStr("Shutter", "COMPortName", "COM12")
        file.SetStr("Later", "Key", "v")
        Assert.True(file.GetBool("Shutter", "AutoConnectFlag", False))
        Assert.Equal("COM12", file.GetStr("Shutter", "COMPortName", ""))

        file.SetStr("Shutter", "COMPortName", "COM2")
        Assert.True(file.GetBool("Shutter", "AutoConnectFlag", False))
        Assert.Equal("COM2", file.GetStr("Shutter", "COMPortName", ""))
        Assert.Equal("v", file.GetStr("Later", "Key", ""))
        ' The rewrite replaced COMPortName in place, and the appended Later section stays last, so
        ' the file holds exactly these lines in this order.
        Assert.Equal(New String() {"[Shutter]", "AutoConnectFlag=True", "COMPortName=COM2", "[Later]", "Key=v"},
                     IO.File.ReadAllLines(file.FilePath & file.FileName))
    End Sub

End Class
