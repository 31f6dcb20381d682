''' <summary>
''' Lets the user type a raw command, send it through the controller object supplied via
''' ShutterControlClass, and see the sent and received lines with timestamps in a log box. The
''' controller must be assigned before any button is clicked or the form is closed, because every
''' handler uses it directly. A reference form listing the command codes can be opened alongside,
''' with at most one visible instance at a time. On closing, the reference form is closed if it is
''' visible, and the controller's connection condition, shutter model and active mode are read back
''' for every channel, stopping at the first failure with a message box.
''' </summary>
Public Class frmTerminal
    Dim shutter As clsShutterController
    Dim ref As frmReference
    Dim monitor_status_flag As Boolean

    Public Const MONITOR_STATUS_FLAG_DEFAULT As Boolean = False
    Dim command_errormessage As String
    Public Const COMMAND_ERRORMESSAGE_DEFAULT As String = ""

    Dim lock_com As Object = New Object()


    ''' <summary>
    ''' The form never creates a controller itself, so shutter stays Nothing until this setter is
    ''' called.
    ''' </summary>
    Public Property ShutterControlClass() As clsShutterController
        Get
            Return shutter
        End Get
        Set(ByVal value As clsShutterController)
            shutter = value
        End Set
    End Property

    Public Sub New()

        '
        ' この呼び出しは Windows フォーム デザイナーで必要です。
        '
        InitializeComponent()

        '
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '
        SetConstructor()

    End Sub


    Private Sub frmTerminal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'ヘルプ表示の際に高頻度アクセスによりエラーが発生するので表示されていれば閉じる
        If ref IsNot Nothing Then
            If ref.Visible = True Then
                ref.Close()
            End If
        End If

        ' A typed command may have changed a setting, so the controller class reads them back.
        Call CheckSettingStatus()
    End Sub

    Private Sub Fm_Terminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox_Commands.Clear()
        TextBox_ControlLog.Clear()
    End Sub


    Private Sub Button_SendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SendCommand.Click
        Dim result_command As Boolean


        'コマンド送信
        result_command = shutter.SendCommand(TextBox_Commands.Text)
        ' On failure nothing is logged; only the controller's LastErrorMessage is shown.
        If result_command = False Then
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Return
        End If

        'ログ表示
        TextBox_ControlLog.AppendText("[Send " & Date.Now.ToString("HH:mm:ss") & "]:  " & shutter.SendCommandLine & vbCrLf)
        ' Both timestamps are taken when the log is written, after SendCommand has already
        ' returned.
        TextBox_ControlLog.AppendText("[Recieve " & Date.Now.ToString("HH:mm:ss") & "]:  " & shutter.RecieveCommandLine & vbCrLf)

        '割り込み端子をSH0回答のときのみ使用している場合は２行目回答があるのでログで表示
        If shutter.ConnectCondition = clsShutterController.ConnectConditionKind.interrupt_use Then
            ' Mid(...,1,2) takes the first two characters of the line actually sent, so only SH
            ' commands log the second reply line. A line shorter than two characters never
            ' matches.
            If Mid(shutter.SendCommandLine, 1, 2) = "SH" Then
                TextBox_ControlLog.AppendText("[Recieve " & Date.Now.ToString("HH:mm:ss") & "]:  " & shutter.RecieveCommandSecondLine & vbCrLf)
            End If
        End If

    End Sub

    Private Sub Button_Reference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reference.Click
        ' A closed reference form leaves ref set but with Visible False, so in that case a new
        ' instance is created and shown.
        If ref IsNot Nothing Then
            If ref.Visible = True Then
                'すでにオブジェクトが作られていれば何もしない
                Exit Sub
            End If
        End If

        'オブジェクトを生成
        ref = New frmReference
        'フォームを表示する
        ref.Show()

    End Sub

#Region "構成関数"
    ''' <summary>
    ''' Resets the monitor flag and the error message field to their declared defaults.
    ''' </summary>
    Private Sub SetConstructor()
        monitor_status_flag = MONITOR_STATUS_FLAG_DEFAULT
        command_errormessage = COMMAND_ERRORMESSAGE_DEFAULT
    End Sub
#End Region

#Region "設定状態ステータスチェック"
    ''' <summary>
    ''' Each step returns at the first False result, so an error skips all remaining channels and
    ''' the later read-backs. Channels are numbered from 1 to ChannelNum.
    ''' </summary>
    Private Sub CheckSettingStatus()
        Dim result_settingstate As Boolean
        Dim i As Integer

        '回線コンディション状態取得
        result_settingstate = shutter.GetConnectCondition()
        If result_settingstate = False Then
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Return
        End If

        '設定モデル状態取得
        For i = 1 To shutter.ChannelNum
            result_settingstate = shutter.GetShutterModel(i)
            If result_settingstate = False Then
                Call CreateErrorMessage(shutter.LastErrorMessage)
                Return
            End If
        Next

        '動作設定状態取得
        For i = 1 To shutter.ChannelNum
            result_settingstate = shutter.GetActiveMode(i)
            If result_settingstate = False Then
                Call CreateErrorMessage(shutter.LastErrorMessage)
                Return
            End If
        Next

    End Sub

#End Region

#Region "エラーメッセージ生成"
    Private Sub CreateErrorMessage(ByVal errmsg As String)
        ' Every failure in this form ends here as a modal box, so the calling handler waits until
        ' the user dismisses it.
        MsgBox(errmsg, MsgBoxStyle.Critical, "Warning")
    End Sub
#End Region


End Class
