<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class eTest_CheckDC_LowSpeed
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TextDeviceName As System.Windows.Forms.TextBox
	Friend WithEvents ButtonInit As System.Windows.Forms.Button
	Friend WithEvents ButtonConfig As System.Windows.Forms.Button
	Friend WithEvents ButtonFreeRun As System.Windows.Forms.Button
	Friend WithEvents ButtonStart As System.Windows.Forms.Button
	Friend WithEvents ButtonStop As System.Windows.Forms.Button
	Friend WithEvents ButtonExit As System.Windows.Forms.Button
	Friend WithEvents Graph As System.Windows.Forms.PictureBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents LabelHigh As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents LabelCurrent As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents LabelLow As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents LabelAlarmHigh As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents LabelAlarmLow As System.Windows.Forms.Label
	Friend WithEvents TextInf As System.Windows.Forms.TextBox
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更してください。   
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Label1 = New System.Windows.Forms.Label
		Me.TextDeviceName = New System.Windows.Forms.TextBox
		Me.ButtonInit = New System.Windows.Forms.Button
		Me.ButtonConfig = New System.Windows.Forms.Button
		Me.ButtonFreeRun = New System.Windows.Forms.Button
		Me.ButtonStart = New System.Windows.Forms.Button
		Me.ButtonStop = New System.Windows.Forms.Button
		Me.ButtonExit = New System.Windows.Forms.Button
		Me.Graph = New System.Windows.Forms.PictureBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.LabelHigh = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.LabelCurrent = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.LabelLow = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.LabelAlarmHigh = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.LabelAlarmLow = New System.Windows.Forms.Label
		Me.TextInf = New System.Windows.Forms.TextBox
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		CType(Me.Graph, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(36, 26)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(55, 12)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "デバイス名"
		'
		'TextDeviceName
		'
		Me.TextDeviceName.Location = New System.Drawing.Point(36, 41)
		Me.TextDeviceName.Name = "TextDeviceName"
		Me.TextDeviceName.Size = New System.Drawing.Size(112, 19)
		Me.TextDeviceName.TabIndex = 1
		Me.TextDeviceName.Text = "AIO000"
		'
		'ButtonInit
		'
		Me.ButtonInit.Location = New System.Drawing.Point(36, 81)
		Me.ButtonInit.Name = "ButtonInit"
		Me.ButtonInit.Size = New System.Drawing.Size(112, 26)
		Me.ButtonInit.TabIndex = 2
		Me.ButtonInit.Text = "初期化処理"
		Me.ButtonInit.UseVisualStyleBackColor = True
		'
		'ButtonConfig
		'
		Me.ButtonConfig.Location = New System.Drawing.Point(36, 121)
		Me.ButtonConfig.Name = "ButtonConfig"
		Me.ButtonConfig.Size = New System.Drawing.Size(112, 26)
		Me.ButtonConfig.TabIndex = 3
		Me.ButtonConfig.Text = "リミット・アラーム設定"
		Me.ButtonConfig.UseVisualStyleBackColor = True
		'
		'ButtonFreeRun
		'
		Me.ButtonFreeRun.Location = New System.Drawing.Point(36, 161)
		Me.ButtonFreeRun.Name = "ButtonFreeRun"
		Me.ButtonFreeRun.Size = New System.Drawing.Size(112, 26)
		Me.ButtonFreeRun.TabIndex = 4
		Me.ButtonFreeRun.Text = "フリーラン"
		Me.ButtonFreeRun.UseVisualStyleBackColor = True
		'
		'ButtonStart
		'
		Me.ButtonStart.Location = New System.Drawing.Point(36, 201)
		Me.ButtonStart.Name = "ButtonStart"
		Me.ButtonStart.Size = New System.Drawing.Size(112, 26)
		Me.ButtonStart.TabIndex = 5
		Me.ButtonStart.Text = "検査開始"
		Me.ButtonStart.UseVisualStyleBackColor = True
		'
		'ButtonStop
		'
		Me.ButtonStop.Location = New System.Drawing.Point(36, 241)
		Me.ButtonStop.Name = "ButtonStop"
		Me.ButtonStop.Size = New System.Drawing.Size(112, 26)
		Me.ButtonStop.TabIndex = 6
		Me.ButtonStop.Text = "動作停止"
		Me.ButtonStop.UseVisualStyleBackColor = True
		'
		'ButtonExit
		'
		Me.ButtonExit.Location = New System.Drawing.Point(36, 281)
		Me.ButtonExit.Name = "ButtonExit"
		Me.ButtonExit.Size = New System.Drawing.Size(112, 26)
		Me.ButtonExit.TabIndex = 7
		Me.ButtonExit.Text = "終了"
		Me.ButtonExit.UseVisualStyleBackColor = True
		'
		'Graph
		'
		Me.Graph.BackColor = System.Drawing.SystemColors.HighlightText
		Me.Graph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Graph.Location = New System.Drawing.Point(188, 50)
		Me.Graph.Name = "Graph"
		Me.Graph.Size = New System.Drawing.Size(75, 250)
		Me.Graph.TabIndex = 8
		Me.Graph.TabStop = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(274, 30)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(41, 12)
		Me.Label2.TabIndex = 9
		Me.Label2.Text = "上限値"
		'
		'LabelHigh
		'
		Me.LabelHigh.AutoSize = True
		Me.LabelHigh.Location = New System.Drawing.Point(274, 50)
		Me.LabelHigh.Name = "LabelHigh"
		Me.LabelHigh.Size = New System.Drawing.Size(45, 12)
		Me.LabelHigh.TabIndex = 10
		Me.LabelHigh.Text = "10.000V"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(274, 149)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(41, 12)
		Me.Label3.TabIndex = 11
		Me.Label3.Text = "現在値"
		'
		'LabelCurrent
		'
		Me.LabelCurrent.AutoSize = True
		Me.LabelCurrent.Location = New System.Drawing.Point(274, 169)
		Me.LabelCurrent.Name = "LabelCurrent"
		Me.LabelCurrent.Size = New System.Drawing.Size(39, 12)
		Me.LabelCurrent.TabIndex = 12
		Me.LabelCurrent.Text = "0.000V"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(274, 268)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(41, 12)
		Me.Label4.TabIndex = 13
		Me.Label4.Text = "下限値"
		'
		'LabelLow
		'
		Me.LabelLow.AutoSize = True
		Me.LabelLow.Location = New System.Drawing.Point(274, 288)
		Me.LabelLow.Name = "LabelLow"
		Me.LabelLow.Size = New System.Drawing.Size(51, 12)
		Me.LabelLow.TabIndex = 14
		Me.LabelLow.Text = "-10.000V"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(364, 30)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(90, 12)
		Me.Label5.TabIndex = 15
		Me.Label5.Text = "アラーム出力回数"
		'
		'LabelAlarmHigh
		'
		Me.LabelAlarmHigh.AutoSize = True
		Me.LabelAlarmHigh.Location = New System.Drawing.Point(364, 50)
		Me.LabelAlarmHigh.Name = "LabelAlarmHigh"
		Me.LabelAlarmHigh.Size = New System.Drawing.Size(11, 12)
		Me.LabelAlarmHigh.TabIndex = 16
		Me.LabelAlarmHigh.Text = "0"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(364, 268)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(90, 12)
		Me.Label6.TabIndex = 17
		Me.Label6.Text = "アラーム出力回数"
		'
		'LabelAlarmLow
		'
		Me.LabelAlarmLow.AutoSize = True
		Me.LabelAlarmLow.Location = New System.Drawing.Point(364, 288)
		Me.LabelAlarmLow.Name = "LabelAlarmLow"
		Me.LabelAlarmLow.Size = New System.Drawing.Size(11, 12)
		Me.LabelAlarmLow.TabIndex = 18
		Me.LabelAlarmLow.Text = "0"
		'
		'TextInf
		'
		Me.TextInf.Location = New System.Drawing.Point(38, 329)
		Me.TextInf.Multiline = True
		Me.TextInf.Name = "TextInf"
		Me.TextInf.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.TextInf.Size = New System.Drawing.Size(433, 84)
		Me.TextInf.TabIndex = 19
		'
		'eTest_CheckDC_LowSpeed
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(502, 426)
		Me.Controls.Add(Me.TextInf)
		Me.Controls.Add(Me.LabelAlarmLow)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.LabelAlarmHigh)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.LabelLow)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.LabelCurrent)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.LabelHigh)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Graph)
		Me.Controls.Add(Me.ButtonExit)
		Me.Controls.Add(Me.ButtonStop)
		Me.Controls.Add(Me.ButtonStart)
		Me.Controls.Add(Me.ButtonFreeRun)
		Me.Controls.Add(Me.ButtonConfig)
		Me.Controls.Add(Me.ButtonInit)
		Me.Controls.Add(Me.TextDeviceName)
		Me.Controls.Add(Me.Label1)
		Me.MaximizeBox = False
		Me.Name = "eTest_CheckDC_LowSpeed"
		Me.Text = "DC電圧の以上検出(低速版)"
		CType(Me.Graph, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
