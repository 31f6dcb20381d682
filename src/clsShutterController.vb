' Drives a multi-channel shutter controller over a serial port using short text commands, and
' keeps a local cache of each channel's state. Each communication method takes the same lock,
' clears both port buffers, writes one line and reads one reply line. A reply starting with "B"
' (and in some methods "F") counts as a rejection; any other reply updates the cached channels or
' flags. Failures, including port exceptions, return False and store text that LastErrorMessage
' exposes. ConnectDevice opens the port and confirms it with UpdateStatus; connect_condition
' decides whether an "SH" command waits for a second reply line.
Imports System.IO.Ports

Public Class clsShutterController

    ''' <summary>
    ''' The values go to the device as the digit in "SP 0" or "SP 1" and come back as the third
    ''' reply character in GetConnectCondition. With interrupt_use, OpenShutter and SendCommand wait
    ''' for a second reply line after an "SH" command.
    ''' </summary>
    Public Enum ConnectConditionKind As Integer
        interrupt_none = 0
        interrupt_use = 1
    End Enum


    ''' <summary>
    ''' Holds only the latest failure text. It is set on a device rejection or a caught exception
    ''' and is never cleared on success, so after a True result it may still show an older message.
    ''' </summary>
    Private last_errormessage As String = ""
    ''' <summary>
    ''' Every method that writes and then reads holds this lock, so one thread's ReadLine cannot
    ''' take the reply to another thread's command. Open, Close and ConnectDevice do not take it
    ''' themselves.
    ''' </summary>
    Private lock_communication As New Object

    '■■■ class constant ////////////////////////////////
    Public Const CHANNEL_COUNT_DEFAULT As Integer = 4
    Public Const CONNECT_CONDITION_DEFAULT As ConnectConditionKind = ConnectConditionKind.interrupt_none
    Public Const SEND_COMMAND_DEFAULT As String = ""
    Public Const RECIEVE_COMMAND_DEFAULT As String = ""
    Public Const INTERRUPT_PACKET_DEFAULT As String = ""
    Public Const READ_DELAYTIME_DEFAULT As Integer = 0

    Public Const CONSTMONITORSTATUS_FLAG_DEFAULT As Boolean = False  '定期モニター中に送信コマンドフィールドに結果に伴うコマンドが入らないようにする

    '■■■ communicate constant ////////////////////////////////
    Public Const PORT_NAME_DEFAULT As String = "COM1"
    ''' <summary>
    ''' Timeouts are in milliseconds and are applied only when the constructor receives a closed
    ''' port. The read timeout also bounds the wait for a second reply line, because that wait uses
    ''' comports.ReadTimeout.
    ''' </summary>
    Public Const WRITE_TIMEOUT_DEFAULT As Integer = 500
    Public Const READ_TIMEOUT_DEFAULT As Integer = 500

    '■■■ member variable ////////////////////////////////
    Private channel_count As Integer                   'チャンネル数(1-4)
    ''' <summary>
    ''' Created with one entry per default channel; channel number n maps to index n-1. ChannelNum
    ''' can lower channel_count, but the list keeps its entries, so any index that passes the range
    ''' checks stays valid.
    ''' </summary>
    Private channel As List(Of clsShutterChannel)   'チャンネル設定リスト
    Private connect_condition As ConnectConditionKind '割り込み有無
    ''' <summary>
    ''' Only UpdateStatus changes this, from the third character of the "GS" reply. It stays False
    ''' until the first successful status read.
    ''' </summary>
    Private inter_lock As Boolean                   'インターロック状態
    ''' <summary>
    ''' send_command and recieve_command hold the last exchange for display. SendCommand always sets
    ''' them, and SetActiveMode sets them unless constmonitorstatus_flag is True.
    ''' </summary>
    Private send_command As String                  '送信コマンド
    Private recieve_command As String               '受信コマンド
    ''' <summary>
    ''' Filled only when a second line is awaited after an "SH" command in interrupt_use mode.
    ''' </summary>
    Private recieve_command_second As String        '2行目受信コマンド
    Private read_delaytime As Integer               '読み込み遅延

    Private constmonitorstatus_flag As Boolean      '定期モニター中に送信コマンドフィールドに結果に伴うコマンドが入らないようにする

    'for communicate
    Private comports As SerialPort                     '通信用シリアルポート


    Public Property ChannelNum() As Integer
        Get
            Return channel_count
        End Get
        Set(ByVal value As Integer)
            ' Values outside 1 to 4 are ignored and the previous count is kept; for example,
            ' setting 5 leaves 4. The count bounds every per-channel range check below.
            Select Case value
                Case 1 To 4
                    channel_count = value
                Case Else
                    'nop
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Reports the cached value from the last successful UpdateStatus and does not contact the
    ''' device.
    ''' </summary>
    Public ReadOnly Property IsInterLock() As Boolean
        Get
            Return inter_lock
        End Get
    End Property

    ''' <summary>
    ''' Default property, so controller(2) reads channel 2 from the cache without port traffic. An
    ''' out-of-range channel returns False, which looks the same as a closed shutter.
    ''' </summary>
    Default Public ReadOnly Property IsOpenShutter(ByVal channelnum As Integer) As Boolean
        Get
            If 1 <= channelnum AndAlso channelnum <= channel_count Then
                Return channel(channelnum - 1).IsOpen
            Else
                Return False  '範囲外
            End If
        End Get
    End Property

    Public Property ConnectCondition() As ConnectConditionKind
        Get
            ' Any integer that is not a defined member, which a cast could store through the
            ' setter, is reported as interrupt_none.
            Select Case connect_condition
                Case ConnectConditionKind.interrupt_none
                    Return ConnectConditionKind.interrupt_none

                Case ConnectConditionKind.interrupt_use
                    Return ConnectConditionKind.interrupt_use

                Case Else
                    Return ConnectConditionKind.interrupt_none
            End Select
        End Get
        Set(ByVal value As ConnectConditionKind)
            ' Stores the value without telling the device, unlike SetConnectCondition, so the
            ' cache and the device setting can disagree.
            connect_condition = value
        End Set
    End Property

    ''' <summary>
    ''' Cached value, updated by SetActiveMode and GetActiveMode. An out-of-range channel yields
    ''' Mode_Bulk.
    ''' </summary>
    Public ReadOnly Property DriveMode(ByVal channelnum As Integer) As clsShutterChannel.DriveModeKind
        Get
            If 1 <= channelnum AndAlso channelnum <= channel_count Then
                Return channel(channelnum - 1).Mode
            Else
                Return clsShutterChannel.DriveModeKind.Mode_Bulk  '範囲外
            End If
        End Get
    End Property

    ''' <summary>
    ''' Cached value, updated by SetShutterModel and GetShutterModel. An out-of-range channel yields
    ''' Model_Release.
    ''' </summary>
    Public ReadOnly Property ShutterModel(ByVal channelnum As Integer) As clsShutterChannel.ShutterModelKind
        Get
            If 1 <= channelnum AndAlso channelnum <= channel_count Then
                Return channel(channelnum - 1).Model
            Else
                Return clsShutterChannel.ShutterModelKind.Model_Release  '範囲外
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only GetTimerValue updates this cache. SetTimerValue does not, so read the value back after
    ''' setting it.
    ''' </summary>
    Public ReadOnly Property TimerValue(ByVal channelnum As Integer) As Integer
        Get
            If 1 <= channelnum AndAlso channelnum <= channel_count Then
                Return channel(channelnum - 1).TimerValue
            Else
                Return 0  '範囲外
            End If
        End Get
    End Property


    Public Property SendCommandLine() As String
        Get
            Return send_command
        End Get
        Set(ByVal value As String)
            send_command = value
        End Set
    End Property


    Public Property RecieveCommandLine() As String
        Get
            Return recieve_command
        End Get
        Set(ByVal value As String)
            recieve_command = value
        End Set
    End Property


    Public Property RecieveCommandSecondLine() As String
        Get
            Return recieve_command_second
        End Get
        Set(ByVal value As String)
            recieve_command_second = value
        End Set
    End Property

    Public ReadOnly Property LastErrorMessage() As String
        Get
            ' The fixed header and a line break are prepended on every read, even when no error
            ' has been recorded.
            Dim msg As String = "【SSH-C4B control error】" & vbCrLf
            msg += last_errormessage
            Return msg
        End Get
    End Property



    Public Property PortName() As String
        Get
            Return comports.PortName
        End Get
        Set(ByVal value As String)
            ' For strings, VB's "= Nothing" is also True for an empty string, so both Nothing and
            ' "" fall back to COM1. Setting PortName on an open SerialPort throws.
            If value = Nothing Then
                comports.PortName = PORT_NAME_DEFAULT
            Else
                comports.PortName = value
            End If
        End Set
    End Property

    Public Property PortNumber() As Integer
        Set(ByVal value As Integer)
            ' For example, 3 becomes "COM3"; no range check is made.
            comports.PortName = "COM" + value.ToString()
        End Set

        Get
            Dim num As Integer = 0

            ' Removes every "COM" and parses the rest; "COM12" gives 12, while names in other
            ' forms give 0.
            Dim targetstr As String = comports.PortName.Replace("COM", "")
            If Integer.TryParse(targetstr, num) Then
                Return num
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return comports.IsOpen
        End Get
    End Property


    ''' <summary>
    ''' The field keeps the caller's SerialPort object, so both sides share one port and its
    ''' settings.
    ''' </summary>
    Public Sub New(ByRef ports As SerialPort)
        channel = New List(Of clsShutterChannel)
        channel_count = CHANNEL_COUNT_DEFAULT

        ' Builds one clsShutterChannel per channel, four by default, before any device contact.
        For i As Integer = 0 To channel_count - 1 Step 1
            channel.Add(New clsShutterChannel())
        Next

        comports = ports

        ' An already open port keeps its settings, since some of them, such as PortName, cannot be
        ' changed while it is open.
        If comports.IsOpen = False Then
            comports.PortName = PORT_NAME_DEFAULT
            ' Uses 9600 baud, 8 data bits, no parity, one stop bit and RTS handshaking. NewLine is
            ' CR LF, so WriteLine appends CR LF and ReadLine stops at it.
            comports.BaudRate = 9600
            comports.WriteTimeout = WRITE_TIMEOUT_DEFAULT
            comports.ReadTimeout = READ_TIMEOUT_DEFAULT
            comports.DataBits = 8
            comports.Parity = Parity.None
            comports.StopBits = StopBits.One
            comports.Handshake = Handshake.RequestToSend
            comports.NewLine = vbCrLf
        End If

    End Sub


    '\\\\\\\\\\\\\\  communicate  //////////////


    Public Function UpdateStatus() As Boolean
        ' Sends "GS". Reply character 2 is the interlock flag, and characters 3 onward give one
        ' channel each: '0' or '2' means closed, '1' or '3' means open, and anything else leaves
        ' the cache alone. Example: "A 01302" sets interlock False, opens channels 1 and 2 and
        ' closes 3 and 4. A reply that is too short throws IndexOutOfRangeException and returns
        ' False, possibly after some channels were already updated.
        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                ' Dropping stale input, such as an unread second line, makes the next ReadLine
                ' return this command's own reply.
                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "GS"

                comports.WriteLine(send_arg)

                ' ReadLine blocks up to ReadTimeout (500 ms by default). It then throws
                ' TimeoutException, which the Catch turns into False.
                return_args = comports.ReadLine()
                ' An empty reply makes this index throw, which is handled by the same Catch.
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                Select Case return_args(2)
                    Case "0"c
                        inter_lock = False

                    Case "1"c
                        inter_lock = True

                End Select
                For i As Integer = 0 To channel_count - 1 Step 1
                    Select Case return_args(i + 3)
                        Case "0"c
                            channel(i).IsOpen = False

                        Case "1"c
                            channel(i).IsOpen = True

                        Case "2"c
                            channel(i).IsOpen = False

                        Case "3"c
                            channel(i).IsOpen = True

                    End Select
                Next

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try

        End SyncLock

    End Function

    ''' <summary>
    ''' Sends "SH n,1" to open or "SH n,0" to close; for example, opening channel 2 sends "SH 2,1".
    ''' In interrupt_none mode it returns True without touching the cache, so IsOpenShutter needs
    ''' UpdateStatus or GetOpenState to follow the change.
    ''' </summary>
    Public Function OpenShutter(ByVal channelnum As Integer, ByVal openflag As Boolean) As Boolean

        ' An out-of-range channel returns False before any port traffic and without setting
        ' last_errormessage.
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "SH " + channelnum.ToString() + ","
                If openflag Then
                    send_arg += "1"
                Else
                    send_arg += "0"
                End If

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c OrElse return_args(0) = "F"c Then
                    last_errormessage = "Parameters error"
                    Return False

                End If


                If connect_condition = ConnectConditionKind.interrupt_use Then
                    'interrupt = yes
                    ' The second line is awaited for the read timeout; without it the call fails
                    ' the way a missing reply does.
                    Dim wait_limit As Date = Date.Now.AddMilliseconds(comports.ReadTimeout)
                    ' BytesToRead is never negative, so the loop ends only when a byte arrives or
                    ' the deadline passes. It polls without sleeping and holds the lock, and the
                    ' ReadLine inside can wait another ReadTimeout for the rest of the line.
                    While comports.BytesToRead >= 0
                        If comports.BytesToRead > 0 Then
                            recieve_command_second = comports.ReadLine()
                            Exit While
                        ElseIf Date.Now > wait_limit Then
                            Throw New TimeoutException()
                        End If
                    End While
                    ' The cache takes the requested state, not a value parsed from either reply.
                    channel(channelnum - 1).IsOpen = openflag
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

    End Function


    ''' <summary>
    ''' Sends "GH n" and reads the state from reply character 2. Characters other than '0' or '1'
    ''' leave the cache unchanged but still return True.
    ''' </summary>
    Public Function GetOpenState(ByVal channelnum As Integer) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "GH " + channelnum.ToString()

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                If return_args(2) = "0"c Then
                    channel(channelnum - 1).IsOpen = False
                ElseIf return_args(2) = "1"c Then
                    channel(channelnum - 1).IsOpen = True
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock
        
    End Function


    ''' <summary>
    ''' Sends "SM n,m" with the enum's integer value; for example, channel 3 with a mode whose value
    ''' is 1 sends "SM 3,1". The cache changes only after the device accepts.
    ''' </summary>
    Public Function SetActiveMode(ByVal channelnum As Integer, ByVal mode As clsShutterChannel.DriveModeKind) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "SM " + channelnum.ToString() + "," + CInt(mode).ToString()

                comports.WriteLine(send_arg)
                ' Monitoring calls set constmonitorstatus_flag so their traffic does not overwrite
                ' the displayed exchange.
                If constmonitorstatus_flag = False Then
                    send_command = send_arg
                End If

                return_args = comports.ReadLine()
                If constmonitorstatus_flag = False Then
                    recieve_command = return_args
                End If
                If return_args(0) = "B"c OrElse return_args(0) = "F"c Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                channel(channelnum - 1).Mode = mode
                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock
        
    End Function

    ''' <summary>
    ''' Sends "GM n": '0' at reply index 2 maps to Mode_Bulk and '1' to Mode_Timer. The result
    ''' reports only whether the exchange succeeded; read the mode through DriveMode.
    ''' </summary>
    Public Function GetActiveMode(ByVal channelnum As Integer) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "GM " + channelnum.ToString()

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                If return_args(2) = "0" Then
                    channel(channelnum - 1).Mode = clsShutterChannel.DriveModeKind.Mode_Bulk
                ElseIf return_args(2) = "1" Then
                    channel(channelnum - 1).Mode = clsShutterChannel.DriveModeKind.Mode_Timer
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Sends "PC n,100" for Model_Release and "PC n,002" for Model_Solenoid; any other value sends
    ''' "PC n" with no argument. "B" and "F" replies get different error texts.
    ''' </summary>
    Public Function SetShutterModel(ByVal channelnum As Integer, ByVal model As clsShutterChannel.ShutterModelKind) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "PC " + channelnum.ToString()
                If model = clsShutterChannel.ShutterModelKind.Model_Release Then
                    send_arg += ",100"
                ElseIf model = clsShutterChannel.ShutterModelKind.Model_Solenoid Then
                    send_arg += ",002"
                End If

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                Select Case return_args(0)
                    Case "B"c
                        last_errormessage = "Parameters error"
                        Return False
                    Case "F"c
                        last_errormessage = "Command error"
                        Return False
                    Case Else
                        channel(channelnum - 1).Model = model
                        Return True
                End Select

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

        Return False
    End Function

    ''' <summary>
    ''' Sends "IC n". Mid is 1-based, so Mid(return_args, 3, 3) takes indexes 2 to 4, and "A 002"
    ''' selects Model_Solenoid. Mid returns a shorter string instead of throwing, so a short reply
    ''' matches neither branch and leaves the cache unchanged.
    ''' </summary>
    Public Function GetShutterModel(ByVal channelnum As Integer) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "IC " + channelnum.ToString()

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                If Mid(return_args, 3, 3) = "002" Then
                    channel(channelnum - 1).Model = clsShutterChannel.ShutterModelKind.Model_Solenoid
                ElseIf Mid(return_args, 3, 3) = "100" Then
                    channel(channelnum - 1).Model = clsShutterChannel.ShutterModelKind.Model_Release
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' The range check rejects integers cast into the enum that are not 0 or 1. Only a reply
    ''' starting with "A" updates connect_condition and returns True.
    ''' </summary>
    Public Function SetConnectCondition(ByVal condition As ConnectConditionKind) As Boolean
        If condition < ConnectConditionKind.interrupt_none OrElse condition > ConnectConditionKind.interrupt_use Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "SP " + CInt(condition).ToString()

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                ElseIf return_args(0) = "A"c Then      '1st 
                    connect_condition = condition
                    Return True
                End If

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

        ' Reached when the reply starts with neither "B" nor "A". last_errormessage is not updated
        ' here, so it may hold an older message.
        Return False
    End Function

    ''' <summary>
    ''' Sends "RP" and reads the mode from reply index 2. SendCommand calls this while already
    ''' holding lock_communication; SyncLock is reentrant on the same thread, so that nested call
    ''' does not deadlock.
    ''' </summary>
    Public Function GetConnectCondition() As Boolean
        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "RP"

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B" Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                If return_args(2) = "0"c Then
                    connect_condition = ConnectConditionKind.interrupt_none
                ElseIf return_args(2) = "1"c Then
                    connect_condition = ConnectConditionKind.interrupt_use
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

    End Function


    ''' <summary>
    ''' The cache is not updated here. Only an "A" reply gives True; any other reply falls through
    ''' to the final False without an error message.
    ''' </summary>
    Public Function SetTimerValue(ByVal channelnum As Integer, ByVal timervalue As Integer) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim str As String
                ' Zero-pads to four digits: 5 becomes "0005", 42 becomes "0042", 250 becomes
                ' "0250" and 1500 stays "1500". Channel 2 with 250 therefore sends "ST 2,0250".
                If timervalue >= 1000 Then
                    str = timervalue.ToString()
                ElseIf 1000 > timervalue And timervalue >= 100 Then
                    str = "0" + timervalue.ToString()
                ElseIf 100 > timervalue And timervalue >= 10 Then
                    str = "00" + timervalue.ToString()
                Else
                    str = "000" + timervalue.ToString()
                End If

                Dim send_arg As String = "ST " + channelnum.ToString() + "," + str

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                ElseIf return_args(0) = "A"c Then  '1st
                    Return True
                Else
                    '最後まで残った場合,error
                End If

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

        Return False
    End Function

    ''' <summary>
    ''' Sends "GT n". Reply text that is not numeric makes CInt throw InvalidCastException, which
    ''' returns False through the Catch.
    ''' </summary>
    Public Function GetTimerValue(ByVal channelnum As Integer) As Boolean
        If channelnum < 1 Or channel_count < channelnum Then
            Return False
        End If

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                Dim send_arg As String = "GT " + channelnum.ToString()

                comports.WriteLine(send_arg)

                return_args = comports.ReadLine()
                If return_args(0) = "B"c Then
                    last_errormessage = "Parameters error"
                    Return False
                End If

                ' Mid(return_args, 3, 4) takes the four digits from index 2, so "A 0250" gives
                ' 250. The branches below re-parse a shorter slice, which for a zero-padded reply
                ' yields the same number: 250 uses Mid(…, 4, 3), which is "250".
                Dim timervalue As Integer = CInt(Mid(return_args, 3, 4))

                If timervalue >= 1000 Then
                    channel(channelnum - 1).TimerValue = CInt(Mid(return_args, 3, 4))
                ElseIf 1000 > timervalue And timervalue >= 100 Then
                    channel(channelnum - 1).TimerValue = CInt(Mid(return_args, 4, 3))
                ElseIf 100 > timervalue And timervalue >= 10 Then
                    channel(channelnum - 1).TimerValue = CInt(Mid(return_args, 5, 2))
                Else
                    channel(channelnum - 1).TimerValue = CInt(Mid(return_args, 6, 1))
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Sends any raw line and records both the line and its reply for display. A command starting
    ''' with "SP" is followed by GetConnectCondition, so the cached mode follows the device; that
    ''' nested exchange leaves recieve_command holding the "SP" reply.
    ''' </summary>
    Public Function SendCommand(ByVal sendcom As String) As Boolean

        SyncLock lock_communication
            Try
                Dim return_args As String = ""

                comports.DiscardOutBuffer()
                comports.DiscardInBuffer()

                comports.WriteLine(sendcom)

                send_command = sendcom
                return_args = comports.ReadLine()

                recieve_command = return_args

                If Mid(sendcom, 1, 2) = "SP" Then   '割り込みコマンド送信
                    If GetConnectCondition() = False Then
                        Return False
                    End If
                End If

                ' This check uses connect_condition after any "SP" refresh above, so an "SH" line
                ' waits for the second reply under the mode just read back.
                If connect_condition = ConnectConditionKind.interrupt_use Then
                    If Mid(sendcom, 1, 2) = "SH" Then   '開閉コマンド 
                        'interrupt = yes
                        Dim wait_limit As Date = Date.Now.AddMilliseconds(comports.ReadTimeout)
                        While comports.BytesToRead >= 0
                            If comports.BytesToRead > 0 Then
                                recieve_command_second = comports.ReadLine()
                                Exit While
                            ElseIf Date.Now > wait_limit Then
                                Throw New TimeoutException()
                            End If
                        End While
                    End If
                End If

                Return True

            Catch ex As Exception
                last_errormessage = ex.Message
                Return False
            End Try
        End SyncLock

    End Function


    ''' <summary>
    ''' An already open port returns False without an error message. UpdateStatus serves as a
    ''' handshake: if the device gives no valid status, the port is closed again and
    ''' last_errormessage keeps the reason.
    ''' </summary>
    Public Function ConnectDevice() As Boolean
        If comports.IsOpen = True Then
            Return False
        End If

        If Open() = True Then
            If UpdateStatus() Then
                Return True
            Else
                Close()
            End If
        End If

        Return False
    End Function

    Public Function Open() As Boolean
        Try
            ' Failures such as a missing or busy port are turned into False with the exception
            ' text.
            comports.Open()
            Return True

        Catch ex As Exception
            last_errormessage = ex.Message
            Return False
        End Try
    End Function

    Public Function Close() As Boolean
        Try
            ' Exceptions from closing are recorded in the same way as in Open.
            comports.Close()
            Return True

        Catch ex As Exception
            last_errormessage = ex.Message
            Return False
        End Try
    End Function


End Class
