''' <summary>Jobs 15 and 16: the diagnostics screen and the modes editor.</summary>
Public Class ToolsTests

    <Fact>
    Public Sub DiagnosticsToggleTheOutputsAndResetThemOnClose()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' Opening the diagnostics screen comes before fetching its default instance.
            app.Run(Sub() f.S4DiagnosticsToolStripMenuItem.PerformClick())
            Dim screen = app.Run(Function() Global.VelroTro.My.MyProject.Forms.frmDiagnostics)
            Dim toggles = {screen.btnDump, screen.btnVibrator, screen.btnDribble, screen.btnBagger}
            ' One click on each toggle switches that output on. The lines expected are Z, W, Y and
            ' X, in the same order as the toggles.
            app.Run(Sub() toggles.ToList().ForEach(Sub(b) b.PerformClick()))
            For Each sent In {"< Z", "< W", "< Y", "< X"}
                Assert.True(app.Controller.Heard(sent))
            Next
            ' Green marks an output that is on.
            Assert.True(app.Run(Function() toggles.All(Function(b) b.BackColor = Drawing.Color.Green)))
            ' A second click on Dump switches it off with V and turns it red.
            app.Run(Sub() screen.btnDump.PerformClick())
            Assert.True(app.Controller.Heard("< V"))
            Assert.Equal(Drawing.Color.Red, app.Run(Function() screen.btnDump.BackColor))
            ' Closing the screen switches every output off with O, V, T and Q. V is then expected
            ' twice, since Dump was already switched off once.
            app.Run(Sub() screen.Close())
            For Each sent In {"< O", "< V", "< T", "< Q"}
                Assert.True(app.Controller.Heard(sent, If(sent = "< V", 2, 1)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EditModesShowsTheControllersModesAndSendsTheEdit()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' Opening the editor sends M, asking the controller for its current modes.
            app.Run(Sub() f.EditModesToolStripMenuItem.PerformClick())
            Dim modes = app.Run(Function() Global.VelroTro.My.MyProject.Forms.frmEditModes)
            Assert.True(app.Controller.Heard("< M"))
            ' The settle time 1.5 and the checked buttons are filled from the controller's reply.
            Assert.True(app.Eventually(Function() modes.txtSettleTime.Text = "1.5"))
            Assert.True(app.Run(Function() modes.rdoAutoMode.Checked AndAlso modes.rdoAutoDumpOff.Checked AndAlso modes.rdoAutoTareOn.Checked AndAlso modes.rdoS5.Checked AndAlso
                                           modes.rdoDribGateOn.Checked AndAlso modes.rdoBaggerOff.Checked AndAlso modes.rdoSyncDumpNA.Checked))
            app.Run(Sub()
                        modes.rdoUserMode.Checked = True
                        modes.rdoAutoDumpOn.Checked = True
                        modes.txtSettleTime.Text = "2.25"
                        modes.rdoS7.Checked = True
                        modes.rdoBaggerOn.Checked = True
                        modes.rdoSyncDumpOff.Checked = True
                        modes.btnSendModes.PerformClick()
                        modes.Close()
                    End Sub)
            ' The edit goes out as one N line. The settle time 2.25 is sent a hundredfold as 225,
            ' and S7 as 7.
            Assert.True(app.Controller.Heard("< N,1,1,1,225,7,1,1,0"))
            ' Opened again, the screen asks again and shows the edited modes.
            app.Run(Sub() f.EditModesToolStripMenuItem.PerformClick())
            ' Fetched again because the closed form's default instance is replaced by a new one.
            modes = app.Run(Function() Global.VelroTro.My.MyProject.Forms.frmEditModes)
            Assert.True(app.Controller.Heard("< M", 2))
            ' The reopened screen asks again and shows the edited modes as the controller returns
            ' them.
            Assert.True(app.Eventually(Function() modes.txtSettleTime.Text = "2.25"))
            Assert.True(app.Run(Function() modes.rdoUserMode.Checked AndAlso modes.rdoAutoDumpOn.Checked AndAlso modes.rdoS7.Checked AndAlso
                                           modes.rdoBaggerOn.Checked AndAlso modes.rdoSyncDumpOff.Checked AndAlso Not modes.rdoAutoMode.Checked))
        End Using
    End Sub
End Class
