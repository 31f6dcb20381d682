''' <summary>
''' Help &gt; Version Information: the program's name and version.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Label_Version.Text = .AssemblyName & " v" & .Version.Major.ToString & _
            "." & .Version.Minor.ToString & "." & .Version.Build.ToString
        End With
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
