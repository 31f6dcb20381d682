''' <summary>
''' Main window of a four-channel shutter controller. It reads the port settings from an INI file,
''' can connect at startup, and turns each channel's row of controls (state label, open/close
''' button, model and drive-mode lists, timer box and set button) into calls on
''' clsShutterController. The control lists are filled in CH1 to CH4 order, so list index is channel
''' number minus one, while the controller is addressed with one-based channel numbers. After a
''' connect succeeds, a BackgroundWorker polls the controller every 100 ms and repaints channel
''' state on the UI thread; an error flag it sets is reported once the worker stops. The device
''' dialog gets ConnectShutter as a callback and a copy of the port settings, and those settings are
''' written back to the INI file when the form closes.
''' </summary>
Public Class frmMain

#Region "プロパティ"
    ''' <summary>
    ''' Created in frmMain_Load rather than in the constructor; every handler and helper below reads
    ''' it and expects Load to have run first.
    ''' </summary>
    Private shutter As clsShutterController                                     ' SHUTTERコントローラークラス
    Private deviceconfig As frmDeviceConfig                                     ' デバイス設定フォーム
    ''' <summary>
    ''' INI helper; Load stops before any settings are read if SetIniFilePath fails.
    ''' </summary>
    Private file As clsFile = New clsFile                                       ' クラスインスタンス[clsFile]
    ''' <summary>
    ''' These per-channel lists are filled by AddCollections, so item i belongs to channel i+1.
    ''' Loops over them run from 0 to shutter.ChannelNum - 1, so they expect the controller to
    ''' report at most four channels.
    ''' </summary>
    Private ChannelStateLabelList As List(Of Label) = New List(Of Label)        ' チャンネルの状態表示ラベルコレクション
    Private AllChannelIsOperateCheckBoxList As List(Of CheckBox) = New List(Of CheckBox)        ' 全チャンネルの操作フラグ用CheckBoxコレクション
    Private SingleChannelOperateButtonList As List(Of Button) = New List(Of Button)             ' チャンネルの個別操作用Buttonコレクション
    Private ModelComboBoxList As List(Of ComboBox) = New List(Of ComboBox)      ' チャンネルのモデル設定用ComboBoxコレクション
    Private DriveModeComboBoxList As List(Of ComboBox) = New List(Of ComboBox)  ' チャンネルのモード設定用ComboBoxコレクション
    Private TimerValueTextBoxList As List(Of NumericalTextBox) = New List(Of NumericalTextBox)        ' チャンネルのタイマー値設定用TextBoxコレクション
    Private TimerValueSetButtonList As List(Of Button) = New List(Of Button)     ' チャンネルのタイマー値設定実行用Buttonコレクション

    ''' <summary>
    ''' Port settings held by the form: constructor defaults, overwritten from the INI file in Load,
    ''' replaced by the dialog's copy on OK, and saved by ExitApplication.
    ''' </summary>
    Private mShutter As SHUTTER_PARAMETERS                                      ' SHUTTER構造体
    ''' <summary>
    ''' Follows the toggle state of Button_AllCheckAndRelease, not the real checkbox states; ticking
    ''' boxes one by one does not change it.
    ''' </summary>
    Private allchannel_ischecked As Boolean                                     ' 全チャンネルがチェックされたフラグ
    ''' <summary>
    ''' Shared between threads: the status worker sets it when a poll fails while the port is open,
    ''' and RunWorkerCompleted on the UI thread shows the error and clears it.
    ''' </summary>
    Private status_error_flag As Boolean                                        ' エラーステータスフラグ
    Private errormessage As String                                                ' エラーメッセージ
    
#End Region

#Region "定数とパブリック変数宣言"
    'SHUTTER関連デフォルト設定値----------------------------------------------------------------------
    Public Const SHUTTER_AUTO_CONNECT_FLAG_DEFAULT As Boolean = FALSE           ' 自動接続フラグ[FALSE]
    ''' <summary>
    ''' Used before the INI file is read and whenever the file has no COMPortName entry.
    ''' </summary>
    Public Const SHUTTER_COMPORT_NAME_DEFAULT As String = "COM1"               ' COMポート名

    ''' <summary>
    ''' Starting value False means the first click on the toggle button checks every box.
    ''' </summary>
    Public Const ALLCHANNEL_ISCHECKED_DEFAULT As Boolean = FALSE                ' 全チャンネルがチェックされたフラグ
    Public Const STATUSERROR_FLAG_DEFAULT As Boolean = FALSE                    ' エラーステータスフラグ

    'Timer値 Range
    Public Const TIMERVALUE_DEFAULT As Integer = 1                              ' Timer値

    ''' <summary>
    ''' A value type, so every assignment copies both fields; the dialog edits its own copy until OK
    ''' copies it back, and Cancel discards the edits.
    ''' </summary>
    Public Structure SHUTTER_PARAMETERS
        Dim auto_connect_flag As Boolean                                        ' 自動接続フラグ
        Dim com_port_name As String                                             ' COMポート名
    End Structure

    ''' <summary>
    ''' The names of this enum fill each model list in declaration order. The list index is then set
    ''' from CInt(shutter.ShutterModel(ch)), so this order must match the numeric values of
    ''' clsShutterChannel.ShutterModelKind. The selection handler maps back by text, so the names
    ''' must stay "Release" and "Solenoid".
    ''' </summary>
    Public Enum ShutterModelKind As Integer                                     ' モデルの種類
        Release = 0
        Solenoid = 1
    End Enum

    ''' <summary>
    ''' Same pattern as the model enum: names fill the drive-mode lists, the index comes from
    ''' CInt(shutter.DriveMode(ch)), and the handler matches the texts "Bulk" and "Timer".
    ''' </summary>
    Public Enum ShutterDriveModeKind As Integer                                 ' 動作モードの種類
        Bulk = 0
        Timer = 1
    End Enum
#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Given to the device dialog so that it works on the same controller instance as this form.
    ''' </summary>
    Public ReadOnly Property ShutterControlClass() As clsShutterController     ' シャッター
        Get
            Return shutter
        End Get
    End Property

    ''' <summary>
    ''' Returns a copy of the structure, so changing fields on the result does not change the form's
    ''' settings.
    ''' </summary>
    Public ReadOnly Property ShutterParameters() As SHUTTER_PARAMETERS         ' シャッター
        Get
            Return mShutter
        End Get
    End Property

