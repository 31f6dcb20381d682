<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuStrip_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.File_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip_Tool = New System.Windows.Forms.ToolStripMenuItem()
        Me.Config_Device = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help_UsersManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_OperateAllChannel = New System.Windows.Forms.Button()
        Me.CheckBox_IsOperateCH1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_IsOperateCH2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_IsOperateCH3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_IsOperateCH4 = New System.Windows.Forms.CheckBox()
        Me.Label_StateCH1 = New System.Windows.Forms.Label()
        Me.Label_StateCH2 = New System.Windows.Forms.Label()
        Me.Label_StateCH3 = New System.Windows.Forms.Label()
        Me.Label_StateCH4 = New System.Windows.Forms.Label()
        Me.Button_AllCheckAndRelease = New System.Windows.Forms.Button()
        Me.ComboBox_ModelCH1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ModelCH2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ModelCH3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_ModelCH4 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_DriveModeCH1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_DriveModeCH2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_DriveModeCH3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_DriveModeCH4 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_OperateCH1 = New System.Windows.Forms.Button()
        Me.Button_OperateCH2 = New System.Windows.Forms.Button()
        Me.Button_OperateCH3 = New System.Windows.Forms.Button()
        Me.Button_OperateCH4 = New System.Windows.Forms.Button()
        Me.Button_SetTimerCH1 = New System.Windows.Forms.Button()
        Me.Button_SetTimerCH2 = New System.Windows.Forms.Button()
        Me.Button_SetTimerCH3 = New System.Windows.Forms.Button()
        Me.Button_SetTimerCH4 = New System.Windows.Forms.Button()
        Me.BW_Status = New System.ComponentModel.BackgroundWorker()
        Me.SP_SSHC4B = New System.IO.Ports.SerialPort(Me.components)
        Me.NTextBox_TimerValueCH4 = New SSH_C4B_Sample.NumericalTextBox(Me.components)
        Me.NTextBox_TimerValueCH3 = New SSH_C4B_Sample.NumericalTextBox(Me.components)
        Me.NTextBox_TimerValueCH2 = New SSH_C4B_Sample.NumericalTextBox(Me.components)
        Me.NTextBox_TimerValueCH1 = New SSH_C4B_Sample.NumericalTextBox(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Ilock = New System.Windows.Forms.Label()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.LightGray
        Me.MenuStrip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuStrip_File, Me.MenuStrip_Tool, Me.MenuStrip_Help})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(554, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'MenuStrip_File
        '
        Me.MenuStrip_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File_Exit})
        Me.MenuStrip_File.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip_File.ForeColor = System.Drawing.Color.Black
        Me.MenuStrip_File.Name = "MenuStrip_File"
        Me.MenuStrip_File.Size = New System.Drawing.Size(57, 20)
        Me.MenuStrip_File.Text = "File(&F)"
        '
        'File_Exit
        '
        Me.File_Exit.Name = "File_Exit"
        Me.File_Exit.Size = New System.Drawing.Size(114, 22)
        Me.File_Exit.Text = "Exit(&X)"
        '
        'MenuStrip_Tool
        '
        Me.MenuStrip_Tool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Config_Device})
        Me.MenuStrip_Tool.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip_Tool.ForeColor = System.Drawing.Color.Black
        Me.MenuStrip_Tool.Name = "MenuStrip_Tool"
        Me.MenuStrip_Tool.Size = New System.Drawing.Size(58, 20)
        Me.MenuStrip_Tool.Text = "Tool(&T)"
        '
        'Config_Device
        '
        Me.Config_Device.Image = CType(resources.GetObject("Config_Device.Image"), System.Drawing.Image)
        Me.Config_Device.Name = "Config_Device"
        Me.Config_Device.Size = New System.Drawing.Size(176, 22)
        Me.Config_Device.Text = "Device Setting(&S)"
        '
        'MenuStrip_Help
        '
        Me.MenuStrip_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help_About, Me.Help_UsersManual})
        Me.MenuStrip_Help.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip_Help.ForeColor = System.Drawing.Color.Black
        Me.MenuStrip_Help.Name = "MenuStrip_Help"
        Me.MenuStrip_Help.Size = New System.Drawing.Size(63, 20)
        Me.MenuStrip_Help.Text = "Help(&H)"
        '
        'Help_About
        '
        Me.Help_About.Name = "Help_About"
        Me.Help_About.Size = New System.Drawing.Size(203, 22)
        Me.Help_About.Text = "Version Information(&A)"
        '
        'Help_UsersManual
        '
        Me.Help_UsersManual.Name = "Help_UsersManual"
        Me.Help_UsersManual.Size = New System.Drawing.Size(203, 22)
        Me.Help_UsersManual.Text = "User Manual(&M)"
        '
        'Button_OperateAllChannel
        '
        Me.Button_OperateAllChannel.BackColor = System.Drawing.Color.LightGray
        Me.Button_OperateAllChannel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_OperateAllChannel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OperateAllChannel.Location = New System.Drawing.Point(33, 35)
        Me.Button_OperateAllChannel.Name = "Button_OperateAllChannel"
        Me.Button_OperateAllChannel.Size = New System.Drawing.Size(155, 24)
        Me.Button_OperateAllChannel.TabIndex = 1
        Me.Button_OperateAllChannel.Text = "All axes control"
        Me.Button_OperateAllChannel.UseVisualStyleBackColor = False
        '
        'CheckBox_IsOperateCH1
        '
        Me.CheckBox_IsOperateCH1.AutoSize = True
        Me.CheckBox_IsOperateCH1.Location = New System.Drawing.Point(12, 72)
        Me.CheckBox_IsOperateCH1.Name = "CheckBox_IsOperateCH1"
        Me.CheckBox_IsOperateCH1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_IsOperateCH1.TabIndex = 2
        Me.CheckBox_IsOperateCH1.UseVisualStyleBackColor = True
        '
        'CheckBox_IsOperateCH2
        '
        Me.CheckBox_IsOperateCH2.AutoSize = True
        Me.CheckBox_IsOperateCH2.Location = New System.Drawing.Point(12, 104)
        Me.CheckBox_IsOperateCH2.Name = "CheckBox_IsOperateCH2"
        Me.CheckBox_IsOperateCH2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_IsOperateCH2.TabIndex = 3
        Me.CheckBox_IsOperateCH2.UseVisualStyleBackColor = True
        '
        'CheckBox_IsOperateCH3
        '
        Me.CheckBox_IsOperateCH3.AutoSize = True
        Me.CheckBox_IsOperateCH3.Location = New System.Drawing.Point(12, 136)
        Me.CheckBox_IsOperateCH3.Name = "CheckBox_IsOperateCH3"
        Me.CheckBox_IsOperateCH3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_IsOperateCH3.TabIndex = 4
        Me.CheckBox_IsOperateCH3.UseVisualStyleBackColor = True
        '
        'CheckBox_IsOperateCH4
        '
        Me.CheckBox_IsOperateCH4.AutoSize = True
        Me.CheckBox_IsOperateCH4.Location = New System.Drawing.Point(12, 168)
        Me.CheckBox_IsOperateCH4.Name = "CheckBox_IsOperateCH4"
        Me.CheckBox_IsOperateCH4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_IsOperateCH4.TabIndex = 5
        Me.CheckBox_IsOperateCH4.UseVisualStyleBackColor = True
        '
        'Label_StateCH1
        '
        Me.Label_StateCH1.BackColor = System.Drawing.Color.LightGray
        Me.Label_StateCH1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_StateCH1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StateCH1.ForeColor = System.Drawing.Color.White
        Me.Label_StateCH1.Location = New System.Drawing.Point(33, 68)
        Me.Label_StateCH1.Name = "Label_StateCH1"
        Me.Label_StateCH1.Size = New System.Drawing.Size(75, 22)
        Me.Label_StateCH1.TabIndex = 6
        Me.Label_StateCH1.Text = "CH1"
        Me.Label_StateCH1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_StateCH2
        '
        Me.Label_StateCH2.BackColor = System.Drawing.Color.LightGray
        Me.Label_StateCH2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_StateCH2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StateCH2.ForeColor = System.Drawing.Color.White
        Me.Label_StateCH2.Location = New System.Drawing.Point(33, 100)
        Me.Label_StateCH2.Name = "Label_StateCH2"
        Me.Label_StateCH2.Size = New System.Drawing.Size(75, 22)
        Me.Label_StateCH2.TabIndex = 7
        Me.Label_StateCH2.Text = "CH2"
        Me.Label_StateCH2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_StateCH3
        '
        Me.Label_StateCH3.BackColor = System.Drawing.Color.LightGray
        Me.Label_StateCH3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_StateCH3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StateCH3.ForeColor = System.Drawing.Color.White
        Me.Label_StateCH3.Location = New System.Drawing.Point(33, 132)
        Me.Label_StateCH3.Name = "Label_StateCH3"
        Me.Label_StateCH3.Size = New System.Drawing.Size(75, 22)
        Me.Label_StateCH3.TabIndex = 8
        Me.Label_StateCH3.Text = "CH3"
        Me.Label_StateCH3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_StateCH4
        '
        Me.Label_StateCH4.BackColor = System.Drawing.Color.LightGray
        Me.Label_StateCH4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_StateCH4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StateCH4.ForeColor = System.Drawing.Color.White
        Me.Label_StateCH4.Location = New System.Drawing.Point(33, 164)
        Me.Label_StateCH4.Name = "Label_StateCH4"
        Me.Label_StateCH4.Size = New System.Drawing.Size(75, 22)
        Me.Label_StateCH4.TabIndex = 9
        Me.Label_StateCH4.Text = "CH4"
        Me.Label_StateCH4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_AllCheckAndRelease
        '
        Me.Button_AllCheckAndRelease.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_AllCheckAndRelease.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_AllCheckAndRelease.Location = New System.Drawing.Point(11, 36)
        Me.Button_AllCheckAndRelease.Name = "Button_AllCheckAndRelease"
        Me.Button_AllCheckAndRelease.Size = New System.Drawing.Size(15, 22)
        Me.Button_AllCheckAndRelease.TabIndex = 10
        Me.Button_AllCheckAndRelease.Text = "C"
        Me.Button_AllCheckAndRelease.UseVisualStyleBackColor = True
        '
        'ComboBox_ModelCH1
        '
        Me.ComboBox_ModelCH1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ModelCH1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_ModelCH1.FormattingEnabled = True
        Me.ComboBox_ModelCH1.Location = New System.Drawing.Point(195, 67)
        Me.ComboBox_ModelCH1.Name = "ComboBox_ModelCH1"
        Me.ComboBox_ModelCH1.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_ModelCH1.TabIndex = 11
        '
        'ComboBox_ModelCH2
        '
        Me.ComboBox_ModelCH2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ModelCH2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_ModelCH2.FormattingEnabled = True
        Me.ComboBox_ModelCH2.Location = New System.Drawing.Point(195, 99)
        Me.ComboBox_ModelCH2.Name = "ComboBox_ModelCH2"
        Me.ComboBox_ModelCH2.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_ModelCH2.TabIndex = 12
        '
        'ComboBox_ModelCH3
        '
        Me.ComboBox_ModelCH3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ModelCH3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_ModelCH3.FormattingEnabled = True
        Me.ComboBox_ModelCH3.Location = New System.Drawing.Point(195, 131)
        Me.ComboBox_ModelCH3.Name = "ComboBox_ModelCH3"
        Me.ComboBox_ModelCH3.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_ModelCH3.TabIndex = 13
        '
        'ComboBox_ModelCH4
        '
        Me.ComboBox_ModelCH4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ModelCH4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_ModelCH4.FormattingEnabled = True
        Me.ComboBox_ModelCH4.Location = New System.Drawing.Point(195, 163)
        Me.ComboBox_ModelCH4.Name = "ComboBox_ModelCH4"
        Me.ComboBox_ModelCH4.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_ModelCH4.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(195, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 22)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "【Type of Model】"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(282, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 22)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "【Operation Mode】"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox_DriveModeCH1
        '
        Me.ComboBox_DriveModeCH1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DriveModeCH1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_DriveModeCH1.FormattingEnabled = True
        Me.ComboBox_DriveModeCH1.Location = New System.Drawing.Point(287, 67)
        Me.ComboBox_DriveModeCH1.Name = "ComboBox_DriveModeCH1"
        Me.ComboBox_DriveModeCH1.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_DriveModeCH1.TabIndex = 17
        '
        'ComboBox_DriveModeCH2
        '
        Me.ComboBox_DriveModeCH2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DriveModeCH2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_DriveModeCH2.FormattingEnabled = True
        Me.ComboBox_DriveModeCH2.Location = New System.Drawing.Point(287, 99)
        Me.ComboBox_DriveModeCH2.Name = "ComboBox_DriveModeCH2"
        Me.ComboBox_DriveModeCH2.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_DriveModeCH2.TabIndex = 18
        '
        'ComboBox_DriveModeCH3
        '
        Me.ComboBox_DriveModeCH3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DriveModeCH3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_DriveModeCH3.FormattingEnabled = True
        Me.ComboBox_DriveModeCH3.Location = New System.Drawing.Point(287, 131)
        Me.ComboBox_DriveModeCH3.Name = "ComboBox_DriveModeCH3"
        Me.ComboBox_DriveModeCH3.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_DriveModeCH3.TabIndex = 19
        '
        'ComboBox_DriveModeCH4
        '
        Me.ComboBox_DriveModeCH4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DriveModeCH4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_DriveModeCH4.FormattingEnabled = True
        Me.ComboBox_DriveModeCH4.Location = New System.Drawing.Point(287, 163)
        Me.ComboBox_DriveModeCH4.Name = "ComboBox_DriveModeCH4"
        Me.ComboBox_DriveModeCH4.Size = New System.Drawing.Size(84, 23)
        Me.ComboBox_DriveModeCH4.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(371, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 22)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "【Timer [sec]】"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_OperateCH1
        '
        Me.Button_OperateCH1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OperateCH1.Location = New System.Drawing.Point(114, 67)
        Me.Button_OperateCH1.Name = "Button_OperateCH1"
        Me.Button_OperateCH1.Size = New System.Drawing.Size(74, 24)
        Me.Button_OperateCH1.TabIndex = 22
        Me.Button_OperateCH1.Text = "OPEN"
        Me.Button_OperateCH1.UseVisualStyleBackColor = True
        '
        'Button_OperateCH2
        '
        Me.Button_OperateCH2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OperateCH2.Location = New System.Drawing.Point(114, 99)
        Me.Button_OperateCH2.Name = "Button_OperateCH2"
        Me.Button_OperateCH2.Size = New System.Drawing.Size(74, 24)
        Me.Button_OperateCH2.TabIndex = 23
        Me.Button_OperateCH2.Text = "OPEN"
        Me.Button_OperateCH2.UseVisualStyleBackColor = True
        '
        'Button_OperateCH3
        '
        Me.Button_OperateCH3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OperateCH3.Location = New System.Drawing.Point(114, 131)
        Me.Button_OperateCH3.Name = "Button_OperateCH3"
        Me.Button_OperateCH3.Size = New System.Drawing.Size(74, 24)
        Me.Button_OperateCH3.TabIndex = 24
        Me.Button_OperateCH3.Text = "OPEN"
        Me.Button_OperateCH3.UseVisualStyleBackColor = True
        '
        'Button_OperateCH4
        '
        Me.Button_OperateCH4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OperateCH4.Location = New System.Drawing.Point(114, 163)
        Me.Button_OperateCH4.Name = "Button_OperateCH4"
        Me.Button_OperateCH4.Size = New System.Drawing.Size(74, 24)
        Me.Button_OperateCH4.TabIndex = 25
        Me.Button_OperateCH4.Text = "OPEN"
        Me.Button_OperateCH4.UseVisualStyleBackColor = True
        '
        'Button_SetTimerCH1
        '
        Me.Button_SetTimerCH1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetTimerCH1.Location = New System.Drawing.Point(469, 66)
        Me.Button_SetTimerCH1.Name = "Button_SetTimerCH1"
        Me.Button_SetTimerCH1.Size = New System.Drawing.Size(74, 24)
        Me.Button_SetTimerCH1.TabIndex = 30
        Me.Button_SetTimerCH1.Text = "SET"
        Me.Button_SetTimerCH1.UseVisualStyleBackColor = True
        '
        'Button_SetTimerCH2
        '
        Me.Button_SetTimerCH2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetTimerCH2.Location = New System.Drawing.Point(469, 98)
        Me.Button_SetTimerCH2.Name = "Button_SetTimerCH2"
        Me.Button_SetTimerCH2.Size = New System.Drawing.Size(74, 24)
        Me.Button_SetTimerCH2.TabIndex = 31
        Me.Button_SetTimerCH2.Text = "SET"
        Me.Button_SetTimerCH2.UseVisualStyleBackColor = True
        '
        'Button_SetTimerCH3
        '
        Me.Button_SetTimerCH3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetTimerCH3.Location = New System.Drawing.Point(469, 130)
        Me.Button_SetTimerCH3.Name = "Button_SetTimerCH3"
        Me.Button_SetTimerCH3.Size = New System.Drawing.Size(74, 24)
        Me.Button_SetTimerCH3.TabIndex = 32
        Me.Button_SetTimerCH3.Text = "SET"
        Me.Button_SetTimerCH3.UseVisualStyleBackColor = True
        '
        'Button_SetTimerCH4
        '
        Me.Button_SetTimerCH4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SetTimerCH4.Location = New System.Drawing.Point(469, 162)
        Me.Button_SetTimerCH4.Name = "Button_SetTimerCH4"
        Me.Button_SetTimerCH4.Size = New System.Drawing.Size(74, 24)
        Me.Button_SetTimerCH4.TabIndex = 33
        Me.Button_SetTimerCH4.Text = "SET"
        Me.Button_SetTimerCH4.UseVisualStyleBackColor = True
        '
        'BW_Status
        '
        Me.BW_Status.WorkerReportsProgress = True
        Me.BW_Status.WorkerSupportsCancellation = True
        '
        'NTextBox_TimerValueCH4
        '
        Me.NTextBox_TimerValueCH4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTextBox_TimerValueCH4.Location = New System.Drawing.Point(379, 164)
        Me.NTextBox_TimerValueCH4.MaxDigit = 3
        Me.NTextBox_TimerValueCH4.MaxDigitSyousuu = 1
        Me.NTextBox_TimerValueCH4.MaxValue = 99999999.0R
        Me.NTextBox_TimerValueCH4.MinValue = 0R
        Me.NTextBox_TimerValueCH4.Name = "NTextBox_TimerValueCH4"
        Me.NTextBox_TimerValueCH4.Size = New System.Drawing.Size(84, 21)
        Me.NTextBox_TimerValueCH4.TabIndex = 29
        Me.NTextBox_TimerValueCH4.Text = "0.0"
        Me.NTextBox_TimerValueCH4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NTextBox_TimerValueCH4.TextDouble = 0R
        Me.NTextBox_TimerValueCH4.TextInt = 0
        '
        'NTextBox_TimerValueCH3
        '
        Me.NTextBox_TimerValueCH3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTextBox_TimerValueCH3.Location = New System.Drawing.Point(379, 132)
        Me.NTextBox_TimerValueCH3.MaxDigit = 3
        Me.NTextBox_TimerValueCH3.MaxDigitSyousuu = 1
        Me.NTextBox_TimerValueCH3.MaxValue = 99999999.0R
        Me.NTextBox_TimerValueCH3.MinValue = 0R
        Me.NTextBox_TimerValueCH3.Name = "NTextBox_TimerValueCH3"
        Me.NTextBox_TimerValueCH3.Size = New System.Drawing.Size(84, 21)
        Me.NTextBox_TimerValueCH3.TabIndex = 28
        Me.NTextBox_TimerValueCH3.Text = "0.0"
        Me.NTextBox_TimerValueCH3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NTextBox_TimerValueCH3.TextDouble = 0R
        Me.NTextBox_TimerValueCH3.TextInt = 0
        '
        'NTextBox_TimerValueCH2
        '
        Me.NTextBox_TimerValueCH2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTextBox_TimerValueCH2.Location = New System.Drawing.Point(379, 100)
        Me.NTextBox_TimerValueCH2.MaxDigit = 3
        Me.NTextBox_TimerValueCH2.MaxDigitSyousuu = 1
        Me.NTextBox_TimerValueCH2.MaxValue = 99999999.0R
        Me.NTextBox_TimerValueCH2.MinValue = 0R
        Me.NTextBox_TimerValueCH2.Name = "NTextBox_TimerValueCH2"
        Me.NTextBox_TimerValueCH2.Size = New System.Drawing.Size(84, 21)
        Me.NTextBox_TimerValueCH2.TabIndex = 27
        Me.NTextBox_TimerValueCH2.Text = "0.0"
        Me.NTextBox_TimerValueCH2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NTextBox_TimerValueCH2.TextDouble = 0R
        Me.NTextBox_TimerValueCH2.TextInt = 0
        '
        'NTextBox_TimerValueCH1
        '
        Me.NTextBox_TimerValueCH1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTextBox_TimerValueCH1.Location = New System.Drawing.Point(379, 68)
        Me.NTextBox_TimerValueCH1.MaxDigit = 3
        Me.NTextBox_TimerValueCH1.MaxDigitSyousuu = 1
        Me.NTextBox_TimerValueCH1.MaxValue = 99999999.0R
        Me.NTextBox_TimerValueCH1.MinValue = 0R
        Me.NTextBox_TimerValueCH1.Name = "NTextBox_TimerValueCH1"
        Me.NTextBox_TimerValueCH1.Size = New System.Drawing.Size(84, 21)
        Me.NTextBox_TimerValueCH1.TabIndex = 26
        Me.NTextBox_TimerValueCH1.Text = "0.0"
        Me.NTextBox_TimerValueCH1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NTextBox_TimerValueCH1.TextDouble = 0R
        Me.NTextBox_TimerValueCH1.TextInt = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(478, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "ILOCK"
        '
        'Label_Ilock
        '
        Me.Label_Ilock.BackColor = System.Drawing.Color.LightGray
        Me.Label_Ilock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Ilock.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Ilock.ForeColor = System.Drawing.Color.White
        Me.Label_Ilock.Location = New System.Drawing.Point(525, 37)
        Me.Label_Ilock.Name = "Label_Ilock"
        Me.Label_Ilock.Size = New System.Drawing.Size(18, 22)
        Me.Label_Ilock.TabIndex = 36
        Me.Label_Ilock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 197)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_Ilock)
        Me.Controls.Add(Me.Button_SetTimerCH4)
        Me.Controls.Add(Me.Button_SetTimerCH3)
        Me.Controls.Add(Me.Button_SetTimerCH2)
        Me.Controls.Add(Me.Button_SetTimerCH1)
        Me.Controls.Add(Me.NTextBox_TimerValueCH4)
        Me.Controls.Add(Me.NTextBox_TimerValueCH3)
        Me.Controls.Add(Me.NTextBox_TimerValueCH2)
        Me.Controls.Add(Me.NTextBox_TimerValueCH1)
        Me.Controls.Add(Me.Button_OperateCH4)
        Me.Controls.Add(Me.Button_OperateCH3)
        Me.Controls.Add(Me.Button_OperateCH2)
        Me.Controls.Add(Me.Button_OperateCH1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox_DriveModeCH4)
        Me.Controls.Add(Me.ComboBox_DriveModeCH3)
        Me.Controls.Add(Me.ComboBox_DriveModeCH2)
        Me.Controls.Add(Me.ComboBox_DriveModeCH1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_ModelCH4)
        Me.Controls.Add(Me.ComboBox_ModelCH3)
        Me.Controls.Add(Me.ComboBox_ModelCH2)
        Me.Controls.Add(Me.ComboBox_ModelCH1)
        Me.Controls.Add(Me.Button_AllCheckAndRelease)
        Me.Controls.Add(Me.Label_StateCH4)
        Me.Controls.Add(Me.Label_StateCH3)
        Me.Controls.Add(Me.Label_StateCH2)
        Me.Controls.Add(Me.Label_StateCH1)
        Me.Controls.Add(Me.CheckBox_IsOperateCH4)
        Me.Controls.Add(Me.CheckBox_IsOperateCH3)
        Me.Controls.Add(Me.CheckBox_IsOperateCH2)
        Me.Controls.Add(Me.CheckBox_IsOperateCH1)
        Me.Controls.Add(Me.Button_OperateAllChannel)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuStrip_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip_Tool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Config_Device As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help_UsersManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_OperateAllChannel As System.Windows.Forms.Button
    Friend WithEvents CheckBox_IsOperateCH1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_IsOperateCH2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_IsOperateCH3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_IsOperateCH4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_StateCH1 As System.Windows.Forms.Label
    Friend WithEvents Label_StateCH2 As System.Windows.Forms.Label
    Friend WithEvents Label_StateCH3 As System.Windows.Forms.Label
    Friend WithEvents Label_StateCH4 As System.Windows.Forms.Label
    Friend WithEvents Button_AllCheckAndRelease As System.Windows.Forms.Button
    Friend WithEvents ComboBox_ModelCH1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_ModelCH2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_ModelCH3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_ModelCH4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_DriveModeCH1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_DriveModeCH2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_DriveModeCH3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_DriveModeCH4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_OperateCH1 As System.Windows.Forms.Button
    Friend WithEvents Button_OperateCH2 As System.Windows.Forms.Button
    Friend WithEvents Button_OperateCH3 As System.Windows.Forms.Button
    Friend WithEvents Button_OperateCH4 As System.Windows.Forms.Button
    Friend WithEvents NTextBox_TimerValueCH1 As SSH_C4B_Sample.NumericalTextBox
    Friend WithEvents NTextBox_TimerValueCH2 As SSH_C4B_Sample.NumericalTextBox
    Friend WithEvents NTextBox_TimerValueCH3 As SSH_C4B_Sample.NumericalTextBox
    Friend WithEvents NTextBox_TimerValueCH4 As SSH_C4B_Sample.NumericalTextBox
    Friend WithEvents Button_SetTimerCH1 As System.Windows.Forms.Button
    Friend WithEvents Button_SetTimerCH2 As System.Windows.Forms.Button
    Friend WithEvents Button_SetTimerCH3 As System.Windows.Forms.Button
    Friend WithEvents Button_SetTimerCH4 As System.Windows.Forms.Button
    Friend WithEvents BW_Status As System.ComponentModel.BackgroundWorker
    Friend WithEvents SP_SSHC4B As System.IO.Ports.SerialPort
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_Ilock As System.Windows.Forms.Label

End Class
