<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextVoltLow = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckStop = New System.Windows.Forms.CheckBox
        Me.TextVoltHigh = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioFalling = New System.Windows.Forms.RadioButton
        Me.RadioRising = New System.Windows.Forms.RadioButton
        Me.TextDoBit = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckEnableAlarm = New System.Windows.Forms.CheckBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextVoltLow)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CheckStop)
        Me.GroupBox1.Controls.Add(Me.TextVoltHigh)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "リミット設定"
        '
        'TextVoltLow
        '
        Me.TextVoltLow.Location = New System.Drawing.Point(260, 29)
        Me.TextVoltLow.Name = "TextVoltLow"
        Me.TextVoltLow.Size = New System.Drawing.Size(80, 19)
        Me.TextVoltLow.TabIndex = 7
        Me.TextVoltLow.Text = "-10"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(346, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "V"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(213, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "下限値"
        '
        'CheckStop
        '
        Me.CheckStop.AutoSize = True
        Me.CheckStop.Location = New System.Drawing.Point(20, 70)
        Me.CheckStop.Name = "CheckStop"
        Me.CheckStop.Size = New System.Drawing.Size(221, 16)
        Me.CheckStop.TabIndex = 4
        Me.CheckStop.Text = "リミットオーバー発生時に、動作を停止する"
        Me.CheckStop.UseVisualStyleBackColor = True
        '
        'TextVoltHigh
        '
        Me.TextVoltHigh.Location = New System.Drawing.Point(62, 29)
        Me.TextVoltHigh.Name = "TextVoltHigh"
        Me.TextVoltHigh.Size = New System.Drawing.Size(80, 19)
        Me.TextVoltHigh.TabIndex = 3
        Me.TextVoltHigh.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "上限値"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(148, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "V"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioFalling)
        Me.GroupBox2.Controls.Add(Me.RadioRising)
        Me.GroupBox2.Controls.Add(Me.TextDoBit)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CheckEnableAlarm)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 127)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 127)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "アラーム設定"
        '
        'RadioFalling
        '
        Me.RadioFalling.AutoSize = True
        Me.RadioFalling.Location = New System.Drawing.Point(231, 99)
        Me.RadioFalling.Name = "RadioFalling"
        Me.RadioFalling.Size = New System.Drawing.Size(55, 16)
        Me.RadioFalling.TabIndex = 5
        Me.RadioFalling.TabStop = True
        Me.RadioFalling.Text = "立下り"
        Me.RadioFalling.UseVisualStyleBackColor = True
        '
        'RadioRising
        '
        Me.RadioRising.AutoSize = True
        Me.RadioRising.Location = New System.Drawing.Point(119, 99)
        Me.RadioRising.Name = "RadioRising"
        Me.RadioRising.Size = New System.Drawing.Size(74, 16)
        Me.RadioRising.TabIndex = 4
        Me.RadioRising.TabStop = True
        Me.RadioRising.Text = "立ち上がり"
        Me.RadioRising.UseVisualStyleBackColor = True
        '
        'TextDoBit
        '
        Me.TextDoBit.Location = New System.Drawing.Point(119, 62)
        Me.TextDoBit.Name = "TextDoBit"
        Me.TextDoBit.Size = New System.Drawing.Size(42, 19)
        Me.TextDoBit.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "エッジ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "デジタル出力ビット"
        '
        'CheckEnableAlarm
        '
        Me.CheckEnableAlarm.AutoSize = True
        Me.CheckEnableAlarm.Location = New System.Drawing.Point(25, 32)
        Me.CheckEnableAlarm.Name = "CheckEnableAlarm"
        Me.CheckEnableAlarm.Size = New System.Drawing.Size(113, 16)
        Me.CheckEnableAlarm.TabIndex = 0
        Me.CheckEnableAlarm.Text = "アラーム出力を行う"
        Me.CheckEnableAlarm.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(280, 280)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(361, 280)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 315)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Config"
        Me.Text = "リミット・アラーム設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextVoltLow As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckStop As System.Windows.Forms.CheckBox
    Friend WithEvents TextVoltHigh As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioFalling As System.Windows.Forms.RadioButton
    Friend WithEvents RadioRising As System.Windows.Forms.RadioButton
    Friend WithEvents TextDoBit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckEnableAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
