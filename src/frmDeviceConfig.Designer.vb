<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceConfig
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeviceConfig))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_IsOpen = New System.Windows.Forms.Label()
        Me.Button_Connect = New System.Windows.Forms.Button()
        Me.CComboBox_ComPort = New SSH_C4B_Sample.ComPortComboBox(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_Terminal = New System.Windows.Forms.Button()
        Me.Button_Fixed = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.CheckBox_AutoConnect = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "COM Port"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_IsOpen)
        Me.GroupBox1.Controls.Add(Me.Button_Connect)
        Me.GroupBox1.Controls.Add(Me.CComboBox_ComPort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(190, 85)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Communication [RS232C]"
        '
        'Label_IsOpen
        '
        Me.Label_IsOpen.BackColor = System.Drawing.Color.LightGray
        Me.Label_IsOpen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_IsOpen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_IsOpen.ForeColor = System.Drawing.Color.White
        Me.Label_IsOpen.Location = New System.Drawing.Point(6, 21)
        Me.Label_IsOpen.Name = "Label_IsOpen"
        Me.Label_IsOpen.Size = New System.Drawing.Size(97, 25)
        Me.Label_IsOpen.TabIndex = 8
        Me.Label_IsOpen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Connect
        '
        Me.Button_Connect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Connect.Location = New System.Drawing.Point(109, 21)
        Me.Button_Connect.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Connect.Name = "Button_Connect"
        Me.Button_Connect.Size = New System.Drawing.Size(75, 25)
        Me.Button_Connect.TabIndex = 7
        Me.Button_Connect.Text = "Connect"
        Me.Button_Connect.UseVisualStyleBackColor = True
        '
        'CComboBox_ComPort
        '
        Me.CComboBox_ComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CComboBox_ComPort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CComboBox_ComPort.FormattingEnabled = True
        Me.CComboBox_ComPort.Items.AddRange(New Object() {"COM1", "COM2", "COM11", "COM12", "COM13", "COM14", "COM15"})
        Me.CComboBox_ComPort.Location = New System.Drawing.Point(109, 50)
        Me.CComboBox_ComPort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CComboBox_ComPort.Name = "CComboBox_ComPort"
        Me.CComboBox_ComPort.Size = New System.Drawing.Size(75, 23)
        Me.CComboBox_ComPort.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_Terminal)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 103)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(190, 60)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Command control"
        '
        'Button_Terminal
        '
        Me.Button_Terminal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Terminal.Location = New System.Drawing.Point(7, 22)
        Me.Button_Terminal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Terminal.Name = "Button_Terminal"
        Me.Button_Terminal.Size = New System.Drawing.Size(177, 25)
        Me.Button_Terminal.TabIndex = 0
        Me.Button_Terminal.Text = "Terminal"
        Me.Button_Terminal.UseVisualStyleBackColor = True
        '
        'Button_Fixed
        '
        Me.Button_Fixed.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Fixed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Fixed.Location = New System.Drawing.Point(6, 195)
        Me.Button_Fixed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Fixed.Name = "Button_Fixed"
        Me.Button_Fixed.Size = New System.Drawing.Size(190, 25)
        Me.Button_Fixed.TabIndex = 4
        Me.Button_Fixed.Text = "Setting"
        Me.Button_Fixed.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Cancel.Location = New System.Drawing.Point(6, 224)
        Me.Button_Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(190, 25)
        Me.Button_Cancel.TabIndex = 6
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'CheckBox_AutoConnect
        '
        Me.CheckBox_AutoConnect.AutoSize = True
        Me.CheckBox_AutoConnect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_AutoConnect.Location = New System.Drawing.Point(144, 171)
        Me.CheckBox_AutoConnect.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBox_AutoConnect.Name = "CheckBox_AutoConnect"
        Me.CheckBox_AutoConnect.Size = New System.Drawing.Size(50, 19)
        Me.CheckBox_AutoConnect.TabIndex = 7
        Me.CheckBox_AutoConnect.Text = "Auto"
        Me.CheckBox_AutoConnect.UseVisualStyleBackColor = True
        '
        'frmDeviceConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(204, 257)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.CheckBox_AutoConnect)
        Me.Controls.Add(Me.Button_Fixed)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeviceConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device Setting"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CComboBox_ComPort As SSH_C4B_Sample.ComPortComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_IsOpen As System.Windows.Forms.Label
    Friend WithEvents Button_Connect As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Fixed As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents CheckBox_AutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Terminal As System.Windows.Forms.Button
End Class
