''' <summary>
''' Shows a read-only reference table of controller commands, one row per command, holding a running
''' number, a description, the command code pattern and a note on its parameters. On load the grid
''' is locked against editing, adding rows, resizing and sorting. DATA_NUM empty rows are then added
''' and numbered, and three lookup methods fill each row by choosing text from the row index. The
''' enum values double as the column indices those methods write to, which leaves column 0 for the
''' number. Selection is cleared whenever it changes, so the table stays display-only.
''' </summary>
Public Class frmReference
    ''' <summary>
    ''' The values 1 to 3 are used directly as column indices in DataGridView.Item, so their order
    ''' must match the grid's columns after the number column at index 0.
    ''' </summary>
    Enum DataParamKind
        Data_Command = 1
        Data_Code = 2
        Data_Note = 3
    End Enum

    ''' <summary>
    ''' Number of rows created on load. It must equal the 13 cases (0 to 12) that each Disp method
    ''' handles: a larger value leaves blank rows, and a smaller one hides commands.
    ''' </summary>
    Public Const DATA_NUM As Integer = 13

    Private Sub Fm_Help_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim d As System.Windows.Forms.DataGridViewColumn

        Dim i As Integer
        Dim j As Integer

        '行のクリア
        DataGridView.Rows.Clear()
        ' リードオンリーにする
        DataGridView.ReadOnly = True
        ' ヘッダーに行選択表示
        DataGridView.RowHeadersVisible = False
        'ユーザーによる新しい行の作成を許可しない
        DataGridView.AllowUserToAddRows = False
        'ユーザーによるカラム幅変更を許可しない
        DataGridView.AllowUserToResizeColumns = False
        'ユーザによる行の高さ変更を許可しない
        DataGridView.AllowUserToResizeRows = False
        'DataGridView1の色の設定
        DataGridView.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        ' 列のソートを禁止する
        For Each d In DataGridView.Columns
            ' Sorting is turned off on every column present at load, so the user cannot reorder
            ' rows away from their numbered order.
            d.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Next


        ' Rows must exist before any cell is written, because Item(column, row) indexes an
        ' existing row. Column 0 gets the 1-based number, so row 0 shows 1 and row 12 shows 13.
        For i = 0 To DATA_NUM - 1
            DataGridView.Rows.Add()
            DataGridView.Item(0, i).Value = i + 1
        Next


        ' For each row the three methods write columns 1, 2 and 3. For example, j = 5 gives "Timer
        ' setting", "ST□[X],[YYYY]" and the note on a 0000 to 9999 value in 0.1 s units.
        For j = 0 To DATA_NUM - 1
            DispDataCommand(j)
            DispDataCode(j)
            DispDataNote(j)
        Next

    End Sub

    Private Sub DataGridView_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView.SelectionChanged
        ' The handler is wired only to DataGridView.SelectionChanged, so sender is always this
        ' grid.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Clearing CurrentCell removes the highlight each time the user clicks, so no cell ever
        ' looks selected.
        dgv.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Writes the command description for row num into the Data_Command column. A num outside 0 to
    ''' 12 matches no case and leaves the cell unchanged.
    ''' </summary>
    Private Sub DispDataCommand(ByVal num As Integer)
        Select Case num
            Case 0
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Controller state readout"
            Case 1
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Open/Close control"
            Case 2
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Open/Close state readout"
            Case 3
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Operation mode setting"
            Case 4
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Operation mode readout"
            Case 5
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Timer setting"
            Case 6
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Timer readout"
            Case 7
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Model setting"
            Case 8
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Model readout"
            Case 9
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Front LED setting"
            Case 10
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Front LED state readout"
            Case 11
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Com-condition setting"
            Case 12
                DataGridView.Item(DataParamKind.Data_Command, num).Value = "Com-condition readout"
        End Select

    End Sub

    ''' <summary>
    ''' Writes the code pattern for row num into the Data_Code column. The bracketed letters are
    ''' placeholders whose allowed values are given in the note column of the same row.
    ''' </summary>
    Private Sub DispDataCode(ByVal num As Integer)
        Select Case num
            Case 0
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "GS"
            Case 1
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "SH□[X],[Y]"
            Case 2
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "GH□[X]"
            Case 3
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "SM□[X],[Y]"
            Case 4
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "GM□[X]"
            Case 5
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "ST□[X],[YYYY]"
            Case 6
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "GT□[X]"
            Case 7
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "PC□[X],[YYY]"
            Case 8
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "IC□[X]"
            Case 9
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "SF□[Y]"
            Case 10
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "RF"
            Case 11
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "SP□[Y]"
            Case 12
                DataGridView.Item(DataParamKind.Data_Code, num).Value = "RP"
        End Select
    End Sub

    ''' <summary>
    ''' Writes the parameter note for row num into the Data_Note column. Commands that take no
    ''' parameter get the text "Nothing" rather than an empty cell.
    ''' </summary>
    Private Sub DispDataNote(ByVal num As Integer)
        Select Case num
            Case 0
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "Nothing"
            Case 1
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4, [Y]-0:Close/1:Open"
            Case 2
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4"
            Case 3
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4, [Y]-0:Bulk/1:Timer"
            Case 4
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4"
            Case 5
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4, [YYYY]-0000～9999：Unit 0.1s"
            Case 6
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4"
            Case 7
                ' This is the only note with a three-digit parameter, matching the [YYY] field in
                ' row 7's code pattern.
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4, [YYY]-002:Solenoid/100:Release"
            Case 8
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[X]-CH:1-4"
            Case 9
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[Y]-0:LED OFF/1:LED ON"
            Case 10
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "Nothing"
            Case 11
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "[Y]-0:Interupt packet unused/1:use"
            Case 12
                DataGridView.Item(DataParamKind.Data_Note, num).Value = "Nothing"
        End Select

    End Sub
End Class
