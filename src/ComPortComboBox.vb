''' <summary>
''' The COM port list of frmDeviceConfig. Its items are the ones the designer gives.
''' </summary>
Public Class ComPortComboBox
    Inherits ComboBox

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New()
        container.Add(Me)
    End Sub

End Class
