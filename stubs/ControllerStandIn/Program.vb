''' <summary>
''' Stand-in for the 4-channel shutter controller, a device that is not rebuilt here. It reads
''' command lines on standard input and answers on standard output, each line ending in CR LF;
''' socat joins it to a pseudo-terminal that the program opens as its serial port.
''' Replies: "A" (accepted) or "A," and data, "B" for a bad parameter, "F" for an unknown command
''' or for SH x,1 while the interlock input is on; an empty line gets no answer.
''' With interrupts on (SP 1) every accepted SH, and every close by a Timer channel's timer, is
''' followed by one notification line that holds the state as GS gives it: "A," then the
''' interlock (0/1) and one character per channel (0 closed, 1 open).
''' Start option: --interlock turns the interlock input on.
''' </summary>
Module Program

    ''' <summary>
    ''' One channel's state.
    ''' </summary>
    Private Class Channel
        Public IsOpen As Boolean
        Public Mode As Integer                                                  '0:Bulk/1:Timer
        Public Model As String = "100"                                          '100:Release/002:Solenoid
        Public TimerValue As Integer                                            '0.1s単位
        Public CloseTimer As Threading.Timer
    End Class

    Private ReadOnly channels() As Channel = {New Channel, New Channel, New Channel, New Channel}
    Private interlock As Boolean
    Private led As Integer
    Private interrupt As Integer
    Private ReadOnly lock_output As New Object

    Sub Main(ByVal args() As String)
        interlock = Array.IndexOf(args, "--interlock") >= 0
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            line = line.Trim()
            If line <> "" Then
                SyncLock lock_output
                    Dim text As String = Answer(line)
                    Call Reply(text)
                    If text = "A" AndAlso line.StartsWith("SH") AndAlso interrupt = 1 Then
                        Call Reply(State())
                    End If
                End SyncLock
            End If
            line = Console.ReadLine()
        End While
    End Sub

    Private Sub Reply(ByVal text As String)
        Console.Out.Write(text & vbCrLf)
        Console.Out.Flush()
    End Sub

    Private Function State() As String
        Dim text As String = "A," & If(interlock, "1", "0")
        For Each ch As Channel In channels
            text &= If(ch.IsOpen, "1", "0")
        Next
        Return text
    End Function

    ''' <summary>
    ''' The reply to one command line: a name, then its parameters after a space, split at commas.
    ''' </summary>
    Private Function Answer(ByVal line As String) As String
        Dim space As Integer = line.IndexOf(" "c)
        Dim name As String = If(space < 0, line, line.Substring(0, space))
        Dim params() As String = If(space < 0, New String() {}, line.Substring(space + 1).Split(","c))
        Dim ch As Channel = Nothing
        If params.Length > 0 Then
            Dim num As Integer
            If Integer.TryParse(params(0), num) AndAlso 1 <= num AndAlso num <= channels.Length Then
                ch = channels(num - 1)
            End If
        End If

        Select Case name
            Case "GS"
                Return If(params.Length = 0, State(), "B")
            Case "GH", "GM", "GT", "IC"
                If ch Is Nothing OrElse params.Length <> 1 Then Return "B"
                Select Case name
                    Case "GH" : Return "A," & If(ch.IsOpen, "1", "0")
                    Case "GM" : Return "A," & ch.Mode.ToString()
                    Case "GT" : Return "A," & ch.TimerValue.ToString("0000")
                    Case Else : Return "A," & ch.Model
                End Select
            Case "SH", "SM", "ST", "PC"
                If ch Is Nothing OrElse params.Length <> 2 Then Return "B"
                Return SetChannel(name, ch, params(1))
            Case "SF", "SP"
                If params.Length <> 1 OrElse (params(0) <> "0" AndAlso params(0) <> "1") Then Return "B"
                If name = "SF" Then led = CInt(params(0)) Else interrupt = CInt(params(0))
                Return "A"
            Case "RF", "RP"
                If params.Length <> 0 Then Return "B"
                Return "A," & If(name = "RF", led, interrupt).ToString()
            Case Else
                Return "F"
        End Select
    End Function

    Private Function SetChannel(ByVal name As String, ByVal ch As Channel, ByVal value As String) As String
        Select Case name
            Case "SH"
                If value <> "0" AndAlso value <> "1" Then Return "B"
                If value = "1" AndAlso interlock Then Return "F"
                ch.IsOpen = (value = "1")
                If ch.CloseTimer IsNot Nothing Then ch.CloseTimer.Dispose()
                If ch.IsOpen AndAlso ch.Mode = 1 Then
                    ch.CloseTimer = New Threading.Timer(AddressOf CloseByTimer, ch, ch.TimerValue * 100, Threading.Timeout.Infinite)
                End If
            Case "SM"
                If value <> "0" AndAlso value <> "1" Then Return "B"
                ch.Mode = CInt(value)
            Case "ST"
                If value.Length <> 4 OrElse Not value.All(AddressOf Char.IsDigit) Then Return "B"
                ch.TimerValue = CInt(value)
            Case "PC"
                If value <> "002" AndAlso value <> "100" Then Return "B"
                ch.Model = value
        End Select
        Return "A"
    End Function

    Private Sub CloseByTimer(ByVal target As Object)
        SyncLock lock_output
            Dim ch As Channel = CType(target, Channel)
            If ch.IsOpen Then
                ch.IsOpen = False
                If interrupt = 1 Then Call Reply(State())
            End If
        End SyncLock
    End Sub

End Module
