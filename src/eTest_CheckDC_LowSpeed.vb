' Reads one analog input channel on a timer, draws the reading as a horizontal line scaled between
' the upper and lower limits, and in inspection mode counts limit crossings and drives a digital
' alarm bit. Every driver call uses m_Id, which AioInit fills in ButtonInit_Click. The limits,
' stop mode and alarm settings live in fields, are edited through the Config dialog, and are read
' by Timer1_Tick on each tick. m_RunMode picks free-run (0) or inspection (1), and m_OldState
' makes each excursion count once until the reading comes back inside the limits.
Option Strict Off
Option Explicit On

Partial Friend Class eTest_CheckDC_LowSpeed
    Inherits System.Windows.Forms.Form

	Private m_DeviceName As String	'デバイス名
	Private m_Id As Short			'デバイスID
	Private m_RunMode As Short		'動作モード
	''' <summary>
	''' 1 while the last inspected reading was at or beyond a limit, 0 otherwise; both start buttons
	''' clear it so the first excursion after a start is always counted.
	''' </summary>
	Private m_OldState As Short	'オーバー状態
	Private m_Channel As Short		'入力チャネル
	Private m_Range As Short		'入力レンジ
	Private m_Interval As Integer	'サンプリング間隔
	Private m_AlarmHigh As Integer	'高設定値アラームカウンタ
	Private m_AlarmLow As Integer	'低設定値アラームカウンタ
	Private m_Volt_High As Single	'設定値上限
	Private m_Volt_Low As Single	'設定値下限
	Private m_StopMode As Short	'設定値オーバー時の動作（0:停止、1:継続）
	Private m_AlarmEnable As Boolean	'アラーム出力許可
	Private m_AlarmBit As Short		'アラーム出力ビット
	''' <summary>
	''' This value is also the inactive output level: 0 means the bit is written 1 when alarming and
	''' 0 when idle, and 1 inverts both.
	''' </summary>
	Private m_AlarmEdge As Short	'アラーム出力極性（0:Highアクティブ、1:Lowアクティブ）

    ''' <summary>
    ''' The defaults span the whole -10 V to 10 V range, so the graph initially maps the full input
    ''' range onto the picture box height; m_Interval is set only here.
    ''' </summary>
    Private Sub eTest_CheckDC_LowSpeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'イニシャライズ
        m_Channel = 0		'入力チャネル（000H)
        m_Range = 0		'入力レンジ（0:-10V～10V）
        m_Interval = 100	'サンプリング間隔(ms)
        m_Volt_High = 10.0	'設定値上限
        m_Volt_Low = -10.0	'設定値下限
        m_StopMode = 0	'設定値オーバー時の動作（0:停止、1:継続）
        m_AlarmEnable = True	'アラーム出力許可
        m_AlarmBit = 0	'アラーム出力ビット
        m_AlarmEdge = 0	'アラーム出力極性（0:Highアクティブ、1:Lowアクティブ）
    End Sub

    ''' <summary>
    ''' The three driver steps run in order, and each failure exits, so a later step never runs
    ''' after an earlier one has failed; only full success writes the confirmation message.
    ''' </summary>
    Private Sub ButtonInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInit.Click
        Dim ret As Integer

        '情報テキストエリアの初期化
        TextInf.Text = ""
        'デバイスの初期化処理(ステップ1)
        ret = AioInit(TextDeviceName.Text, m_Id)
        If ret <> 0 Then
            ErrorHandler("AioInit", ret)
            Exit Sub
        End If
        '初期化処理(ステップ2)
        ret = AioResetProcess(m_Id)
        If ret <> 0 Then
            ErrorHandler("AioResetProcess", ret)
            Exit Sub
        End If
        'ボードのリセット
        ret = AioResetDevice(m_Id)
        If ret <> 0 Then
            ErrorHandler("AioResetDevice", ret)
            Exit Sub
        End If
        TextInf.Text = "デバイス" & TextDeviceName.Text & "の初期化処理が正常終了しました。" & vbNewLine 'メインフォームのログを表示
    End Sub

    Private Sub ButtonConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConfig.Click
        '情報テキストエリアの初期化
        TextInf.Text = ""

        'リミット・アラーム設定ダイアログオブジェクト生成
        Dim Dialog As New Config

        '既存の値をダイアログに表示
        Dialog.TextVoltHigh.Text = CStr(m_Volt_High)	'設定値上限
        Dialog.TextVoltLow.Text = CStr(m_Volt_Low)	'設定値下限
        ' Values that have no text box are passed through the dialog's fields, and are copied back
        ' only when OK is pressed.
        Dialog.m_StopMode = m_StopMode	'設定値オーバー時の動作（0:停止、1:継続）
        Dialog.m_AlarmEnable = m_AlarmEnable	'アラーム出力許可
        Dialog.m_AlarmBit = m_AlarmBit	'アラーム出力ビット
        Dialog.m_AlarmEdge = m_AlarmEdge	'アラーム出力極性（0:Highアクティブ、1:Lowアクティブ）


        'リミット・アラーム設定ダイアログの表示
        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'OKボタンが押された時の処理
            m_Volt_High = CSng(Dialog.TextVoltHigh.Text)	'設定値上限
            m_Volt_Low = CSng(Dialog.TextVoltLow.Text)		'設定値下限
            m_StopMode = Dialog.m_StopMode	'設定値オーバー時の動作（0:停止、1:継続）
            m_AlarmEnable = Dialog.m_AlarmEnable	'アラーム出力許可
            m_AlarmEdge = Dialog.m_AlarmEdge	'アラーム出力極性（0:Highアクティブ、1:Lowアクティブ）

            'リミット値の表示
            LabelHigh.Text = Format(m_Volt_High, "#0.000V")
            LabelLow.Text = Format(m_Volt_Low, "#0.000V")

            '非アクティブ時にアラーム出力を停止させる
            Dim ret As Integer
            ' The newly chosen bit is first driven to its inactive level (equal to m_AlarmEdge).
            ' If that fails, m_AlarmBit keeps the old bit, so the tick's alarm writes still target
            ' a bit already set idle.
            ret = AioOutputDoBit(m_Id, Dialog.m_AlarmBit, m_AlarmEdge)
            If ret <> 0 Then
                ErrorHandler("AioOutputDoBit", ret)
                'アラーム出力ビットは変更しない
            Else
                'アラーム出力ビットの変更
                m_AlarmBit = Dialog.m_AlarmBit 'アラーム出力ビット
            End If
            TextInf.Text &= "リミット・アラーム設定が正常終了しました。" & vbNewLine
        Else
            'キャンセルボタンが押された時の処理
            TextInf.Text &= "リミット・アラーム設定をキャンセルしました。" & vbNewLine
        End If
    End Sub

    ''' <summary>
    ''' Free-run mode only reads and draws on each tick; no limit checks, counters or alarm output
    ''' take place.
    ''' </summary>
    Private Sub ButtonFreeRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFreeRun.Click
        'フリーランモードに設定
        m_RunMode = 0
        m_OldState = 0
        Timer1.Interval = m_Interval
        Timer1.Enabled = True
        TextInf.Text = "フリーランを開始します" & vbNewLine
    End Sub

    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        Dim ret As Integer

        '非アクティブ時にアラーム出力を停止させる
        ret = AioOutputDoBit(m_Id, m_AlarmBit, m_AlarmEdge)
        If ret <> 0 Then
            ErrorHandler("AioOutputDoBit", ret)
            Exit Sub
        End If

        '検査モードに設定
        m_RunMode = 1
        ' Clearing the state means a reading already outside the limits on the first tick counts
        ' as a new crossing.
        m_OldState = 0

        'アラームカウンタの初期化
        m_AlarmHigh = 0
        m_AlarmLow = 0
        LabelAlarmHigh.Text = CStr(m_AlarmHigh)
        LabelAlarmLow.Text = CStr(m_AlarmLow)

        'タイマースタート
        Timer1.Interval = m_Interval
        Timer1.Enabled = True
        TextInf.Text = "検査を開始します" & vbNewLine
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        'タイマーのストップ
        Timer1.Enabled = False
        TextInf.Text = "動作を停止します" & vbNewLine
    End Sub

    ''' <summary>
    ''' The timer is stopped before the driver is released so that no tick calls the device
    ''' afterwards; End then terminates the process at once.
    ''' </summary>
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        'タイマーのストップ
        Timer1.Enabled = False
        'デバイスの終了処理（ドライバのアンロード）
        AioExit(m_Id)
        'プログラムの終了
        End
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ret As Integer				'リターンコード格納変数
        Dim volt As Single				'入力データ格納変数
        Dim data As Short				'出力データ格納変数
        Dim b As System.Drawing.Bitmap	'画像オブジェクト（1ラインの白）
        Dim y As Integer				'座標格納変数
        Dim g As System.Drawing.Graphics		'Graphics オブジェクト
        Dim OverFlag As Boolean			'オーバー状態発生フラグ
        Dim p As System.Drawing.Pen	'Pen オブジェクト

        'アナログ値を取り込む（ボード上のレンジ）
        ret = AioSingleAiEx(m_Id, m_Channel, volt)
        ' A failed read disables the timer first so the same error is not reported again on every
        ' following tick.
        If ret <> 0 Then
            Timer1.Enabled = False
            ErrorHandler("AioSingleAiEx", ret)
            Exit Sub
        End If

        '現在値の表示
        LabelCurrent.Text = Format(volt, "#0.000V")

        'データラインの初期化
        p = New System.Drawing.Pen(System.Drawing.Color.Red, 2)	'ペン・オブジェクト生成
        'イメージオブジェクトの生成
        b = New System.Drawing.Bitmap(Graph.Size.Width, Graph.Size.Height)
        'PictureBox にイメージオブジェクトをセット
        If Graph.Image IsNot Nothing Then Graph.Image.Dispose()
        Graph.Image = b
        'Graphics オブジェクト生成
        g = Graphics.FromImage(Graph.Image)

        'グラフ描画データの作成（Picture ボックスの座標の中で計算）
        y = Graph.Height * (m_Volt_High - volt) / (m_Volt_High - m_Volt_Low)
        If y >= Graph.Height Then y = Graph.Height - 1
        If y <= 0 Then y = 1
        'グラフ表示ラインの生成
        g.DrawLine(p, 0, y, Graph.Size.Width, y)

        'グラフィック系オブジェクトの開放
        p.Dispose()
        g.Dispose()
        Graph.Invalidate()		'Picture ボックスの再描画（背景も再描画される）

        If m_RunMode = 1 Then
            '検査中の場合のみ
            '設定値オーバー検出
            If volt >= m_Volt_High Then
                'リミット上限値オーバー
                If m_OldState = 0 Then
                    'オーバー状態ではなかった時のみ
                    m_OldState = 1
                    OverFlag = True
                    m_AlarmHigh += 1
                    LabelAlarmHigh.Text = CStr(m_AlarmHigh)
                    TextInf.Text &= "リミット上限値をオーバーしました" & "(" & CStr(m_AlarmHigh) & ")" & vbNewLine
                    'アラーム出力動作
                    If m_AlarmEnable = True Then
                        ' The active level is the opposite of m_AlarmEdge: High-active writes 1,
                        ' Low-active writes 0.
                        If m_AlarmEdge = 0 Then
                            data = 1
                        Else
                            data = 0
                        End If
                        ret = AioOutputDoBit(m_Id, m_AlarmBit, data)
                    End If
                End If
            ElseIf volt <= m_Volt_Low Then
                'リミット下限値オーバー
                If m_OldState = 0 Then
                    m_OldState = 1
                    OverFlag = True
                    m_AlarmLow += 1
                    LabelAlarmLow.Text = CStr(m_AlarmLow)
                    TextInf.Text &= "リミット下限値をオーバーしました" & "(" & CStr(m_AlarmLow) & ")" & vbNewLine
                    'アラーム出力動作
                    If m_AlarmEnable = True Then
                        If m_AlarmEdge = 0 Then
                            data = 1
                        Else
                            data = 0
                        End If
                        ret = AioOutputDoBit(m_Id, m_AlarmBit, data)
                    End If
                End If
            Else
                '範囲内の場合
                If m_OldState = 1 Then
                    'オーバー状態の時だけ
                    TextInf.Text &= "リミット範囲内に復帰しました" & vbNewLine
                    'アラーム出力動作
                    If m_AlarmEnable = True Then
                        ' Returning inside the limits writes the inactive level back, undoing the
                        ' active level written on entry.
                        If m_AlarmEdge <> 0 Then
                            data = 1
                        Else
                            data = 0
                        End If
                        ret = AioOutputDoBit(m_Id, m_AlarmBit, data)
                    End If
                End If
                m_OldState = 0
                OverFlag = False
            End If
            'オーバーが発生し且つ停止モードだったら停止
            If m_StopMode = 0 And OverFlag Then
                Timer1.Enabled = False
                TextInf.Text &= "リミット値オーバーにより、動作を停止します" & vbNewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the function name, return code and driver message to TextInf. The buttons clear
    ''' TextInf first, so only the latest operation's messages show; a failed read adds to the run's.
    ''' </summary>
    Private Sub ErrorHandler(ByVal FuncName As String, ByVal RetCode As Integer)
        ' The 256-character capacity is the buffer the driver fills with the message text for
        ' RetCode.
        Dim ErrStr As New System.Text.StringBuilder("", 256)
        AioGetErrorString(RetCode, ErrStr)
        TextInf.Text &= "関数" & FuncName & "でエラーが発生しました。" & vbNewLine	'エラーの表示
        TextInf.Text &= "エラーコード：" & CStr(RetCode) & vbNewLine				'エラーコードの表示
        TextInf.Text &= "エラー内容：" & ErrStr.ToString() & vbNewLine				'エラー内容の表示
    End Sub
End Class
