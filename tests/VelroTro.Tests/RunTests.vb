Imports System.IO

''' <summary>Jobs 4 to 7: the controller's job and status lines, and a run from Start to Dump.</summary>
Public Class RunTests

    <Fact>
    Public Sub AJobLineFillsTheBoxesAndMovesTheBands()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' Waits for the factory job and a visible dribble delay box, so any later hiding comes
            ' from the edit.
            Assert.True(app.Eventually(Function() f.txtTargetWeight.Text = "10" AndAlso f.txtDribbleDelay.Visible))
            app.Run(Sub()
                        f.txtBulkCutoffWeight.Text = "11.25"
                        f.txtBulkMotorSpeed.Text = "75"
                        f.txtTargetWeight.Text = "15"
                        f.txtDropOpen.Text = "2.5"
                        f.txtDribbleDelay.Text = "0"
                        ' Update sends the edited job. The boxes are then refilled from the job
                        ' line that comes back.
                        f.btnUpdate.PerformClick()
                    End Sub)
            ' A dribble delay of 0 comes back with field 13 at 0, which hides the box and its label.
            Assert.True(app.Eventually(Function() Not f.txtDribbleDelay.Visible AndAlso Not f.Label14.Visible))
            ' Edited values return unchanged in display form, for example 11.25 rather than 11250.
            Assert.Equal({"11.25", "75", "15", "2.5"}, app.Run(Function() {f.txtBulkCutoffWeight.Text, f.txtBulkMotorSpeed.Text, f.txtTargetWeight.Text, f.txtDropOpen.Text}))
            Dim bands = app.Run(Function() f.chrtDataPlot.ChartAreas(0).AxisY.StripLines.ToArray())
            ' Three strip lines, in the order target, bulk, dribble. The dribble label keeps the
            ' unedited 9.5.
            Assert.Equal({"Target - 15", "Bulk - 11.25", "Dribble - 9.5"}, bands.Select(Function(b) b.Text))
            Assert.Equal(15, bands(0).IntervalOffset)
            ' The dribble band sits at 0.85 of the target: 15 × 0.85 = 12.75.
            Assert.Equal(15 * 0.85, bands(2).IntervalOffset)
            ' The axis top is 5% above target, rounded up to a tenth: 15 × 1.05 = 15.75, ceiling
            ' of 157.5 is 158, giving 15.8. The same expression is used so rounding error matches.
            Assert.Equal(Math.Ceiling(15 * 1.05 / 0.1) * 0.1, app.Run(Function() f.chrtDataPlot.ChartAreas(0).AxisY.Maximum))
        End Using
    End Sub

    <Fact>
    Public Sub StatusLinesShowTheFillAsItRuns()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' Starts only from idle: the factory job is shown, Save Job is visible and Tools is
            ' enabled.
            Assert.True(app.Eventually(Function() f.txtTargetWeight.Text = "10" AndAlso f.btnSaveJob.Visible AndAlso f.ToolsToolStripMenuItem.Enabled))
            app.Run(Sub() f.btnStartJob.PerformClick())
            ' Job editing and the Tools menu are offered only while idle.
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Bulk" AndAlso f.boxRabbit.Visible AndAlso f.txtMotorSpeed.Text = "90" AndAlso
                                                  Not f.btnSaveJob.Visible AndAlso Not f.btnLoadJob.Visible AndAlso Not f.btnUpdate.Visible AndAlso Not f.ToolsToolStripMenuItem.Enabled))
            ' Stages must arrive in the order Bulk, Dribble, Evaluating, Job Stopped, and each
            ' stage's icon hides the previous one.
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Dribble" AndAlso f.boxTurtle.Visible AndAlso Not f.boxRabbit.Visible))
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Evaluating" AndAlso f.boxEval.Visible AndAlso Not f.boxTurtle.Visible))
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Job Stopped" AndAlso f.btnSaveJob.Visible AndAlso f.ToolsToolStripMenuItem.Enabled))
            ' The fill ends at the target, 10, below the final check high of 10.2.
            Assert.Equal("10", app.Run(Function() f.txtSerialRead.Text))
            ' A final weight inside the check band shows the target icon, not the overweight one.
            Assert.True(app.Run(Function() f.boxTarget.Visible AndAlso Not f.boxOverweight.Visible AndAlso Not f.boxEval.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub ARunIsPlottedLoggedAndDumped()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' RunJob carries one whole job through to its end before the table is read.
            app.RunJob()
            Dim row = app.Run(Function() f.tableData.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray())
            ' The row holds the run number, the final weight and, third, the value the plot labels
            ' as the run's time.
            Assert.Equal(1, row(0))
            Assert.Equal(10.0, row(1))
            Assert.InRange(CDbl(row(2)), 3.0, 15.0)
            Dim today = "C:\RenteRen\AutoSave\" & Format(Now, "yyyy") & "\" & Format(Now, "MMM") & "\" & Format(Now, "M") & ".csv"
            ' Each run is appended to the day's file as the row's values joined by commas.
            Assert.Equal(String.Join(",", row), File.ReadAllLines(today).Last())
            ' The run's series rose from zero to the final weight, and its last point shows the run time.
            Dim run = app.Run(Function() f.chrtDataPlot.Series("Run1"))
            Assert.True(run.Points.Count > 10)
            Assert.Equal(0, run.Points(0).YValues(0))
            Assert.Equal(CStr(row(2)), run.Points.Last().Label)
            ' After a run a new empty series, Run2, is already added for the next run.
            Assert.Equal("Run2", app.Run(Function() f.chrtDataPlot.Series.Last().Name))
            ' After a run the Start button acts as Dump and sends S a second time.
            app.Run(Sub() f.btnStartJob.PerformClick())
            Assert.True(app.Controller.Heard("< S", 2))
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Dump"))
            ' Dumping empties the scale back to 0 and restores the Start button.
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Job Stopped" AndAlso f.txtSerialRead.Text = "0" AndAlso f.btnStartJob.Visible))
            Assert.Equal("Start", app.Run(Function() f.btnStartJob.Text))
            ' A run that the day's file can't take, here held open by another program, is reported.
            Using held As New FileStream(today, FileMode.Open, FileAccess.Read, FileShare.None)
                app.Run(Sub() f.btnStartJob.PerformClick())
                ' A whole fill can take longer, so the wait is raised to 30.
                Assert.True(app.Eventually(Function() f.txtStatus.Text = "Evaluating", 30))
                ' AnswerMessage dismisses the message box with this text, showing the failure was
                ' reported rather than thrown.
                Assert.True(ProgramUnderTest.AnswerMessage("The run could not be saved to the AutoSave file"))
            End Using
            ' The failed save still leaves the button ready to dump.
            Assert.True(app.Eventually(Function() f.btnStartJob.Text = "Dump"))
        End Using
    End Sub

    <Fact>
    Public Sub PauseHoldsTheRunAndAbortStopsIt()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            app.Run(Sub() f.btnStartJob.PerformClick())
            ' Waits until the fill is under way before pausing.
            Assert.True(app.Eventually(Function() Val(f.txtSerialRead.Text) > 2))
            app.Run(Sub() f.btnPauseJob.PerformClick())
            Assert.True(app.Controller.Heard("< P"))
            Assert.Equal("Resume", app.Run(Function() f.btnPauseJob.Text))
            ' A status line sent before the pause may still be on its way.
            Threading.Thread.Sleep(500)
            Dim held = app.Run(Function() f.txtSerialRead.Text)
            Threading.Thread.Sleep(1000)
            ' An unchanged weight over a second shows status lines are no longer applied while
            ' paused.
            Assert.Equal(held, app.Run(Function() f.txtSerialRead.Text))
            app.Run(Sub() f.btnPauseJob.PerformClick())
            ' The same button and the same P line both pause and resume.
            Assert.True(app.Controller.Heard("< P", 2))
            Assert.Equal("Pause", app.Run(Function() f.btnPauseJob.Text))
            ' The weight moves again once resumed.
            Assert.True(app.Eventually(Function() f.txtSerialRead.Text <> held))
            app.Run(Sub() f.btnAbortJob.PerformClick())
            Assert.True(app.Controller.Heard("< A"))
            Assert.True(app.Eventually(Function() f.txtStatus.Text = "Job Stopped" AndAlso f.btnStartJob.Visible))
            Assert.Equal("Start", app.Run(Function() f.btnStartJob.Text))
            ' An aborted run adds no row to the table. The new-row placeholder is excluded from
            ' the count.
            Assert.Equal(0, app.Run(Function() f.tableData.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)))
        End Using
    End Sub
End Class
