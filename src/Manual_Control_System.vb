''' <summary>
''' Turns Z/S/Q/D/Space/B key presses into "ManBest" text commands written to
''' Linefollower.BluethOut. KeyDown sends a command when a key is first pressed, and KeyUp sends the
''' matching release command. One flag per key records what is currently held. The flags drop
''' auto-repeated KeyDown events and block opposite directions: Z against S, and Q against D. If a
''' write throws, either handler asks whether to reconnect and hands recovery to Linefollower.
''' </summary>
Public Class Manual_Control_System
    ''' <summary>
    ''' Each flag is 0 or 1. KeyDown sets it when it accepts a key, and KeyUp clears it. Holding Z
    ''' raises KeyDown repeatedly, but only the first one sends Forward.
    ''' </summary>
    Dim AllReadyPushedF As Byte
    Dim AllReadyPushedB As Byte
    Dim AllReadyPushedL As Byte
    Dim AllReadyPushedR As Byte
    Dim AllReadyPushedBoost As Byte
    Dim AllReadyPushedS As Byte

    Private Sub Manuele_besturing_Keydown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Checking B ignores Z while S is held. Checking F drops repeats of Z itself.
            If e.KeyCode.Equals(Keys.Z) = True And AllReadyPushedB = 0 And AllReadyPushedF = 0 Then
                pbxZ.Visible = True
                Linefollower.BluethOut.WriteLine("ManBest Forward" & vbNewLine)
                AllReadyPushedF = 1
            End If
            If e.KeyCode.Equals(Keys.S) = True And AllReadyPushedF = 0 And AllReadyPushedB = 0 Then
                pbxS.Visible = True
                Linefollower.BluethOut.WriteLine("ManBest Back" & vbNewLine)
                AllReadyPushedB = 1
            End If
            If e.KeyCode.Equals(Keys.Q) = True And AllReadyPushedR = 0 And AllReadyPushedL = 0 Then
                pbxQ.Visible = True
                Linefollower.BluethOut.WriteLine("ManBest Left" & vbNewLine)
                AllReadyPushedL = 1
            End If
            If e.KeyCode.Equals(Keys.D) = True And AllReadyPushedL = 0 And AllReadyPushedR = 0 Then
                pbxD.Visible = True
                Linefollower.BluethOut.WriteLine("ManBest Right" & vbNewLine)
                AllReadyPushedR = 1
            End If
            ' Space only guards against its own repeats. It sends Stop whatever is held and leaves
            ' the direction flags untouched.
            If e.KeyCode.Equals(Keys.Space) = True And AllReadyPushedS = 0 Then
                pbxSPACE.Visible = True
                Linefollower.BluethOut.WriteLine("ManBest Stop" & vbNewLine)
                AllReadyPushedS = 1
            End If
            ' Boost is accepted only while Z is held, since only then is AllReadyPushedF 1.
            If e.KeyCode.Equals(Keys.B) = True And AllReadyPushedBoost = 0 And AllReadyPushedF = 1 Then
                pbxB.Visible = True
                Linefollower.BluethOut.WriteLine("ManBest Boost" & vbNewLine)
                AllReadyPushedBoost = 1
            End If
        Catch ex As Exception
            ' Any exception from the writes above lands here. No closes this form and then calls
            ' connectionLost. Yes calls connectionLost and then fires the Connect menu item's
            ' click.
            Dim answer As DialogResult = MessageBox.Show("Connection lost." & vbNewLine & "Ceck if bluetooth device is on." & vbNewLine & "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                Close()
                Linefollower.connectionLost()
            Else
                Linefollower.connectionLost()
                Linefollower.tsmiConnect.PerformClick()
            End If
        End Try
    End Sub

    Private Sub Manuele_besturing_keyup(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        Try
            ' B is normally 0 here, because S cannot be accepted while Z is held. Releasing Z
            ' sends Roll rather than Stop.
            If e.KeyCode.Equals(Keys.Z) = True And AllReadyPushedB = 0 Then
                pbxZ.Visible = False
                Linefollower.BluethOut.WriteLine("ManBest Roll" & vbNewLine)
                AllReadyPushedF = 0
            End If
            ' Releasing S sends Stop and frees both Z and S for the next press.
            If e.KeyCode.Equals(Keys.S) = True And AllReadyPushedF = 0 Then
                pbxS.Visible = False
                Linefollower.BluethOut.WriteLine("ManBest Stop" & vbNewLine)
                AllReadyPushedB = 0
            End If
            ' Releasing B sends Forward only if the boost was accepted and Z is still held.
            If e.KeyCode.Equals(Keys.B) = True Then
                pbxB.Visible = False
                If AllReadyPushedBoost = 1 And AllReadyPushedF = 1 Then
                    Linefollower.BluethOut.WriteLine("ManBest Forward" & vbNewLine)
                End If
                ' The boost flag is cleared on every B release. If Z was released first, F is
                ' already 0, so no Forward is sent.
                AllReadyPushedBoost = 0
            End If

            If e.KeyCode.Equals(Keys.Q) = True And AllReadyPushedR = 0 Then
                pbxQ.Visible = False
                ' The turn release sends LeftNormal or RightNormal only if the opposite turn key
                ' is not held.
                Linefollower.BluethOut.WriteLine("ManBest LeftNormal" & vbNewLine)
                AllReadyPushedL = 0
            End If
            If e.KeyCode.Equals(Keys.D) = True And AllReadyPushedL = 0 Then
                pbxD.Visible = False
                Linefollower.BluethOut.WriteLine("ManBest RightNormal" & vbNewLine)
                AllReadyPushedR = 0
            End If
            ' Releasing Space sends nothing; it only hides the image and re-arms Space.
            If e.KeyCode.Equals(Keys.Space) = True Then
                pbxSPACE.Visible = False
                AllReadyPushedS = 0
            End If
        Catch ex As Exception
            ' Same recovery as in KeyDown, reached when a release command fails to write.
            Dim answer As DialogResult = MessageBox.Show("Connection lost." & vbNewLine & "Ceck if bluetooth device is on." & vbNewLine & "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                Close()
                Linefollower.connectionLost()
            Else
                Linefollower.connectionLost()
                Linefollower.tsmiConnect.PerformClick()
            End If
        End Try
    End Sub

End Class
