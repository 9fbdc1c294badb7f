''' <summary>
''' Checks the COM port and baud rate boxes when Set is clicked, then writes the accepted values
''' into Linefollower's comPortOut and Baudrate before closing. If both values are valid, both are
''' applied. If only one is valid, an Abort/Retry/Ignore prompt follows: Abort closes without
''' changes, Ignore applies only the valid value, and Retry leaves the form open for editing. If
''' neither is valid, Cancel closes and Retry keeps the form open.
''' </summary>
Public Class Bluetooth_Settings
    ''' <summary>
    ''' comPortError marks an empty or non-numeric COM port box, and baudrateError the same for baud
    ''' rate. Both are reassigned on every click.
    ''' </summary>
    Dim comPortError As Boolean
    Dim baudrateError As Boolean

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        If tbxComPort.Text = "" Then
            MessageBox.Show("No COM port is entered.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            comPortError = True
        Else
            ' The pattern matches any text containing at least one non-digit, so the negation
            ' accepts digits only: "3" passes, while "COM3" or "3 " fails.
            If Not tbxComPort.Text Like "*[!0-9]*" Then
                comPortError = False
            Else
                MessageBox.Show("COM port has to be numerical." & vbNewLine & "Only enter the number do not type COM.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                comPortError = True
            End If
        End If
        If tbxBaudrate.Text = "" Then
            MessageBox.Show("There is no Baudrate entered.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            baudrateError = True
        Else
            ' IsNumeric is the test here, so any text Visual Basic can read as a number passes,
            ' not only plain digits.
            If IsNumeric(tbxBaudrate.Text) Then
                baudrateError = False
            Else
                MessageBox.Show("Baudrate has to be numerical.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                baudrateError = True
            End If
        End If
        ' The four branches cover every combination of the two flags; the final Else is the case
        ' where both are valid.
        If comPortError = True And baudrateError = False Then
            Dim answer As DialogResult = MessageBox.Show("Only the Baudrate will change.", "Attention", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Information)
            If answer = DialogResult.Abort Then
                Close()
            ElseIf answer = DialogResult.Ignore Then
                Linefollower.Baudrate = tbxBaudrate.Text
                Close()
            End If
        ElseIf comPortError = False And baudrateError = True Then
            Dim answer As DialogResult = MessageBox.Show("Only the COM port will change.", "Attention", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Information)
            If answer = DialogResult.Abort Then
                Close()
            ElseIf answer = DialogResult.Ignore Then
                ' Only the digits are typed, so "COM" is prepended here: "3" becomes "COM3".
                Linefollower.comPortOut = "COM" & tbxComPort.Text
                Close()
            End If
        ElseIf comPortError = True And baudrateError = True Then
            ' Choosing Retry skips both branches, leaving the form open with nothing changed.
            Dim answer As DialogResult = MessageBox.Show("Nothing will change.", "ERROR", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            If answer = DialogResult.Cancel Then
                Close()
            End If
        Else
            Linefollower.comPortOut = "COM" & tbxComPort.Text
            Linefollower.Baudrate = tbxBaudrate.Text
            Close()
        End If
    End Sub
End Class
