''' <summary>
''' The command reference window.
''' </summary>
Public Class frmReferenceTest

    <Fact>
    Public Sub ListsTheThirteenCommandsWithNoCellSelected()
        Dim thrown As Exception = Nothing
        ' The handler records any exception raised on the UI thread while the form loads, since
        ' such exceptions would otherwise not surface in the test.
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) thrown = e.Exception
        AddHandler Application.ThreadException, handler
        Using form As New frmReference
            form.Show()
            ' The handler is detached straight after Show, so it cannot catch exceptions from
            ' later tests.
            RemoveHandler Application.ThreadException, handler
            Assert.Null(thrown)
            Dim grid As DataGridView = CType(form.Controls("DataGridView"), DataGridView)
            Assert.Equal(13, grid.Rows.Count)
            Assert.Equal("Controller state readout", grid.Item(1, 0).Value)
            Assert.Equal("GS", grid.Item(2, 0).Value)
            ' The first column holds an Integer, so the last row's value compares equal to 13.
            Assert.Equal(13, grid.Item(0, 12).Value)
            Assert.Equal("RP", grid.Item(2, 12).Value)
            ' Showing the form must leave no cell current.
            Assert.Null(grid.CurrentCell)
        End Using
    End Sub

End Class
