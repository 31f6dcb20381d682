''' <summary>
''' The timer box's rules, set up as frmMain's designer sets it: 3 integer digits, 1 decimal.
''' </summary>
Public Class NumericalTextBoxTest

    ''' <summary>
    ''' Runs a typed character through the box's key handling.
    ''' </summary>
    Private Class TypedBox
        Inherits NumericalTextBox

        ''' <summary>
        ''' The empty container only satisfies the constructor, which adds the box to the container
        ''' it is given.
        ''' </summary>
        Public Sub New()
            MyBase.New(New System.ComponentModel.Container())
            MaxDigit = 3
            MaxDigitSyousuu = 1
            MinValue = 0
            MaxValue = 500
        End Sub

        ''' <summary>
        ''' True means the key is accepted. Text and selection are set first because OnKeyPress
        ''' builds the would-be text from SelectionStart and SelectionLength, and e.Handled reports
        ''' a refusal.
        ''' </summary>
        Public Function Takes(ByVal text As String, ByVal caret As Integer, ByVal typed As Char, Optional ByVal selected As Integer = 0) As Boolean
            Me.Text = text
            Me.Select(caret, selected)
            Dim e As New KeyPressEventArgs(typed)
            OnKeyPress(e)
            Return Not e.Handled
        End Function
    End Class

    <Fact>
    Public Sub RefusesCharactersOtherThanDigitsAndOnePoint()
        Dim box As New TypedBox
        Assert.True(box.Takes("1", 1, "2"c))
        Assert.True(box.Takes("1", 1, "."c))
        Assert.True(box.Takes("12", 2, ChrW(8)))
        Assert.False(box.Takes("1", 1, "a"c))
        Assert.False(box.Takes("1", 1, "-"c))
        ' A point at 0 makes ".1.5", which splits into three parts and is refused.
        Assert.False(box.Takes("1.5", 0, "."c))
    End Sub

    <Fact>
    Public Sub RefusesADigitPastEitherLimit()
        Dim box As New TypedBox
        Assert.False(box.Takes("123", 3, "4"c))
        ' Appending to "12.5" gives two decimals against MaxDigitSyousuu 1.
        Assert.False(box.Takes("12.5", 4, "1"c))
        Assert.True(box.Takes("12.5", 1, "3"c))
        ' With one digit selected, "9" replaces it and "923" keeps three digits.
        Assert.True(box.Takes("123", 0, "9"c, 1))
    End Sub

    <Fact>
    Public Sub ReadsClampedAndShowsTheDecimals()
        Dim box As New TypedBox
        box.Text = ""
        ' Empty text fails TryParse and reads as MinValue.
        Assert.Equal(0.0, box.TextDouble)
        box.Text = "999.9"
        Assert.Equal(500.0, box.TextDouble)
        Assert.Equal(500, box.TextInt)
        box.Text = "2.5"
        Assert.Equal(2.5, box.TextDouble)

        box.TextDouble = 0
        ' The F1 format shows one decimal even for a whole value.
        Assert.Equal("0.0", box.Text)
        box.TextInt = 12
        Assert.Equal("12.0", box.Text)
    End Sub

End Class
