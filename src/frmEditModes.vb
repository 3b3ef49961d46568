Public Class frmEditModes

    ''' <summary>
    ''' Asks the controller for its modes each time the screen opens. The main form's UpdateModes
    ''' sets the controls below when the controller's mode line arrives.
    ''' </summary>
    Private Sub frmEditModes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmDataLogger.RequestModes()
    End Sub

    ''' <summary>
    ''' Sends the eight modes in the order UpdateModes reads them: mode, auto dump, auto tare,
    ''' settle time in hundredths, machine, dribble gate, bagger and sync dump.
    ''' </summary>
    Private Sub btnSendModes_Click(sender As Object, e As EventArgs) Handles btnSendModes.Click
        Dim Modes As Integer() = {If(rdoAutoMode.Checked, 0, 1),
                                  If(rdoAutoDumpOff.Checked, 0, If(rdoAutoDumpOn.Checked, 1, 2)),
                                  If(rdoAutoTareOff.Checked, 0, 1),
                                  CInt(Math.Round(Val(txtSettleTime.Text) * 100)),
                                  If(rdoS4.Checked, 4, If(rdoS5.Checked, 5, If(rdoS6.Checked, 6, 7))),
                                  If(rdoDribGateOff.Checked, 0, 1),
                                  If(rdoBaggerOff.Checked, 0, 1),
                                  If(rdoSyncDumpOff.Checked, 0, If(rdoSyncDumpOn.Checked, 1, 2))}
        frmDataLogger.SendUpdatedModes(String.Join(",", Modes))
    End Sub
End Class
