''' <summary>
''' One channel's cached state, as clsShutterController last read or set it on the controller.
''' </summary>
Public Class clsShutterChannel

    ''' <summary>
    ''' The value is the code SM sends and GM returns, and the list position in frmMain.
    ''' </summary>
    Public Enum DriveModeKind As Integer
        Mode_Bulk = 0
        Mode_Timer = 1
    End Enum

    ''' <summary>
    ''' In the order of frmMain.ShutterModelKind, whose list position is this value.
    ''' </summary>
    Public Enum ShutterModelKind As Integer
        Model_Release = 0
        Model_Solenoid = 1
    End Enum

    Public Property IsOpen As Boolean                   '開閉状態
    Public Property Mode As DriveModeKind               '動作モード
    Public Property Model As ShutterModelKind           'モデル
    Public Property TimerValue As Integer               'タイマー値(0.1s単位)

End Class
