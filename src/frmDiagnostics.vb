''' <summary>
''' Gives manual on/off control of four outputs (dump gate, vibrator, dribble gate, bagger) through
''' toggle buttons. Each click flips a private flag, sends the matching on or reset command through
''' frmDataLogger, and recolours the button green for on or red for off. Closing the form sends
''' every reset command.
''' </summary>
Public Class frmDiagnostics

    ''' <summary>
    ''' These flags record what this form last sent, not state read back from the equipment. They
    ''' start False, so the first click on each button sends the "on" command.
    ''' </summary>
    Dim VibratorOn As Boolean = False
    Dim DumpOn As Boolean = False
    Dim DribbleOn As Boolean = False
    Dim BaggerOn As Boolean = False

    Private Sub btnDump_Click(sender As Object, e As EventArgs) Handles btnDump.Click
        ' The branch is chosen by this form's own flag. If a command was sent elsewhere, one click
        ' may repeat it before the caption catches up.
        If DumpOn = False Then
            DumpOn = True
            frmDataLogger.SendDump()
            btnDump.Text = "Dump Gate Open"
            btnDump.BackColor = Color.Green
        Else
            DumpOn = False
            frmDataLogger.SendResetDump()
            btnDump.Text = "Dump Gate Closed"
            btnDump.BackColor = Color.Red
        End If
    End Sub

    Private Sub btnVibrator_Click(sender As Object, e As EventArgs) Handles btnVibrator.Click
        If VibratorOn = False Then
            VibratorOn = True
            frmDataLogger.SendVibrate()
            btnVibrator.Text = "Vibrator On"
            btnVibrator.BackColor = Color.Green
        Else
            VibratorOn = False
            frmDataLogger.SendResetVibrate()
            btnVibrator.Text = "Vibrator Off"
            btnVibrator.BackColor = Color.Red
        End If
    End Sub

    Private Sub btnDribble_Click(sender As Object, e As EventArgs) Handles btnDribble.Click
        If DribbleOn = False Then
            DribbleOn = True
            frmDataLogger.SendDribble()
            btnDribble.Text = "Dribble Gate On"
            btnDribble.BackColor = Color.Green
        Else
            DribbleOn = False
            frmDataLogger.SendResetDribble()
            btnDribble.Text = "Dribble Gate Off"
            btnDribble.BackColor = Color.Red
        End If
    End Sub

    Private Sub btnBagger_Click(sender As Object, e As EventArgs) Handles btnBagger.Click
        If BaggerOn = False Then
            BaggerOn = True
            frmDataLogger.SendBagger()
            btnBagger.Text = "Bagger On"
            btnBagger.BackColor = Color.Green
        Else
            BaggerOn = False
            frmDataLogger.SendResetBagger()
            btnBagger.Text = "Bagger Off"
            btnBagger.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Runs on FormClosing and sends all four resets whatever the flags hold. The flags and
    ''' captions are left unchanged here.
    ''' </summary>
    Private Sub ResetAllToggles(sender As Object, e As EventArgs) Handles Me.FormClosing
        frmDataLogger.SendResetVibrate()
        frmDataLogger.SendResetDump()
        frmDataLogger.SendResetDribble()
        frmDataLogger.SendResetBagger()
    End Sub
End Class