#End Region

#Region "イベント関連"

    ''' <summary>
    ''' 【メインサブルーチン】 登録されたユーザー コントロールの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mShutter.auto_connect_flag = SHUTTER_AUTO_CONNECT_FLAG_DEFAULT          ' 自動接続フラグ
        ' These defaults only last until frmMain_Load reads the INI file.
        mShutter.com_port_name = SHUTTER_COMPORT_NAME_DEFAULT                   ' COMポート名
        allchannel_ischecked = ALLCHANNEL_ISCHECKED_DEFAULT                     ' 全チャンネルがチェックされたフラグ
        status_error_flag = STATUSERROR_FLAG_DEFAULT                            ' エラーステータスフラグ
        
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 フォームクロージング
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks></remarks>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' -------------------------------------
        ' フォームがユーザー操作により閉じた場合は、
        ' アプリケーション終了処理をここにも追加する
        ' -------------------------------------
        ExitApplication()
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 系内で使用するシステムリソース関連初期化（入力パラメータ等）
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>他フォームの Close() イベント後、当フォームへ戻る際にこちらが実行されることはありません。</remarks>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Built first in Load because the auto-connect step, DispParameter and SetEnabled all read
        ' it.
        shutter = New clsShutterController(SP_SSHC4B)
        Call AddCollections()
        ' If the INI path cannot be set up, Load ends here. Settings are not read, no auto-connect
        ' is tried, and the controls keep the enabled state from the designer.
        Dim result As Boolean = file.SetIniFilePath                             ' ファイルパスのセットアップ
        If result = FALSE Then
            Call CreateErrorMessage("Failed to create the initial file.")
            Exit Sub
        End If
        ' Read before the auto-connect step so that the port name from the file is the one used.
        Call ReadIniFile()                                                      ' リソースファイルの読み込み
        ' Returns False only when auto-connect is on and a step fails. With auto-connect off it
        ' returns True without connecting.
        result = CheckAutoConnectProcess()                                      ' 自動接続処理
        If result = FALSE Then
            ' This local shadows the field of the same name; only this local text is shown.
            Dim errormessage As String = "Can not communicate. Please check the following items." & vbCrLf
            errormessage &= vbCrLf
            errormessage &= "　・The power supply of a controller. [ON/OFF]" & vbCrLf
            errormessage &= vbCrLf
            errormessage &= "　・Connection of the communication cable." & vbCrLf
            errormessage &= vbCrLf
            errormessage &= "　・Conditions of the communication settings."
            Call CreateErrorMessage(errormessage)
        End If
        Call SetMenuStripBackColor()                                            ' メニューバーの背景色

        With My.Application.Info                                                ' タイトルバーに表示するバージョン情報を生成
            Me.Text = .AssemblyName & " v" & .Version.Major.ToString & _        ' バージョン情報セット
            "." & .Version.Minor.ToString & "." & .Version.Build.ToString
        End With

        ' Runs after the connection attempt. DispParameter changes nothing while disconnected, and
        ' SetEnabled then disables every channel control.
        Call DispParameter()
        Call SetEnabled()

    End Sub
    ''' <summary>
    ''' ■ Click イベントハンドラ - 終了(&X)
    ''' [アプリケーション終了処理]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles File_Exit.Click
        ' Closing raises FormClosing, which runs ExitApplication, so the menu exit and the
        ' window's close box share one shutdown path.
        Me.Close()
    End Sub

    ''' <summary>
    ''' ■ Click イベントハンドラ - デバイス設定(&S)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Config_Device_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_Device.Click

        ' ConnectShutter is passed as a callback, so a connect or disconnect done inside the
        ' dialog starts or stops this form's status worker.
        Using f As New frmDeviceConfig(AddressOf ConnectShutter)
            f.ShutterControlClass = Me.ShutterControlClass                      ' 今回のシャッター動作設定値
            ' The dialog receives a copy of the structure; the form's settings change only on OK.
            f.mShutterParameters = Me.mShutter                                  ' 今回のシャッター設定値
            Dim result As DialogResult = f.ShowDialog

            If result = DialogResult.OK Then
                Me.mShutter = f.mShutterParameters                              ' 変更されたシャッター設定値をセット
                Call DispParameter()                                            ' パラメーター表示
            End If

        End Using
        ' Runs for any dialog result, because the connection state may have changed through the
        ' callback even when the dialog was cancelled.
        Call SetEnabled()
    End Sub
    ''' <summary>
    ''' ■ Click イベントハンドラ - バージョン情報(&A)
    ''' [バージョン情報表示]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Help_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_About.Click
        ' Shows the default instance of frmAbout without blocking this form.
        frmAbout.Show()
    End Sub

    ''' <summary>
    ''' ■ Click イベントハンドラ - ユーザーマニュアル(&M)
    ''' [ユーザーマニュアル表示]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Help_UsersGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_UsersManual.Click
        Dim info As New ProcessStartInfo
        Dim p As New System.Diagnostics.Process
        ' The manual is looked for next to the executable and named after the assembly; for
        ' assembly "App" that is "App User's Manual_E.pdf".
        Dim pdfPath As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & " User's Manual_E.pdf"

        Try
            With info
                .FileName = pdfPath                                             ' pdfファイルのパス
                .CreateNoWindow = False                                         ' ウィンドウを表示する
                .WindowStyle = ProcessWindowStyle.Normal                        ' 通常表示する
            End With

            p.StartInfo = info
            ' Process.Start returns False when no new process was started, for example when a
            ' running process took the file; that case is reported as a failure here.
            If p.Start Then
                ' Blocks the UI thread for three seconds, so the window does not respond during
                ' that time.
                Threading.Thread.Sleep(3000)
            Else
                Call CreateErrorMessage("Can not open a manual.")
            End If
        Catch outEx As Exception
            Call CreateErrorMessage(outEx.Message)
        Finally
            ' Disposes only the local Process object; the started viewer keeps running.
            p.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' 【イベントサブルーチン】 全チャンネルチェックボタン押下
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>チェックがされている場合解除、解除されている場合はチェックする</remarks>
    Private Sub Button_AllCheckAndRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AllCheckAndRelease.Click
        ' Each click flips between checking and clearing all boxes, whatever the individual boxes
        ' show. Each change to Checked raises CheckedChanged, which re-evaluates the operate-all
        ' button. Disabled Timer-mode boxes are checked too, but operate-all skips those channels.
        ' The caption shows the next action: "R" after checking, "C" after clearing.
        If allchannel_ischecked Then
            Dim ch As Integer
            For ch = 0 To (shutter.ChannelNum - 1)
                AllChannelIsOperateCheckBoxList(ch).Checked = FALSE
            Next
            allchannel_ischecked = FALSE
            Button_AllCheckAndRelease.Text = "C"
        Else
            Dim ch As Integer
            For ch = 0 To (shutter.ChannelNum - 1)
                AllChannelIsOperateCheckBoxList(ch).Checked = TRUE
            Next
            allchannel_ischecked = TRUE
            Button_AllCheckAndRelease.Text = "R"
        End If
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 全チャンネル操作ボタン押下
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>選択された駆動モードがBulkモードの場合全チャンネルの操作を行う</remarks>
    Private Sub Button_OperateAllChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OperateAllChannel.Click
        Dim ch As Integer
        Dim result As Boolean
        ' One-based channel loop, so the checkbox list is indexed with ch - 1. Only channels in
        ' Bulk mode whose box is ticked are operated; a Timer channel is skipped even if its box
        ' is still ticked.
        For ch = 1 To shutter.ChannelNum
            If (shutter.DriveMode(ch) = clsShutterChannel.DriveModeKind.Mode_Bulk) AndAlso (AllChannelIsOperateCheckBoxList(ch - 1).Checked) Then
                ' Not shutter(ch) asks to open a closed channel and close an open one, based on
                ' the last known state.
                result = shutter.OpenShutter(ch, Not shutter(ch))                  ' シャッター操作
                If result = FALSE Then                                        ' 失敗したら
                    Call CreateErrorMessage(shutter.LastErrorMessage)
                    ' Stops at the first failure; channels already switched earlier in this loop
                    ' stay switched.
                    Exit Sub                                                    ' 終了
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 単一チャンネル操作ボタン押下
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>呼び出し元が、どのボタンか区別する事によって操作チャンネルを分け操作を行う</remarks>
    Private Sub Button_OperateSingleChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OperateCH1.Click, _
                                                                                                 Button_OperateCH2.Click, _
                                                                                                 Button_OperateCH3.Click, _
                                                                                                 Button_OperateCH4.Click
        ' The channel is taken from the sender's Name, matched against the four designer names, so
        ' the control name decides which channel is driven.
        Dim szObject As String = DirectCast(sender, Control).Name

        'どのチャンネルが押されたかをゲット
        Dim ch As Integer
        If szObject = "Button_OperateCH1" Then
            ch = 1
        ElseIf szObject = "Button_OperateCH2" Then
            ch = 2
        ElseIf szObject = "Button_OperateCH3" Then
            ch = 3
        ElseIf szObject = "Button_OperateCH4" Then
            ch = 4
        End If

        'シャッター操作(OPEN/CLOSE)
        Dim result As Boolean
        ' The same open/close toggle as operate-all, but with no check of drive mode or checkbox.
        result = shutter.OpenShutter(ch, Not shutter(ch))
        If result = FALSE Then
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 タイマ値設定ボタン押下
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>呼び出し元が、どのボタンか区別する事によってタイマー設定チャンネルを分け入力テキストボックスにある数値を変換しセットする</remarks>
    Private Sub Button_SetTimerValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetTimerCH1.Click, _
                                                                                                 Button_SetTimerCH2.Click, _
                                                                                                 Button_SetTimerCH3.Click, _
                                                                                                 Button_SetTimerCH4.Click

        ' The channel is mapped from the button's Name in the same way as in the open/close
        ' handler.
        Dim szObject As String = DirectCast(sender, Control).Name

        'どのチャンネルが押されたかをゲット
        Dim ch As Integer
        If szObject = "Button_SetTimerCH1" Then
            ch = 1
        ElseIf szObject = "Button_SetTimerCH2" Then
            ch = 2
        ElseIf szObject = "Button_SetTimerCH3" Then
            ch = 3
        ElseIf szObject = "Button_SetTimerCH4" Then
            ch = 4
        End If

        'タイマ値設定
        Dim result As Boolean
        Dim timervalue As Integer                                               'タイマーの設定時間
        ' Seconds in the box become controller units of 0.1 s: 1.5 gives 15. CInt rounds halves to
        ' even, so 0.25 gives 2.5 and is stored as 2 (0.2 s). DispShutterTimerValue divides by 10
        ' to show the value again.
        timervalue = CInt(TimerValueTextBoxList(ch - 1).TextDouble * 10)        'shutter制御は100[ms]を１ユニットにしているため表示は時間単位を[ms]から[sec]に変換
        result = shutter.SetTimerValue(ch, timervalue)
        If result = FALSE Then                                                  ' 失敗したら
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub                                                            ' 終了
        End If
        ' The background is changed only after the controller accepts the value, as a sign that it
        ' was sent.
        TimerValueTextBoxList(ch - 1).BackColor = Color.LightSteelBlue         ' 設定済みの背景色へ
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 モデル選択変更
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>呼び出し元が、どの選択リストボックスか区別する事によって選択されたシャッターモデルを用いて選択された単一チャンネルのモデルをセットする</remarks>
    Private Sub ComboBox_SetShutterModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ModelCH1.SelectedIndexChanged, _
                                                                                                 ComboBox_ModelCH2.SelectedIndexChanged, _
                                                                                                 ComboBox_ModelCH3.SelectedIndexChanged, _
                                                                                                 ComboBox_ModelCH4.SelectedIndexChanged
        ' The channel is mapped from the list's Name, the same way as for the buttons.
        Dim szObject As String = DirectCast(sender, Control).Name

        'どのチャンネルが選択されたかをゲット
        Dim ch As Integer
        If szObject = "ComboBox_ModelCH1" Then
            ch = 1
        ElseIf szObject = "ComboBox_ModelCH2" Then
            ch = 2
        ElseIf szObject = "ComboBox_ModelCH3" Then
            ch = 3
        ElseIf szObject = "ComboBox_ModelCH4" Then
            ch = 4
        End If

        'どのモデルが選択されたのかをゲット
        Dim model As clsShutterChannel.ShutterModelKind
        ' The text comes from the ShutterModelKind names filled in by DispShutterModelList. Text
        ' matching neither case leaves model at the zero value of
        ' clsShutterChannel.ShutterModelKind.
        Select Case ModelComboBoxList.Item(ch - 1).Text
            Case "Release"
                model = clsShutterChannel.ShutterModelKind.Model_Release
            Case "Solenoid"
                model = clsShutterChannel.ShutterModelKind.Model_Solenoid
        End Select

        'モデルセット
        Dim result As Boolean
        ' This event also fires when DispShutterModelList sets SelectedIndex to a new value, so a
        ' redisplay can also send the model back to the controller.
        result = shutter.SetShutterModel(ch, model)
        If result = FALSE Then                                                  ' 失敗したら
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub                                                            ' 終了
        End If
        'モデルゲット
        result = shutter.GetShutterModel(ch)
        If result = FALSE Then                                                  ' 失敗したら
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub                                                            ' 終了
        End If
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 モード選択変更
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks>呼び出し元が、どの選択リストボックスか区別する事によって選択されたドライヴモードを用いて選択された単一チャンネルの駆動モードをセットする</remarks>
    Private Sub ComboBox_SetDriveMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_DriveModeCH1.SelectedIndexChanged, _
                                                                                                 ComboBox_DriveModeCH2.SelectedIndexChanged, _
                                                                                                 ComboBox_DriveModeCH3.SelectedIndexChanged, _
                                                                                                 ComboBox_DriveModeCH4.SelectedIndexChanged
        Dim szObject As String = DirectCast(sender, Control).Name

        'どのチャンネルが選択されたかをゲット
        Dim ch As Integer
        If szObject = "ComboBox_DriveModeCH1" Then
            ch = 1
        ElseIf szObject = "ComboBox_DriveModeCH2" Then
            ch = 2
        ElseIf szObject = "ComboBox_DriveModeCH3" Then
            ch = 3
        ElseIf szObject = "ComboBox_DriveModeCH4" Then
            ch = 4
        End If

        'どのドライヴモードが選択されたのかをゲット
        Dim drivemode As clsShutterChannel.DriveModeKind
        ' The text comes from the ShutterDriveModeKind names; text matching neither case leaves
        ' drivemode at its zero value.
        Select Case DriveModeComboBoxList.Item(ch - 1).Text
            Case "Bulk"
                drivemode = clsShutterChannel.DriveModeKind.Mode_Bulk
            Case "Timer"
                drivemode = clsShutterChannel.DriveModeKind.Mode_Timer
        End Select

        'ドライヴモードセット
        Dim result As Boolean
        ' The mode is written and then read back, so the enable logic below follows the mode the
        ' controller reports.
        result = shutter.SetActiveMode(ch, drivemode)
        If result = FALSE Then                                                  ' 失敗したら
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub                                                            ' 終了
        End If
        'ドライヴモードゲット
        result = shutter.GetActiveMode(ch)
        If result = FALSE Then                                                  ' 失敗したら
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub                                                            ' 終了
        End If
        'ドライブモードで表示するものを変更
        Call SetEnabledforTimerModeParameter(ch - 1)

        'ドライヴモードに応じて
        Select Case shutter.DriveMode(ch)
            ' Timer channels cannot take part in operate-all, so their box is disabled. Its
            ' Checked value is kept, and the operate-all loop skips non-Bulk channels anyway.
            Case clsShutterChannel.DriveModeKind.Mode_Bulk
                AllChannelIsOperateCheckBoxList(ch - 1).Enabled = TRUE                            'Bulkならチェックボックス有効
            Case clsShutterChannel.DriveModeKind.Mode_Timer
                AllChannelIsOperateCheckBoxList(ch - 1).Enabled = FALSE                           'Timerならチェックボックス無効
        End Select
    End Sub

    ''' <summary>
    ''' 【イベントサブルーチン】 チャンネル操作チェックボックスのチェック状態が変更された場合
    ''' </summary>
    ''' <param name="sender">イベント呼び出し元</param>
    ''' <param name="e">このイベントに関連付けられているその他のイベント情報</param>
    ''' <remarks></remarks>
    Private Sub CheckBox_IsOperateChannel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_IsOperateCH1.CheckedChanged, _
                                                                                     CheckBox_IsOperateCH2.CheckedChanged, _
                                                                                     CheckBox_IsOperateCH3.CheckedChanged, _
                                                                                     CheckBox_IsOperateCH4.CheckedChanged
        ' Shared by all four boxes; it also fires when the toggle-all button sets Checked on each
        ' box.
        Call SetEnabledforAllOperateButton()                                  'Bulkにてつチェックボックスが一つでもチェックされていたら全チャンネル操作ボタンを有効にする
    End Sub

    ''' <summary>
    ''' 【バックグラウンドワーカー】 シャッター状態をモニターするためのもので、初期化から終了までずっと動く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>シャッターのステータスを取得し状態に応じてディスプレイを変更する</remarks>
    Private Sub BW_Status_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BW_Status.DoWork

        ' Runs on the worker thread from connect until cancelled. The loop checks
        ' CancellationPending once per pass, so a CancelAsync from ConnectShutter, ExitApplication
        ' or this loop ends it after at most one more 100 ms wait and UpdateStatus call.
        While Not BW_Status.CancellationPending
            Threading.Thread.Sleep(100)
            Dim result As Boolean                                               ' シャッターコントローラーステータス更新
            result = shutter.UpdateStatus()
            ' ReportProgress moves the repaint to the UI thread, where ProgressChanged touches the
            ' controls; the percentage value is not used.
            If result Then
                BW_Status.ReportProgress(0)                                     ' 更新イベントを呼ぶ
            Else
                ' A failed poll counts as an error only while the port is open; with the port
                ' closed, failures are ignored and polling goes on until cancelled.
                If shutter.IsOpen Then
                    status_error_flag = True                                    ' エラーステータスフラグ
                End If
            End If
            If status_error_flag = TRUE Then
                ' The worker cancels itself so the loop condition ends it; the error is then shown
                ' in RunWorkerCompleted on the UI thread.
                BW_Status.CancelAsync()                                         'バックグラウンドワーカー停止
            End If
        End While
    End Sub

    ''' <summary>
    ''' 【バックグラウンドバーカー】 ディスプレイ表示処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BW_Status_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BW_Status.ProgressChanged
        ' Runs on the UI thread after each successful poll and repaints only each channel's state
        ' label and open/close button; the model, mode and timer controls are not refreshed here.
        Dim ch As Integer
        For ch = 0 To (shutter.ChannelNum - 1)
            Call DispShutterStateLabelControl(ch)                               ' シャッター状態表示コントロール
            Call DispSingleOperateButtonControl(ch)                             ' 単一チャンネル操作ボタン表示コントロール
        Next
        'IlockでBackColorを切り替える
        If shutter.IsInterLock = TRUE Then
            ' OrangeRed while the controller reports the interlock, Black otherwise.
            Label_Ilock.BackColor = Color.OrangeRed
        Else
            Label_Ilock.BackColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' 【バックグラウンドワーカー】 エラーポップアップを表示するためのものだがPorgressChangedとは同時使用不可のため
    ''' 別途フラグにて対処
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BW_Status_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW_Status.RunWorkerCompleted
        ' Raised on the UI thread after DoWork returns, whether it stopped for an error or for a
        ' CancelAsync from a disconnect; a message appears only in the error case.
        If status_error_flag = TRUE Then
            Call CreateErrorMessage(shutter.LastErrorMessage)
            status_error_flag = STATUSERROR_FLAG_DEFAULT                        ' the next connection is monitored again
        End If
    End Sub
