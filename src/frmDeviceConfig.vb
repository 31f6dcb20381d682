''' <summary>
''' A dialog for choosing the shutter's serial port, connecting or disconnecting it, and editing its
''' auto-connect flag. The constructor takes a CONNECT_SHUTTER callback that does the actual open or
''' close. The caller can set the controller and a parameter set before showing the form. On load,
''' the stored values are displayed and the controls are enabled according to the connection state.
''' Connect writes the chosen port into the parameters and the controller, then calls the callback.
''' Fixed copies the checkbox back so the caller can read the result through mShutterParameters.
''' </summary>
Public Class frmDeviceConfig
#Region "Delegate&Event"
    ''' <summary>
    ''' The argument is the requested state, True to open and False to close, and the return value
    ''' reports whether the request succeeded.
    ''' </summary>
    Public Delegate Function CONNECT_SHUTTER(ByVal OnOff As Boolean) As Boolean

#End Region

#Region "Member Variables"
    Private m_ConnectShutter As CONNECT_SHUTTER
    Private shutter As clsShutterController
    Private mShutter As frmMain.SHUTTER_PARAMETERS
#End Region

#Region "Member Parameters"
    Public WriteOnly Property ShutterControlClass() As clsShutterController
        Set(ByVal value As clsShutterController)
            Me.shutter = value
        End Set
    End Property

    Public Property mShutterParameters() As frmMain.SHUTTER_PARAMETERS
        Set(ByVal value As frmMain.SHUTTER_PARAMETERS)
            mShutter = value
        End Set
        Get
            Return mShutter
        End Get
    End Property
#End Region

    Public Sub New(ByVal connectShutter As CONNECT_SHUTTER)

        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()

        'デリゲートセット
        Me.m_ConnectShutter = connectShutter

    End Sub

    Private Sub Fm_DeviceConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DispParameter()
    End Sub

    Private Sub Button_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Connect.Click
        ' The controller is re-read from frmMain on every press, replacing any value given through
        ' ShutterControlClass. Passing Not IsOpen asks for the opposite of the current state, so
        ' this one button both connects and disconnects.
        Dim ret As Boolean
        'FORM1のシャッタークラスを取得
        shutter = frmMain.ShutterControlClass
        'シリアルポート情報をセット
        SetShutterSerialPortParameters()
        ' 接続
        ret = Me.m_ConnectShutter(Not shutter.IsOpen)
        'ハンドラに結果をコール
        If ret = True Then
            ' The controls follow the controller's actual IsOpen after the call, not the requested
            ' state.
            SetShutterSerialPortParamEnabled(shutter.IsOpen)
        Else
            ' エラー表示
            CreateErrorMessage("It does not recognize the device.")
            Exit Sub
        End If
    End Sub

    Private Sub Button_Terminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Terminal.Click
        Using form As New frmTerminal
            form.ShutterControlClass = shutter
            form.ShowDialog()
        End Using
    End Sub

    Private Sub Button_Fixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fixed.Click
        Me.SetParameter()
        Me.Close()
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
        Exit Sub
    End Sub

    Private Sub SetShutterSerialPortParameters()
        ' The port name changes only while the port is closed, matching the combo box being
        ' disabled when open.
        If (shutter.IsOpen = False) Then
            mShutter.com_port_name = CComboBox_ComPort.Text
            shutter.PortName = mShutter.com_port_name
        End If
    End Sub

    Private Sub DispParameter()
        CheckBox_AutoConnect.Checked = mShutter.auto_connect_flag
        CComboBox_ComPort.Text = mShutter.com_port_name
        ' When no controller was supplied, the controls show the disconnected state.
        If (shutter IsNot Nothing) Then
            SetShutterSerialPortParamEnabled(shutter.IsOpen)
        Else
            SetShutterSerialPortParamEnabled(False)
        End If
    End Sub

    Private Sub SetParameter()
        mShutter.auto_connect_flag = CheckBox_AutoConnect.Checked
    End Sub

    Private Sub SetShutterSerialPortParamEnabled(ByVal isOpen As Boolean)
        If isOpen Then
            Button_Connect.Text = "Disconnect"
            Label_IsOpen.Text = "connect"
            Label_IsOpen.BackColor = Color.ForestGreen
            CComboBox_ComPort.Enabled = False
            Button_Terminal.Enabled = True
        Else
            Button_Connect.Text = "Connect"
            Label_IsOpen.Text = "disconnect"
            Label_IsOpen.BackColor = Color.Gray
            CComboBox_ComPort.Enabled = True
            Button_Terminal.Enabled = False
        End If
    End Sub

    Private Sub CreateErrorMessage(ByVal msg As String)
        MsgBox(msg, MsgBoxStyle.Critical, "Warning")
    End Sub
End Class
