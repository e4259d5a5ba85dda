''' <summary>
''' Stand-in for the analog I/O board's driver (the board is a device these machines lack),
''' written from the form's calls. One board, named by the setting AIO_DEVICE_NAME (default
''' AIO000). Its analog input comes from the text file named by AIO_INPUT_FILE (default
''' aio_input.txt), read anew on each call: one voltage per line, the first line for channel 0.
''' What is written to its digital output bits 0 to 3 is printed on standard output.
''' </summary>
Friend Module AioBoard

    Private Const ERR_DEVICE_NAME As Integer = 10001	'デバイス名が違う
    Private Const ERR_ID As Integer = 10002			'未初期化または終了済みのID
    Private Const ERR_BIT As Integer = 10003			'ボードに無いビット
    Private Const ERR_INPUT As Integer = 10004		'入力ファイルの値が数値でない

    Private m_OpenIds As New List(Of Short)	'AioInit が渡し、AioExit がまだ返していないID
    Private m_LastId As Short				'最後に渡したID（0 はどこにも渡さない）

    Private Function Setting(ByVal Name As String, ByVal DefaultValue As String) As String
        Dim Value As String = Environment.GetEnvironmentVariable(Name)
        If String.IsNullOrEmpty(Value) Then Return DefaultValue
        Return Value
    End Function

    Friend Function AioInit(ByVal DeviceName As String, ByRef Id As Short) As Integer
        If DeviceName <> Setting("AIO_DEVICE_NAME", "AIO000") Then Return ERR_DEVICE_NAME
        m_LastId += 1S
        Id = m_LastId
        m_OpenIds.Add(Id)
        Return 0
    End Function

    Friend Function AioResetProcess(ByVal Id As Short) As Integer
        If Not m_OpenIds.Contains(Id) Then Return ERR_ID
        Return 0
    End Function

    Friend Function AioResetDevice(ByVal Id As Short) As Integer
        If Not m_OpenIds.Contains(Id) Then Return ERR_ID
        Console.WriteLine("AioResetDevice: DO bits 0-3 = 0")
        Return 0
    End Function

    Friend Function AioSingleAiEx(ByVal Id As Short, ByVal AiChannel As Short, ByRef AiData As Single) As Integer
        If Not m_OpenIds.Contains(Id) Then Return ERR_ID
        Dim Path As String = Setting("AIO_INPUT_FILE", "aio_input.txt")
        Dim Lines As String() = New String() {}
        If IO.File.Exists(Path) Then Lines = IO.File.ReadAllLines(Path)
        AiData = 0	'行の無いチャネルは 0V
        If AiChannel >= Lines.Length Then Return 0
        If Not Single.TryParse(Lines(AiChannel).Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, AiData) Then Return ERR_INPUT
        Return 0
    End Function

    Friend Function AioOutputDoBit(ByVal Id As Short, ByVal DoBit As Short, ByVal BitData As Short) As Integer
        If Not m_OpenIds.Contains(Id) Then Return ERR_ID
        If DoBit < 0 Or DoBit > 3 Then Return ERR_BIT
        Console.WriteLine("AioOutputDoBit: DO bit " & CStr(DoBit) & " = " & CStr(BitData))
        Return 0
    End Function

    Friend Function AioExit(ByVal Id As Short) As Integer
        If Not m_OpenIds.Remove(Id) Then Return ERR_ID
        Console.WriteLine("AioExit: device " & CStr(Id) & " released")
        Return 0
    End Function

    Friend Function AioGetErrorString(ByVal ErrorCode As Integer, ByVal ErrorString As System.Text.StringBuilder) As Integer
        Select Case ErrorCode
            Case ERR_DEVICE_NAME
                ErrorString.Append("デバイス名が見つかりません")
            Case ERR_ID
                ErrorString.Append("IDが初期化されていないか、終了処理済みです")
            Case ERR_BIT
                ErrorString.Append("指定されたビットはボードにありません")
            Case ERR_INPUT
                ErrorString.Append("入力ファイルの値が数値ではありません")
            Case Else
                ErrorString.Append("不明なエラーコードです")
        End Select
        Return 0
    End Function

End Module
