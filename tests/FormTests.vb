<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the main form and its dialog Config on the board's stand-in: the input file is the
''' board's analog input, and the stand-in's lines on standard output show the alarm bit.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly InputFile As String = Path.GetTempFileName()
    Private ReadOnly Output As New StringWriter
    Private ReadOnly Main As New eTest_CheckDC_LowSpeed

    Public Sub New()
        ' The variable and Console.Out belong to the whole process, which is why the assembly
        ' attribute turns off parallel tests; a parallel test would redirect both to its own file
        ' and writer.
        Environment.SetEnvironmentVariable("AIO_INPUT_FILE", InputFile)
        ' AioResetDevice, AioOutputDoBit and AioExit print their lines through Console, so each
        ' digital-output write lands in Output.
        Console.SetOut(Output)
        ' The form must be shown before its timer and controls can run; Sample then pumps its
        ' messages on this thread.
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the form also ends its timer, so a later test doesn't get ticks from this
        ' form.
        Main.Dispose()
        File.Delete(InputFile)
    End Sub

    ''' <summary>Sets the input voltage, then lets the form's timer run for the given time.</summary>
    Private Sub Sample(ByVal Volt As String, Optional ByVal Milliseconds As Integer = 350)
        ' The whole file is replaced and the board reads it again on each tick, so the next tick
        ' sees the new voltage.
        File.WriteAllText(InputFile, Volt)
        Dim Until As Date = Date.Now.AddMilliseconds(Milliseconds)
        ' Timer1 fires only while this thread handles messages, so the loop calls DoEvents until
        ' the time runs out; the 10 ms sleep keeps it from spinning.
        Do While Date.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>What went to the digital output since the last call.</summary>
    Private Function Written() As String
        ' The buffer is cleared but the writer stays in place as Console.Out, so each call returns
        ' only the lines written since the previous call.
        Written = Output.ToString()
        Output.GetStringBuilder().Clear()
    End Function

    Private Shared Function DoBit(ByVal Bit As Integer, ByVal Level As Integer) As String
        ' Builds the exact line AioOutputDoBit prints, e.g. DoBit(0, 1) gives "AioOutputDoBit: DO
        ' bit 0 = 1" followed by a newline.
        Return "AioOutputDoBit: DO bit " & Bit & " = " & Level & Environment.NewLine
    End Function

    Private Sub Initialize()
        Main.ButtonInit.PerformClick()
        ' Drops the "DO bits 0-3 = 0" line from the reset, so later comparisons see only what
        ' comes after initialization.
        Written()
    End Sub

    ''' <summary>Opens the dialog with the main form's button; Action works on it once it shows.</summary>
    Private Sub Configure(ByVal Action As Action(Of Config))
        ' The timer runs on this thread's message loop, so it can fire while the button's click is
        ' still being handled; it stops itself before calling Action, so Action runs only once,
        ' and each Action given here ends by clicking OK or Cancel.
        Dim Poll As New Timer With {.Interval = 20}
        AddHandler Poll.Tick, Sub()
                                  Dim Dialog As Config = Application.OpenForms.OfType(Of Config)().FirstOrDefault()
                                  If Dialog IsNot Nothing AndAlso Dialog.Visible Then Poll.Stop() : Action(Dialog)
                              End Sub
        Poll.Start()
        Main.ButtonConfig.PerformClick()
        Poll.Dispose()
    End Sub

    Private Sub ConfigureContinueMode(Optional ByVal Falling As Boolean = False, Optional ByVal Alarm As Boolean = True)
        Configure(Sub(Dialog)
                      ' Unchecking CheckStop keeps sampling after a crossing; with the default
                      ' setting the first crossing stops the timer, as the stop-mode test shows.
                      Dialog.CheckStop.Checked = False
                      Dialog.CheckEnableAlarm.Checked = Alarm
                      Dialog.RadioFalling.Checked = Falling
                      Dialog.RadioRising.Checked = Not Falling
                      Dialog.ButtonOK.PerformClick()
                  End Sub)
        ' Discards the inactive level that OK writes to the alarm bit.
        Written()
    End Sub

    <Fact>
    Public Sub Start_ShowsTheDeviceNameLimitsAndCounts()
        Assert.Equal({"AIO000", "10.000V", "-10.000V", "0", "0"},
                     {Main.TextDeviceName.Text, Main.LabelHigh.Text, Main.LabelLow.Text, Main.LabelAlarmHigh.Text, Main.LabelAlarmLow.Text})
    End Sub

    <Fact>
    Public Sub Initialize_KnownNameResetsTheBoardAndUnknownNameShowsTheAioInitError()
        Main.ButtonInit.PerformClick()
        Assert.Equal("デバイスAIO000の初期化処理が正常終了しました。" & vbNewLine, Main.TextInf.Text)
        Assert.Equal("AioResetDevice: DO bits 0-3 = 0" & Environment.NewLine, Written())

        Main.TextDeviceName.Text = "AIO999"
        Main.ButtonInit.PerformClick()
        Assert.Equal("関数AioInitでエラーが発生しました。" & vbNewLine & "エラーコード：10001" & vbNewLine &
                     "エラー内容：デバイス名が見つかりません" & vbNewLine, Main.TextInf.Text)
    End Sub

    <Fact>
    Public Sub Settings_OkTakesTheValuesAndDrivesTheNewBitInactive()
        Initialize()
        Dim Shown As String = ""
        Configure(Sub(Dialog)
                      Shown = String.Join(" ", Dialog.TextVoltHigh.Text, Dialog.TextVoltLow.Text, Dialog.CheckStop.Checked,
                                          Dialog.CheckEnableAlarm.Checked, Dialog.TextDoBit.Text, Dialog.RadioRising.Checked)
                      Dialog.TextVoltHigh.Text = "5"
                      Dialog.TextVoltLow.Text = "-2.5"
                      Dialog.TextDoBit.Text = "2"
                      Dialog.RadioFalling.Checked = True
                      Dialog.ButtonOK.PerformClick()
                  End Sub)
        ' Captured before the edits, these are the dialog's defaults: 10 V, -10 V, stop on, alarm
        ' on, bit 0, rising.
        Assert.Equal("10 -10 True True 0 True", Shown)
        Assert.Equal({"5.000V", "-2.500V"}, {Main.LabelHigh.Text, Main.LabelLow.Text})
        ' With falling selected, the inactive level is 1, so OK drives the new bit 2 to 1.
        Assert.Equal(DoBit(2, 1), Written())

        Configure(Sub(Dialog)
                      Shown = String.Join(" ", Dialog.TextVoltHigh.Text, Dialog.TextVoltLow.Text, Dialog.TextDoBit.Text, Dialog.RadioFalling.Checked)
                      Dialog.TextVoltHigh.Text = "1"
                      ' An empty bit makes OK show a message box instead of closing the dialog.
                      Dialog.TextDoBit.Text = ""
                      Dialog.CheckStop.Checked = False
                      Dim Box As New Timer With {.Interval = 20, .Enabled = True}	'closes the message box that OK shows
                      ' The main form, the dialog and the message box make three open forms; the
                      ' third is the box, which is closed so that PerformClick can return.
                      AddHandler Box.Tick, Sub() If Application.OpenForms.Count = 3 Then Box.Stop() : Application.OpenForms(2).Close()
                      Dialog.ButtonOK.PerformClick()
                      Box.Dispose()
                      Shown &= " " & Dialog.Visible & Dialog.m_StopMode
                      Dialog.ButtonCancel.PerformClick()
                  End Sub)
        ' After the rejected OK, the dialog is still visible and m_StopMode is still 0, even
        ' though CheckStop was cleared.
        Assert.Equal("5 -2.5 2 True True0", Shown)
        Assert.Equal("リミット・アラーム設定をキャンセルしました。" & vbNewLine, Main.TextInf.Text)
        ' Cancel keeps the 5 V limit and writes nothing to the board.
        Assert.Equal({"5.000V", ""}, {Main.LabelHigh.Text, Written()})
    End Sub

    <Fact>
    Public Sub Settings_BitTheBoardRefusesShowsTheErrorAndKeepsTheOldBit()
        Initialize()
        Configure(Sub(Dialog)
                      ' Only bits 0 to 3 exist, so bit 7 gets error 10003.
                      Dialog.TextDoBit.Text = "7"
                      Dialog.ButtonOK.PerformClick()
                  End Sub)
        Assert.Contains("関数AioOutputDoBitでエラーが発生しました。" & vbNewLine & "エラーコード：10003", Main.TextInf.Text)
        Assert.Equal("", Written())
        Main.ButtonStart.PerformClick()
        ' Start still uses the old bit 0.
        Assert.Equal(DoBit(0, 0), Written())
    End Sub

    <Fact>
    Public Sub FreeRun_ShowsTheReadingAndItsLineAndCountsNothing()
        ' No ID is open yet, so the read returns 10002 and sampling stops.
        Main.ButtonFreeRun.PerformClick()	'before 初期化処理 the read fails
        Sample("5")
        Assert.Equal({"0.000V", "False"}, {Main.LabelCurrent.Text, CStr(Main.Timer1.Enabled)})
        Assert.Contains("関数AioSingleAiExでエラーが発生しました。" & vbNewLine & "エラーコード：10002", Main.TextInf.Text)
        Initialize()
        Main.ButtonFreeRun.PerformClick()
        Sample("0")
        Assert.Equal("0.000V", Main.LabelCurrent.Text)
        Dim Bar As Bitmap = CType(Main.Graph.Image, Bitmap)
        ' 0 V lies halfway between the 10 V and -10 V limits, so the red line falls on the middle
        ' row and not five rows above it.
        Dim Middle As Integer = Main.Graph.Height \ 2	'0V between 10V and -10V
        Assert.Equal(Color.Red.ToArgb(), Bar.GetPixel(30, Middle).ToArgb())
        Assert.NotEqual(Color.Red.ToArgb(), Bar.GetPixel(30, Middle - 5).ToArgb())

        Sample("12.5")
        Assert.Equal("12.500V", Main.LabelCurrent.Text)
        ' 12.5 V is above the top limit, and the line is expected at row 1.
        Assert.Equal(Color.Red.ToArgb(), CType(Main.Graph.Image, Bitmap).GetPixel(30, 1).ToArgb())
        Assert.Equal({"0", "", "フリーランを開始します" & vbNewLine},
                     {Main.LabelAlarmHigh.Text, Written(), Main.TextInf.Text})
    End Sub

    <Fact>
    Public Sub Inspection_CountsEachCrossingOnceAndReleasesOnReturn()
        Initialize()
        ConfigureContinueMode()
        Main.ButtonStart.PerformClick()
        Assert.Equal(DoBit(0, 0), Written())

        Sample("10.5")
        ' The count rises by one even though several ticks may read 10.5 V.
        Assert.Equal({"1", DoBit(0, 1)}, {Main.LabelAlarmHigh.Text, Written()})
        Sample("0")
        Assert.EndsWith("リミット上限値をオーバーしました(1)" & vbNewLine & "リミット範囲内に復帰しました" & vbNewLine, Main.TextInf.Text)
        Assert.Equal(DoBit(0, 0), Written())
        ' A reading equal to the -10 V limit counts as a low crossing.
        Sample("-10")
        Assert.Equal({"1", "1"}, {Main.LabelAlarmHigh.Text, Main.LabelAlarmLow.Text})
        Assert.True(Main.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Inspection_StopModeStopsSamplingAtTheFirstCrossing()
        Initialize()
        Main.ButtonStart.PerformClick()
        Sample("-11")
        Assert.False(Main.Timer1.Enabled)
        Assert.EndsWith("リミット下限値をオーバーしました(1)" & vbNewLine & "リミット値オーバーにより、動作を停止します" & vbNewLine, Main.TextInf.Text)
    End Sub

    <Fact>
    Public Sub Inspection_FallingEdgeIsActiveLowAndDisabledAlarmWritesNothing()
        Initialize()
        ConfigureContinueMode(Falling:=True)
        Main.ButtonStart.PerformClick()
        Sample("11")
        ' Falling edge is active-low: Start writes 1, and the crossing writes 0.
        Assert.Equal(DoBit(0, 1) & DoBit(0, 0), Written())

        ConfigureContinueMode(Alarm:=False)
        Main.ButtonStart.PerformClick()
        ' Start resets the counts and writes bit 0 = 0 even with the alarm disabled.
        Assert.Equal({"0", DoBit(0, 0)}, {Main.LabelAlarmHigh.Text, Written()})
        Sample("11")
        Sample("0")
        ' The crossing is counted, but nothing is written to the board.
        Assert.Equal({"1", ""}, {Main.LabelAlarmHigh.Text, Written()})
    End Sub

    <Fact>
    Public Sub Inspection_BeforeInitializeShowsTheErrorAndStartsNothing()
        Main.ButtonStart.PerformClick()
        ' Start's first board call fails because no ID is open, so the timer isn't started.
        Assert.StartsWith("関数AioOutputDoBitでエラーが発生しました。" & vbNewLine & "エラーコード：10002", Main.TextInf.Text)
        Assert.False(Main.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Stop_StopsSamplingAndWritesNothing()
        Initialize()
        Main.ButtonStart.PerformClick()
        Written()
        Main.ButtonStop.PerformClick()
        Sample("12")
        ' After Stop, the 12 V input is never read, so the label keeps 0.000 V.
        Assert.Equal({"0.000V", "", "動作を停止します" & vbNewLine}, {Main.LabelCurrent.Text, Written(), Main.TextInf.Text})
    End Sub

    <Fact>
    Public Sub Exit_ReleasesTheBoardAndEndsTheProgram()
        ' The bounds are taken from this form, and the clicks are placed at the same offsets
        ' inside the new process's window.
        Dim Init As Rectangle = Main.ButtonInit.Bounds
        Dim Quit As Rectangle = Main.ButtonExit.Bounds
        ' Hiding this form keeps the visible-only window search from finding it.
        Main.Hide()
        Application.DoEvents()
        Dim Start As New ProcessStartInfo("mono", """" & GetType(eTest_CheckDC_LowSpeed).Assembly.Location & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using Program As Process = Process.Start(Start)
            ' --sync waits until a visible window whose title starts with "DC" appears.
            Dim Window As String = Xdotool("search --sync --onlyvisible --name ^DC").Trim()
            Xdotool("mousemove --window " & Window & " " & Init.X + 10 & " " & Init.Y + 10 & " click 1")
            Xdotool("mousemove --window " & Window & " " & Quit.X + 10 & " " & Quit.Y + 10 & " click 1")
            Assert.True(Program.WaitForExit(20000))
            ' In a new process, m_LastId starts at 0, so the first AioInit hands out ID 1, and
            ' exiting must release it.
            Assert.EndsWith("AioExit: device 1 released" & Environment.NewLine, Program.StandardOutput.ReadToEnd())
        End Using
    End Sub

    Private Function Xdotool(ByVal Arguments As String) As String
        ' timeout ends any xdotool call still running after 20 seconds, so a missing window can't
        ' hang the test.
        Dim Start As New ProcessStartInfo("timeout", "20 xdotool " & Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Tool As Process = Process.Start(Start)
            Return Tool.StandardOutput.ReadToEnd()
        End Using
    End Function
End Class