#End Region

#Region "プライベートプロシージャ"

    ''' <summary>
    ''' 【ローカルメソッド】 INI ファイル読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadIniFile()
        'シャッター関連設定値---------------------------------------------------------------------------------------------------------------------------------------------------
        file.FileName = My.Application.Info.AssemblyName & "_Setting.ini"
        '起動時自動接続シャッター
        mShutter.auto_connect_flag = file.GetBool("Shutter", "AutoConnectFlag", SHUTTER_AUTO_CONNECT_FLAG_DEFAULT)
        '使用COMポート
        mShutter.com_port_name = file.GetStr("Shutter", "COMPortName", SHUTTER_COMPORT_NAME_DEFAULT)
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 INI ファイルへの書き込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub WriteIniFile()

        'シャッター関連設定値--------------------------------------------------------------------------------------------------------------------------------------------------
        file.FileName = My.Application.Info.AssemblyName & "_Setting.ini"
        '一旦ファイル削除
        If IO.File.Exists(file.FilePath & file.FileName) Then
            ' The file is deleted and rebuilt, so afterwards it holds only AutoConnectFlag and
            ' COMPortName in section Shutter; any other entries in it are lost.
            IO.File.Delete(file.FilePath & file.FileName)
        End If
        '起動時自動接続シャッター
        file.SetBool("Shutter", "AutoConnectFlag", mShutter.auto_connect_flag)
        '使用COMポート
        file.SetStr("Shutter", "COMPortName", mShutter.com_port_name)
    End Sub

    ''' <summary>
    ''' 【ローカルプロシージャ】 デバイス接続・接続解除
    ''' </summary>
    ''' <param name="connect">接続・接続解除フラグ</param>
    ''' <returns>接続の成否[成功:True/失敗:False]</returns>
    ''' <remarks></remarks>
    Private Function ConnectShutter(ByVal connect As Boolean) As Boolean
        ' Callback used by the device dialog. When connecting it opens the port, prepares every
        ' channel and starts the status worker. It returns False at the first failing step, shows
        ' no message itself, and leaves the reason in shutter.LastErrorMessage.
        If connect Then
            '※接続処理※
            Dim result As Boolean
            result = shutter.ConnectDevice()                                    ' 接続処理実行
            If result = FALSE Then
                Return FALSE                                                    ' 失敗したら
            End If
            ' Every connect closes any open channel and resets every timer value; see
            ' GetShutterControllerStatus.
            result = GetShutterControllerStatus()                               ' 各シャッターステータス取得
            If result = FALSE Then
                Return FALSE
            End If
            ' RunWorkerAsync throws InvalidOperationException while the worker is still running,
            ' hence the IsBusy check.
            If Not BW_Status.IsBusy Then
                BW_Status.RunWorkerAsync()                                      ' ステータスモニターバックグラウンドスレッドスタート
            End If
            Return TRUE
        Else
            '※切断処理※
            If BW_Status.IsBusy Then
                ' CancelAsync only asks the worker to stop; its loop ends at its next check.
                BW_Status.CancelAsync()                                         ' ステータスモニターバックグラウンドスレッドをキャンセル
            End If
            shutter.Close()
            Dim ch As Integer
            For ch = 0 To (shutter.ChannelNum - 1)
                ' LightGray marks a disconnected channel, apart from the Black (closed) and
                ' DeepSkyBlue (open) used by polling.
                ChannelStateLabelList.Item(ch).BackColor = Color.LightGray    'ステータス表示を未接続の色に戻す
            Next
            Return TRUE
        End If
    End Function

    ''' <summary>
    ''' 【ローカルプロシージャ】 ShutterControllerのステータス収得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetShutterControllerStatus() As Boolean
        Dim result As Boolean
        Dim ch As Integer
        ' Steps run in a fixed order: connection data, then closing every open channel, then
        ' reading models and drive modes, then setting and reading back the timers. The first
        ' failure ends the sequence, so the remaining channels and steps are not processed.
        result = shutter.GetConnectCondition()                      ' 接続環境データ取得
        If result = FALSE Then                                                  ' 失敗したら
            Return FALSE
        End If
        '※最初の状態は閉じるように設定※
        For ch = 1 To shutter.ChannelNum
            ' shutter(ch) is True for an open channel; such channels are closed so that a session
            ' starts with every shutter closed.
            If shutter(ch) Then
                result = shutter.OpenShutter(ch, False)
                If result = FALSE Then                                          ' 失敗したら
                    Return FALSE                                                ' 終了
                End If
            End If
        Next

        For ch = 1 To shutter.ChannelNum
            result = shutter.GetShutterModel(ch)
            If result = FALSE Then                                              ' 失敗したら
                Return FALSE                                                    ' 終了
            End If
        Next

        For ch = 1 To shutter.ChannelNum
            result = shutter.GetActiveMode(ch)                                  ' 駆動モード取得
            If result = FALSE Then                                              ' 失敗したら
                Return FALSE                                                    ' 終了
            End If
        Next
        ' タイマー値取得
        For ch = 1 To shutter.ChannelNum
            ' Writes TIMERVALUE_DEFAULT (1 unit, shown as 0.1 s) on every connect, so a timer
            ' value already stored in the controller is replaced.
            result = shutter.SetTimerValue(ch, TIMERVALUE_DEFAULT)                  ' タイマー値設定
            If result = FALSE Then                                              ' 失敗したら
                Return FALSE                                                    ' 終了
            End If

            result = shutter.GetTimerValue(ch)                                  ' タイマー値取得
            If result = FALSE Then                                              ' 失敗したら
                Return FALSE                                                    ' 終了
            End If
        Next

        Return TRUE
    End Function

    ''' <summary>
    ''' 【ローカルメソッド】 アプリケーション終了処理（デバイス接続解除・リソース保存等）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExitApplication()

        ' Only asks the worker to stop; closing the form does not wait for it to finish.
        If BW_Status.IsBusy Then
            BW_Status.CancelAsync()                                             ' ステータスモニターバックグラウンドスレッドをキャンセル
        End If

        Dim result As Boolean
        result = shutter.Close                                                  ' シャッタークラスのデバイス接続解除
        ' If closing the device fails, the error is shown and the settings are not saved.
        If result = FALSE Then                                                  ' 失敗したら
            Call CreateErrorMessage(shutter.LastErrorMessage)
            Exit Sub
        End If

        ' This is the only place settings are saved, so changes made in the dialog persist only
        ' when the form closes and shutter.Close succeeds.
        Call WriteIniFile()                                                     ' リソースファイル書き込み
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 自動接続処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckAutoConnectProcess() As Boolean
        ' With the flag off, it returns True and nothing is connected. Unlike ConnectShutter, it
        ' sets the port name first and shows the status error itself; a ConnectDevice failure
        ' leads to the general message in Load.
        If mShutter.auto_connect_flag = TRUE Then                                   ' 起動時自動接続が有効オプションなら
            Call SetAutoSerialParameters()
            If shutter.ConnectDevice() = FALSE Then                                 ' 接続処理実行
                Return FALSE                                                        ' 失敗したら
            End If
            Dim result As Boolean
            result = GetShutterControllerStatus()                           ' 各シャッターステータス取得
            If result = FALSE Then
                Call CreateErrorMessage(shutter.LastErrorMessage)
                Return FALSE
            End If
            If Not BW_Status.IsBusy Then                                        ' BW_Status.IsBusy=状態を監視するバックグラウンドスレッドが作動していないならば
                BW_Status.RunWorkerAsync()                                      ' ステータスモニターバックグラウンドスレッドスタート
            End If
        End If
        Return TRUE
    End Function

    ''' <summary>
    ''' 【ローカルメソッド】 シリアルポート設定用初期化ルーチン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAutoSerialParameters()
        ' The port name is changed only while the port is closed.
        If shutter.IsOpen = FALSE Then
            shutter.PortName = mShutter.com_port_name
        End If
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 コレクションプロパティに追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddCollections()
        'チャンネルの状態表示コレクション
        ChannelStateLabelList.Add(Label_StateCH1)
        ChannelStateLabelList.Add(Label_StateCH2)
        ChannelStateLabelList.Add(Label_StateCH3)
        ChannelStateLabelList.Add(Label_StateCH4)

        '全チャンネルの操作フラグコレクションに追加
        AllChannelIsOperateCheckBoxList.Add(CheckBox_IsOperateCH1)
        AllChannelIsOperateCheckBoxList.Add(CheckBox_IsOperateCH2)
        AllChannelIsOperateCheckBoxList.Add(CheckBox_IsOperateCH3)
        AllChannelIsOperateCheckBoxList.Add(CheckBox_IsOperateCH4)

        ' The order of the Add calls fixes the index-to-channel mapping for every list; CH1 must
        ' come first in each one.
        Me.SingleChannelOperateButtonList.Add(Button_OperateCH1)
        Me.SingleChannelOperateButtonList.Add(Button_OperateCH2)
        Me.SingleChannelOperateButtonList.Add(Button_OperateCH3)
        Me.SingleChannelOperateButtonList.Add(Button_OperateCH4)

        Me.ModelComboBoxList.Add(Me.ComboBox_ModelCH1)
        Me.ModelComboBoxList.Add(Me.ComboBox_ModelCH2)
        Me.ModelComboBoxList.Add(Me.ComboBox_ModelCH3)
        Me.ModelComboBoxList.Add(Me.ComboBox_ModelCH4)

        Me.DriveModeComboBoxList.Add(Me.ComboBox_DriveModeCH1)
        Me.DriveModeComboBoxList.Add(Me.ComboBox_DriveModeCH2)
        Me.DriveModeComboBoxList.Add(Me.ComboBox_DriveModeCH3)
        Me.DriveModeComboBoxList.Add(Me.ComboBox_DriveModeCH4)

        Me.TimerValueTextBoxList.Add(Me.NTextBox_TimerValueCH1)
        Me.TimerValueTextBoxList.Add(Me.NTextBox_TimerValueCH2)
        Me.TimerValueTextBoxList.Add(Me.NTextBox_TimerValueCH3)
        Me.TimerValueTextBoxList.Add(Me.NTextBox_TimerValueCH4)

        Me.TimerValueSetButtonList.Add(Me.Button_SetTimerCH1)
        Me.TimerValueSetButtonList.Add(Me.Button_SetTimerCH2)
        Me.TimerValueSetButtonList.Add(Me.Button_SetTimerCH3)
        Me.TimerValueSetButtonList.Add(Me.Button_SetTimerCH4)
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 メニューバーの背景色を「LightGray→Gray」グラデーションにする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetMenuStripBackColor()
        ' The bitmap takes the menu strip's size at the time of the call.
        Dim fancy As New Bitmap(MenuStrip.Width, MenuStrip.Height)
        Dim g As Graphics = Graphics.FromImage(fancy)
        Dim lgBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            g.VisibleClipBounds, _
            Color.LightGray, _
            Color.Gray, _
            Drawing2D.LinearGradientMode.Vertical)
        'ガンマ補正を使用するかどうかを指定する
        lgBrush.GammaCorrection = True
        ' Fills the whole bitmap from LightGray at the top to Gray at the bottom.
        g.FillRectangle(lgBrush, g.VisibleClipBounds)
        lgBrush.Dispose()
        g.Dispose()
        ' The bitmap is not disposed because the menu strip keeps using it as its background.
        MenuStrip.BackgroundImage = fancy
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 現設定値を画面表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispParameter()
        ' Nothing is refreshed while disconnected; the controls keep whatever they last showed.
        If shutter.IsOpen Then
            Dim ch As Integer
            For ch = 0 To (shutter.ChannelNum - 1)
                Call DispSingleOperateButtonControl(ch)                             ' 単一チャンネル操作ボタン表示コントロール
                Call DispShutterStateLabelControl(ch)                               ' シャッター状態表示コントロール
                ' Rebuilding the model and mode lists sets SelectedIndex, which can raise their
                ' SelectedIndexChanged handlers and send the values back to the controller.
                Call DispShutterModelList(ch)                                       ' シャッターモデル表示コントロール
                Call DispShutterDriveModeList(ch)                                   ' シャッター動作モード表示コントロール
                Call DispShutterTimerValue(ch)                                      ' シャッタータイマー値表示コントロール
            Next
        End If
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 単一チャンネル操作ボタン表示コントロール
    ''' </summary>
    ''' <param name="index">ch番号</param>
    ''' <remarks></remarks>
    Private Sub DispSingleOperateButtonControl(ByVal index As Integer)
        ' shutter(n) is True for an open channel. The button offers the opposite action: "CLOSE"
        ' when open, "OPEN" when closed.
        If shutter(index + 1) Then
            SingleChannelOperateButtonList.Item(index).Text = "CLOSE"
            SingleChannelOperateButtonList.Item(index).ForeColor = Color.DimGray
        Else
            SingleChannelOperateButtonList.Item(index).Text = "OPEN"
            SingleChannelOperateButtonList.Item(index).ForeColor = Color.RoyalBlue
        End If
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 シャッター状態表示コントロール
    ''' </summary>
    ''' <param name="index">ch番号</param>
    ''' <remarks></remarks>
    Private Sub DispShutterStateLabelControl(ByVal index As Integer)
        If shutter(index + 1) Then
            ' DeepSkyBlue for open, Black for closed; a disconnect sets LightGray instead.
            ChannelStateLabelList.Item(index).BackColor = Color.DeepSkyBlue
        Else
            ChannelStateLabelList.Item(index).BackColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 シャッターモデルリスト表示コントロール
    ''' </summary>
    ''' <param name="index">ch番号</param>
    ''' <remarks></remarks>
    Private Sub DispShutterModelList(ByVal index As Integer)
        Dim szItem As String
        ' The items are cleared and refilled from the enum names, with BeginUpdate and EndUpdate
        ' around the adds so the list does not repaint for each item.
        ModelComboBoxList(index).Items.Clear()
        ModelComboBoxList(index).BeginUpdate()
        For Each szItem In System.Enum.GetNames(GetType(ShutterModelKind))                    ' 全てのモデルを表示
            ModelComboBoxList(index).Items.Add(szItem)
        Next
        ModelComboBoxList(index).EndUpdate()
        ' The controller's model value is used as the position: value 1 selects index 1,
        ' "Solenoid". A value with no matching position makes SelectedIndex throw
        ' ArgumentOutOfRangeException.
        ModelComboBoxList(index).SelectedIndex = CInt(shutter.ShutterModel(index + 1))
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 ドライヴモードリスト表示コントロール
    ''' </summary>
    ''' <param name="index">ch番号</param>
    ''' <remarks></remarks>
    Private Sub DispShutterDriveModeList(ByVal index As Integer)
        Dim szItem As String
        DriveModeComboBoxList(index).Items.Clear()
        DriveModeComboBoxList(index).BeginUpdate()
        For Each szItem In System.Enum.GetNames(GetType(ShutterDriveModeKind))                    ' 全ての動作モードを表示
            DriveModeComboBoxList(index).Items.Add(szItem)
        Next
        DriveModeComboBoxList(index).EndUpdate()
        ' Same mapping for drive mode: value 0 selects "Bulk" and value 1 selects "Timer".
        DriveModeComboBoxList(index).SelectedIndex = CInt(shutter.DriveMode(index + 1))
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 シャッタータイマー数値の表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispShutterTimerValue(ByVal index As Integer)
        Dim Ch As Integer
        For Ch = 0 To (shutter.ChannelNum - 1)
            ' Refreshes every channel's box on each call, converting controller units of 0.1 s to
            ' seconds: 15 is shown as 1.5.
            TimerValueTextBoxList(Ch).TextDouble = shutter.TimerValue(Ch + 1) / 10
        Next
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 動作タイマー設定項目をモードに応じて入力の有効無効を設定する
    ''' </summary>
    ''' <param name="index"></param>
    ''' <remarks>引数として渡された値のチャンネルのシャッター動作モードに応じて入力の有効無効を設定する</remarks>
    Private Sub SetEnabledforTimerModeParameter(ByVal index As Integer)
        '動作状態の場合(ステータスモニターで常時確認している → 動作状態が切り替わると毎回呼ばれる)
        Select Case shutter.DriveMode(index + 1)
            ' Called per channel from SetEnabled and from the drive-mode handler; a mode that is
            ' neither Bulk nor Timer leaves both controls as they were.
            Case clsShutterChannel.DriveModeKind.Mode_Bulk                          'Bulkの場合Timer値は設定項目でないため
                Me.TimerValueTextBoxList(index).Enabled = FALSE                     'タイマー値入力テキストボックスを無効にする
                Me.TimerValueSetButtonList(index).Enabled = FALSE                   'タイマー値設定ボタンを無効にする
            Case clsShutterChannel.DriveModeKind.Mode_Timer
                Me.TimerValueTextBoxList(index).Enabled = TRUE                      'Timerの場合タイマー値は設定項目のためタイマー値入力テキストボックスを有効にする
                Me.TimerValueSetButtonList(index).Enabled = TRUE                    'タイマー値設定ボタンを有効にする
        End Select
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 駆動モードが「Bulk」である場合の全チャンネル操作の有効無効を設定する
    ''' </summary>
    Private Sub SetEnabledforAllOperateButton()
        Dim ifBulk As Integer = 0
        Dim Ch As Integer
        ' Example: CH1 clear and CH2 ticked. The CH1 pass disables the button, then the CH2 pass
        ' enables it and leaves the loop. With no box ticked, every pass disables it. The result
        ' depends only on the Checked values: enabled if any box is ticked.
        For Ch = 1 To shutter.ChannelNum
            If AllChannelIsOperateCheckBoxList(Ch - 1).Checked Then                 'チャンネルの動作チェックボックスがひとつでもチェックされていたら
                Me.Button_OperateAllChannel.Enabled = True                          '全チャンネル操作ボタン有効
                ifBulk += 1                                                         'Bulkであるフラグをたてる
                Exit For
            End If
            If ifBulk = 0 Then                                                      'Bulkであるフラグがたたなかったら
                Me.Button_OperateAllChannel.Enabled = FALSE                         '全チャンネル操作ボタン無効
            End If
        Next
    End Sub

    ''' <summary>
    ''' 【ローカルメソッド】 接続状態により全体の有効無効を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEnabled()
        ' Every per-channel control follows the connection state; while connected, timer inputs
        ' then follow each channel's drive mode.
        If shutter.IsOpen Then
            Me.Button_AllCheckAndRelease.Enabled = True                             '全チェック解除ボタン有効
            Dim Ch As Integer

            For Ch = 0 To (shutter.ChannelNum - 1)
                Me.AllChannelIsOperateCheckBoxList(Ch).Enabled = True               '全チャンネル操作チェックボックス有効
                Me.ChannelStateLabelList(Ch).Enabled = True                         'チャンネル状態ラベル有効
                Me.SingleChannelOperateButtonList(Ch).Enabled = True                '単一チャンネル操作ボタン有効
                Me.ModelComboBoxList(Ch).Enabled = True                             '選択リストボックス有効
                Me.DriveModeComboBoxList(Ch).Enabled = True                         '選択リストボックス有効
                Call SetEnabledforTimerModeParameter(Ch)                            '各チャンネルのドライヴモードによって動作タイマー設定項目の表示
            Next
            ' Runs after the loop so that the operate-all button matches the current checkboxes.
            Call SetEnabledforAllOperateButton()
        Else
            Me.Button_AllCheckAndRelease.Enabled = FALSE                            '全チェック解除ボタン無効
            ' While disconnected, operate-all is disabled directly, without looking at the
            ' checkboxes.
            Me.Button_OperateAllChannel.Enabled = FALSE                             '全チャンネル操作ボタン無効
            Dim Ch As Integer
            For Ch = 0 To (shutter.ChannelNum - 1)
                Me.AllChannelIsOperateCheckBoxList(Ch).Enabled = FALSE               '全チャンネル操作チェックボックス無効
                Me.ChannelStateLabelList(Ch).Enabled = FALSE                        'チャンネル状態ラベル無効
                Me.SingleChannelOperateButtonList(Ch).Enabled = FALSE               '単一チャンネル操作ボタン無効
                Me.ModelComboBoxList(Ch).Enabled = FALSE                            '選択リストボックス無効
                Me.DriveModeComboBoxList(Ch).Enabled = FALSE                        '選択リストボックス無効
                Me.TimerValueTextBoxList(Ch).Enabled = FALSE                        'リストボックスはすべて無効なので全チャンネルのタイマー設定項目は無効
                Me.TimerValueSetButtonList(Ch).Enabled = FALSE
            Next
        End If
    End Sub
    ''' <summary>
    ''' 【ローカルメソッド】 エラーメッセージ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateErrorMessage(ByVal errmsg As String)
        ' Modal box with the Critical icon and the title "Warning". Every caller runs on the UI
        ' thread; the worker reports errors through status_error_flag instead.
        MsgBox(errmsg, MsgBoxStyle.Critical, "Warning")
    End Sub

#End Region

End Class
