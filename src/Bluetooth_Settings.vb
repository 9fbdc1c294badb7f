''' <summary>
''' Settings dialog that stores the COM port and baud rate on Linefollower. A field is saved only if
''' its box passed the check.
''' </summary>
Public Class Bluetooth_Settings
    ''' <summary>
    ''' ErrorCode1 marks an empty or non-numeric COM port box, and ErrorCode2 the same for baud
    ''' rate. Both are reassigned on every click.
    ''' </summary>
    Dim ErrorCode1 As Boolean
    Dim ErrorCode2 As Boolean

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        If tbxComPort.Text = "" Then
            MessageBox.Show("No COM port is entered.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorCode1 = True
        Else
            If Not tbxComPort.Text Like "*[!0-9]*" Then
                ErrorCode1 = False
            Else
                MessageBox.Show("COM port has to be numerical." & vbNewLine & "Only enter the number do not type COM.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ErrorCode1 = True
            End If
        End If
        If tbxBaudrate.Text = "" Then
            MessageBox.Show("There is no Baudrate entered.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorCode2 = True
        Else
            If IsNumeric(tbxBaudrate.Text) Then
                ErrorCode2 = False
            Else
                MessageBox.Show("Baudrate has to be numerical.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ErrorCode2 = True
            End If
        End If
        ' One field is bad: Abort closes without saving, Ignore saves only the valid field, and
        ' Retry leaves the dialog open for editing.
        If ErrorCode1 = True And ErrorCode2 = False Then
            Dim result1 As DialogResult = MessageBox.Show("Only the Baudrate will change.", "Attention", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Information)
            If result1 = DialogResult.Abort Then
                Close()
            ElseIf result1 = DialogResult.Ignore Then
                Linefollower.Baudrate = tbxBaudrate.Text
                Close()
            End If
        ElseIf ErrorCode1 = False And ErrorCode2 = True Then
            Dim result1 As DialogResult = MessageBox.Show("Only the COM port will change.", "Attention", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Information)
            If result1 = DialogResult.Abort Then
                Close()
            ElseIf result1 = DialogResult.Ignore Then
                ' The box takes only the number (MaxLength 2), so "5" is stored as "COM5".
                Linefollower.comPortOut = "COM" & tbxComPort.Text
                Close()
            End If
        ElseIf ErrorCode1 = True And ErrorCode2 = True Then
            ' Both fields are bad: Retry keeps the dialog open and Cancel closes with nothing
            ' saved.
            Dim result1 As DialogResult = MessageBox.Show("Nothing will change.", "ERROR", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            If result1 = DialogResult.Cancel Then
                Close()
            End If
        Else
            Linefollower.comPortOut = "COM" & tbxComPort.Text
            Linefollower.Baudrate = tbxBaudrate.Text
            Close()
        End If
    End Sub
End Class
