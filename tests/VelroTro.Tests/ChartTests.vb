''' <summary>Jobs 10 and 14: the chart's options and clearing the chart and table.</summary>
Public Class ChartTests

    ''' <summary>
    ''' The text of the message the program shows when Chart Options is opened while the chart holds
    ''' data; AnswerMessage matches it exactly, or followed by ": " and an error.
    ''' </summary>
    Const Locked = "You must clear chart data in 'File Menu' before updating plotting features."

    <Fact>
    Public Sub OptionsExcludeEachOtherPlotAsSetAndLockWhileTheChartHoldsData()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' The four display modes, in the order the Checked assert below lists them.
            Dim modes = {f.AppendDataToolStripMenuItem, f.ShowLastRunOnlyToolStripMenuItem, f.ShowLast5RunsToolStripMenuItem, f.AlignRunsInTimeToolStripMenuItem}
            app.Run(Sub()
                        f.ChartOptionsToolStripMenuItem.PerformClick()
                        f.ShowLastRunOnlyToolStripMenuItem.PerformClick()
                        f.AlignRunsInTimeToolStripMenuItem.PerformClick()
                        f.AutoZoomOnDribbleToolStripMenuItem.PerformClick()
                    End Sub)
            Assert.True(app.Run(Function() f.ChartOptionsToolStripMenuItem.DropDown.Enabled))
            ' Align in time was clicked after Show last run only, and only it stays checked, so
            ' picking one mode clears the others.
            Assert.Equal({False, False, False, True}, app.Run(Function() modes.Select(Function(m) m.Checked).ToArray()))
            Assert.True(app.Run(Function() f.AutoZoomOnDribbleToolStripMenuItem.Checked))
            ' Zoomed, the weight axis starts at 95% of the bulk cutoff once the weight has passed it.
            app.Run(Sub() f.btnStartJob.PerformClick())
            ' The factory job's bulk cutoff of 8000 shows as 8, so the zoomed minimum is 8 × 0.95
            ' = 7.6; the 1e-6 margin absorbs floating-point error.
            Assert.True(app.Eventually(Function() Val(f.txtSerialRead.Text) > 8 AndAlso Math.Abs(f.chrtDataPlot.ChartAreas(0).AxisY.Minimum - 8 * 0.95) < 0.000001))
            Assert.True(app.Eventually(Function() f.btnStartJob.Text = "Dump" AndAlso f.btnStartJob.Visible, 30))
            ' Aligned, each run starts at time 0 and the axis ends half a second past the last point.
            Dim run = app.Run(Function() f.chrtDataPlot.Series("Run1"))
            Assert.Equal(0, run.Points(0).XValue)
            ' With 6 decimal places of precision, the axis maximum must equal the last X value
            ' plus 0.5.
            Assert.Equal(run.Points.Max(Function(p) p.XValue) + 0.5, app.Run(Function() f.chrtDataPlot.ChartAreas(0).AxisX.Maximum), 6)
            Assert.Equal(0, app.Run(Function() f.chrtDataPlot.Series("Run2").Points(0).XValue))
            ' Click queues the click without waiting, because the locked message is modal and
            ' would block Invoke until answered.
            app.Click(f.ChartOptionsToolStripMenuItem)
            Assert.True(ProgramUnderTest.AnswerMessage(Locked))
            Assert.False(app.Run(Function() f.ChartOptionsToolStripMenuItem.DropDown.Enabled))
            ' Locked, a click leaves auto zoom on.
            app.Run(Sub() f.AutoZoomOnDribbleToolStripMenuItem.PerformClick())
            Assert.True(app.Run(Function() f.AutoZoomOnDribbleToolStripMenuItem.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheTableAndLeavesOneSeriesWithTheBands()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            app.RunJob()
            app.Run(Sub() f.ClearDataToolStripMenuItem.PerformClick())
            ' The grid's new-row placeholder is left out, so an emptied table counts 0.
            Assert.Equal(0, app.Run(Function() f.tableData.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)))
            Dim series = app.Run(Function() f.chrtDataPlot.Series.ToArray())
            Assert.Equal({"Run1"}, series.Select(Function(s) s.Name))
            ' After clearing, one series named Run1 holding a single point is left.
            Assert.Equal(1, series(0).Points.Count)
            Assert.Equal({"Target - 10", "Bulk - 8", "Dribble - 9.5"}, app.Run(Function() f.chrtDataPlot.ChartAreas(0).AxisY.StripLines.Select(Function(b) b.Text).ToArray()))
            ' Once the chart is cleared, the options menu opens again.
            app.Run(Sub() f.ChartOptionsToolStripMenuItem.PerformClick())
            Assert.True(app.Run(Function() f.ChartOptionsToolStripMenuItem.DropDown.Enabled))
        End Using
    End Sub
End Class
