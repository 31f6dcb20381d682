<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerminal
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_Reference = New System.Windows.Forms.Button()
        Me.Button_SendCommand = New System.Windows.Forms.Button()
        Me.TextBox_Commands = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_ControlLog = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Reference)
        Me.GroupBox1.Controls.Add(Me.Button_SendCommand)
        Me.GroupBox1.Controls.Add(Me.TextBox_Commands)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Command"
        '
        'Button_Reference
        '
        Me.Button_Reference.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Reference.Location = New System.Drawing.Point(272, 19)
        Me.Button_Reference.Name = "Button_Reference"
        Me.Button_Reference.Size = New System.Drawing.Size(60, 25)
        Me.Button_Reference.TabIndex = 6
        Me.Button_Reference.Text = "Reference"
        Me.Button_Reference.UseVisualStyleBackColor = True
        '
        'Button_SendCommand
        '
        Me.Button_SendCommand.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SendCommand.Location = New System.Drawing.Point(219, 19)
        Me.Button_SendCommand.Name = "Button_SendCommand"
        Me.Button_SendCommand.Size = New System.Drawing.Size(50, 25)
        Me.Button_SendCommand.TabIndex = 5
        Me.Button_SendCommand.Text = "Send"
        Me.Button_SendCommand.UseVisualStyleBackColor = True
        '
        'TextBox_Commands
        '
        Me.TextBox_Commands.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Commands.Location = New System.Drawing.Point(9, 21)
        Me.TextBox_Commands.Name = "TextBox_Commands"
        Me.TextBox_Commands.Size = New System.Drawing.Size(207, 24)
        Me.TextBox_Commands.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_ControlLog)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(336, 214)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Log"
        '
        'TextBox_ControlLog
        '
        Me.TextBox_ControlLog.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_ControlLog.Location = New System.Drawing.Point(9, 23)
        Me.TextBox_ControlLog.Multiline = True
        Me.TextBox_ControlLog.Name = "TextBox_ControlLog"
        Me.TextBox_ControlLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_ControlLog.Size = New System.Drawing.Size(318, 180)
        Me.TextBox_ControlLog.TabIndex = 0
        '
        'frmTerminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 287)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTerminal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terminal"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Commands As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_ControlLog As System.Windows.Forms.TextBox
    Friend WithEvents Button_SendCommand As System.Windows.Forms.Button
    Friend WithEvents Button_Reference As System.Windows.Forms.Button

End Class
