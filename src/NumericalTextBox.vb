Imports System.Globalization

''' <summary>
''' A TextBox for a number of at most MaxDigit integer digits and MaxDigitSyousuu decimal digits,
''' read within MinValue..MaxValue.
''' </summary>
Public Class NumericalTextBox
    Inherits TextBox

#Region "プロパティ"
    Public Property MaxDigit As Integer                                         ' 整数部の最大桁数
    Public Property MaxDigitSyousuu As Integer                                  ' 小数部の最大桁数
    Public Property MaxValue As Double                                          ' 最大値
    Public Property MinValue As Double                                          ' 最小値

    ''' <summary>
    ''' The text as a number within MinValue..MaxValue; an empty box reads as MinValue. Setting it
    ''' shows the value with MaxDigitSyousuu decimals.
    ''' </summary>
    Public Property TextDouble() As Double
        Get
            Dim value As Double
            If Not Double.TryParse(Me.Text, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, value) Then
                value = MinValue
            End If
            Return Math.Min(Math.Max(value, MinValue), MaxValue)
        End Get
        Set(ByVal value As Double)
            Me.Text = value.ToString("F" & MaxDigitSyousuu.ToString(), CultureInfo.InvariantCulture)
        End Set
    End Property

    Public Property TextInt() As Integer
        Get
            Return CInt(TextDouble)
        End Get
        Set(ByVal value As Integer)
            TextDouble = value
        End Set
    End Property
#End Region

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New()
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' Refuses a typed character other than a digit or the one decimal point, and a digit past
    ''' either digit limit. Control keys such as Backspace pass.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            If e.KeyChar <> "."c AndAlso (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) Then
                e.Handled = True
            Else
                ' The text as it would be with the typed character in place of the selection.
                Dim newtext As String = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, e.KeyChar)
                Dim parts() As String = newtext.Split("."c)
                If parts.Length > 2 OrElse parts(0).Length > MaxDigit OrElse (parts.Length = 2 AndAlso parts(1).Length > MaxDigitSyousuu) Then
                    e.Handled = True
                End If
            End If
        End If
        MyBase.OnKeyPress(e)
    End Sub

End Class
