''' <summary>
''' Edits stop and alarm settings held in four Friend fields: the caller sets them before showing
''' the dialog, Load copies them into the controls, and OK copies the controls back only after all
''' three text boxes pass a numeric check. Cancel closes without touching the fields, so the caller
''' should read them only when the dialog returns OK.
''' </summary>
Friend Class Config

    ''' <summary>
    ''' 0 checks CheckStop; any other value unchecks it, and OK writes back only 0 or 1.
    ''' </summary>
    Friend m_StopMode As Short
    Friend m_AlarmEnable As Boolean
    Friend m_AlarmBit As Short
    Friend m_AlarmEdge As Short

    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If m_StopMode = 0 Then
            CheckStop.Checked = True
        Else
            CheckStop.Checked = False
        End If

        If m_AlarmEnable = True Then
            CheckEnableAlarm.Checked = True
        Else
            CheckEnableAlarm.Checked = False
        End If

        TextDoBit.Text = CStr(m_AlarmBit)

        ' Any nonzero edge, not only 1, selects falling.
        If m_AlarmEdge = 0 Then
            RadioRising.Checked = True
        Else
            RadioFalling.Checked = True
        End If

    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' Empty or non-numeric text keeps the dialog open and the fields as they were.
        If Not IsNumeric(TextVoltHigh.Text) Or Not IsNumeric(TextVoltLow.Text) Or Not IsNumeric(TextDoBit.Text) Then
            MsgBox("数値を入力してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CheckStop.Checked Then
            m_StopMode = 0
        Else
            m_StopMode = 1
        End If

        If CheckEnableAlarm.Checked Then
            m_AlarmEnable = True
        Else
            m_AlarmEnable = False
        End If

        If RadioRising.Checked Then
            m_AlarmEdge = 0
        Else
            m_AlarmEdge = 1
        End If

        ' Text outside the Short range still throws here; "3.6" rounds to 4.
        m_AlarmBit = CShort(TextDoBit.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        ' Fields keep the values they had before the dialog opened.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
