' Plots live weight readings on a chart and handles the job buttons, form load and close, and
' table export for the data logger form. UpdatePlot appends one point per call to the series named
' by SeriesName. CreateNewSeries sets that name and adds the run's starting point. InitializePlot
' calls ChartSetup, which styles the chart and then calls CreateNewSeries, so styling is always in
' place before the first series exists. AddStriplinesToChart draws the target, bulk and dribble
' lines and resets MaximumWeight from the target. The buttons write single-letter commands to
' ControllerPort and update IsWeighing, IsPaused and Stopwatch, which the rest of the class
' shares.
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmDataLogger
    Inherits System.Windows.Forms.Form

    Private Sub UpdatePlot()
        Try
            ' Weight above FakeDribble uses ScaleFactorHigh, and at or below it uses
            ' ScaleFactorLow. The plotted Y value is Weight times ScaleFactor, but the Y-axis
            ' maximum below is taken from the raw Weight.
            If Weight > FakeDribble Then
                ScaleFactor = ScaleFactorHigh
            Else
                ScaleFactor = ScaleFactorLow
            End If
            ' Only the first set flag in the order append, last five, last run, align is used. If
            ' none of them is set, no point is added.
            If AppendChartFlag = True Then


                If Weight > MaximumWeight Then
                    ' This adds 5% headroom and rounds up to the next 0.1. For example, Weight
                    ' 12.34 gives 12.957, then 129.57 after dividing by 0.1, ceiling 130, and a
                    ' maximum of about 13.0. MaximumWeight only grows here.
                    MaximumWeight = (Math.Ceiling((Weight * 1.05) / 0.1)) * 0.1
                End If
                chrtDataPlot.ChartAreas(0).AxisY.Maximum = MaximumWeight

                ' Once the weight passes the bulk cutoff, the Y minimum rises to 95% of that
                ' cutoff so the fine-fill part fills the view. For example, a cutoff of 8 gives a
                ' minimum of 7.6. Val returns 0 for non-numeric text, which gives a minimum of 0.
                If AutoZoomFlag = True Then
                    If Weight > Val(txtBulkCutoffWeight.Text) Then
                        chrtDataPlot.ChartAreas(0).AxisY.Minimum = Val(txtBulkCutoffWeight.Text) * 0.95
                    End If
                End If

                ' The X coordinate is shifted by NextSeriesStartTime so each run is drawn after
                ' the earlier ones. The X maximum only grows to keep every point in view.
                If NextSeriesStartTime + RunTime > MaxRunTime Then
                    MaxRunTime = NextSeriesStartTime + RunTime
                End If

                chrtDataPlot.ChartAreas(0).AxisX.Maximum = MaxRunTime

                chrtDataPlot.Series(SeriesName).Points.AddXY(NextSeriesStartTime + RunTime, Weight * ScaleFactor)


            ElseIf ShowLastFiveFlag = True Then
                If Weight > MaximumWeight Then
                    MaximumWeight = (Math.Ceiling((Weight * 1.05) / 0.1)) * 0.1
                End If
                chrtDataPlot.ChartAreas(0).AxisY.Maximum = MaximumWeight

                If AutoZoomFlag = True Then
                    If Weight > Val(txtBulkCutoffWeight.Text) Then
                        chrtDataPlot.ChartAreas(0).AxisY.Minimum = Val(txtBulkCutoffWeight.Text) * 0.95
                    End If
                End If

                ' The axis handling matches the append branch. The X start for this mode is also
                ' set in CreateNewSeries.
                If NextSeriesStartTime + RunTime > MaxRunTime Then
                    MaxRunTime = NextSeriesStartTime + RunTime
                End If

                chrtDataPlot.ChartAreas(0).AxisX.Maximum = MaxRunTime

                chrtDataPlot.Series(SeriesName).Points.AddXY(NextSeriesStartTime + RunTime, Weight * ScaleFactor)

            ElseIf ShowLastRunFlag = True Then

                If Weight > MaximumWeight Then
                    MaximumWeight = (Math.Ceiling((Weight * 1.05) / 0.1)) * 0.1
                End If
                chrtDataPlot.ChartAreas(0).AxisY.Maximum = MaximumWeight

                If AutoZoomFlag = True Then
                    If Weight > Val(txtBulkCutoffWeight.Text) Then
                        chrtDataPlot.ChartAreas(0).AxisY.Minimum = Val(txtBulkCutoffWeight.Text) * 0.95
                    End If
                End If

                ' In this mode X is TotalRunTime plus RunTime, with a 0.5 s margin past the latest
                ' point.
                If RunTime + TotalRunTime + 0.5 > MaxRunTime Then
                    MaxRunTime = RunTime + TotalRunTime + 0.5
                End If

                chrtDataPlot.ChartAreas(0).AxisX.Maximum = MaxRunTime

                chrtDataPlot.Series(SeriesName).Points.AddXY(TotalRunTime + RunTime, Weight * ScaleFactor)

            ElseIf AlignTimeFlag = True Then

                If Weight > MaximumWeight Then
                    MaximumWeight = (Math.Ceiling((Weight * 1.05) / 0.1)) * 0.1
                End If
                chrtDataPlot.ChartAreas(0).AxisY.Maximum = MaximumWeight

                If AutoZoomFlag = True Then
                    If Weight > Val(txtBulkCutoffWeight.Text) Then
                        chrtDataPlot.ChartAreas(0).AxisY.Minimum = Val(txtBulkCutoffWeight.Text) * 0.95
                    End If
                End If

                ' Each run starts at X = 0, so runs drawn in this mode overlay one another. The
                ' 0.5 s margin keeps the newest point off the right edge.
                If RunTime + 0.5 > MaxRunTime Then
                    MaxRunTime = RunTime + 0.5
                End If

                chrtDataPlot.ChartAreas(0).AxisX.Maximum = MaxRunTime

                chrtDataPlot.Series(SeriesName).Points.AddXY(RunTime, Weight * ScaleFactor)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub InitializePlot()
        Try

            ' Titles.Add returns the new Title, and the With block styles it for the black chart
            ' background.
            With chrtDataPlot.Titles.Add("Weight vs. Time")
                .ForeColor = Color.White
                .Font = New Font(Font.Name, 12, FontStyle.Regular)
            End With

            ' ChartSetup also creates the first series, so a plot exists before any data arrives.
            ChartSetup()
        Catch ex As Exception

        End Try
    End Sub


    Public Sub AddStriplinesToChart()
        Try
            ' Existing lines are cleared first so that calling this again after the weights change
            ' doesn't stack duplicate lines.
            chrtDataPlot.ChartAreas(0).AxisY.StripLines.Clear()

            Dim TargetLine As New StripLine
            Dim DribbleLine As New StripLine
            Dim BulkLine As New StripLine

            ' An Interval of 0 draws a single strip at IntervalOffset instead of a repeating band.
            ' A width of target/400 keeps the line thickness proportional to the Y scale, so a
            ' target of 20 gives a strip 0.05 wide.
            TargetLine.Interval = 0
            TargetLine.IntervalOffset = Val(txtTargetWeight.Text)
            TargetLine.StripWidth = Val(txtTargetWeight.Text) / 400
            TargetLine.Text = "Target - " & txtTargetWeight.Text
            TargetLine.TextAlignment = StringAlignment.Near
            TargetLine.TextLineAlignment = StringAlignment.Far
            TargetLine.Font = New Font(Font.Name, 12, FontStyle.Regular)
            TargetLine.BackColor = Color.Red
            TargetLine.ForeColor = Color.White


            chrtDataPlot.ChartAreas(0).AxisY.StripLines.Add(TargetLine)

            BulkLine.Interval = 0
            ' The bulk and dribble lines are placed at FakeBulk and FakeDribble, while their
            ' labels show the text box values. The two can therefore differ.
            BulkLine.IntervalOffset = Val(FakeBulk)
            BulkLine.StripWidth = Val(txtTargetWeight.Text) / 400
            BulkLine.Text = "Bulk - " & txtBulkCutoffWeight.Text
            BulkLine.TextAlignment = StringAlignment.Near
            BulkLine.Font = New Font(Font.Name, 12, FontStyle.Regular)
            BulkLine.ForeColor = Color.White
            BulkLine.BackColor = Color.Green
            chrtDataPlot.ChartAreas(0).AxisY.StripLines.Add(BulkLine)

            DribbleLine.Interval = 0
            DribbleLine.IntervalOffset = Val(FakeDribble)
            DribbleLine.StripWidth = Val(txtTargetWeight.Text) / 400
            DribbleLine.BackColor = Color.Yellow
            DribbleLine.ForeColor = Color.White
            DribbleLine.TextAlignment = StringAlignment.Near
            DribbleLine.Font = New Font(Font.Name, 12, FontStyle.Regular)


            chrtDataPlot.ChartAreas(0).AxisY.StripLines.Add(DribbleLine)
            ' StripLine is a reference type, so setting the text after Add still changes the line
            ' that is already in the collection.
            DribbleLine.Text = "Dribble - " & txtDribbleCutoffWeight.Text
            ' MaximumWeight is restarted from the target with the same 5% round-up used in
            ' UpdatePlot. For example, a target of 10 gives 10.5. Later readings can only raise
            ' it.
            MaximumWeight = Math.Ceiling((Val(txtTargetWeight.Text) * 1.05) / 0.1) * 0.1
            chrtDataPlot.ChartAreas(0).AxisY.Maximum = MaximumWeight
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ChartSetup()
        Try

            ' These placeholder 0 to 1 ranges hold until UpdatePlot or CreateNewSeries widen them.
            chrtDataPlot.ChartAreas(0).AxisX.Minimum = 0
            chrtDataPlot.ChartAreas(0).AxisX.Maximum = 1


            chrtDataPlot.ChartAreas(0).BackColor = Color.Black

            'Chart axis settings

            chrtDataPlot.ChartAreas(0).AxisX.LineColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisY.LineColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisY2.LineColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisY.TitleForeColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisX.TitleForeColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisX.TitleForeColor = Color.White

            chrtDataPlot.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.White
            chrtDataPlot.ChartAreas(0).AxisY.MinorGrid.LineColor = Color.White

            'Remove gridlines from the x axis
            chrtDataPlot.ChartAreas(0).AxisX.MajorGrid.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
            ' Axis ticks and labels are hidden, so the strip line labels are the only value
            ' markers on the chart.
            chrtDataPlot.ChartAreas(0).AxisX.LabelStyle.Enabled = False

            'Remove gridlines from the Y axis
            chrtDataPlot.ChartAreas(0).AxisY.MajorGrid.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisY.MinorGrid.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
            chrtDataPlot.ChartAreas(0).AxisY.LabelStyle.Enabled = False

            chrtDataPlot.ChartAreas(0).AxisX.Title = "Time (s)"
            chrtDataPlot.ChartAreas(0).AxisY.Minimum = 0
            chrtDataPlot.ChartAreas(0).AxisY.Maximum = 1

            chrtDataPlot.ChartAreas(0).AxisY.Title = "Weight"

            chrtDataPlot.ChartAreas(0).AxisY.TitleFont = New Font(Font.Name, 12, FontStyle.Regular)
            chrtDataPlot.ChartAreas(0).AxisX.TitleFont = New Font(Font.Name, 12, FontStyle.Regular)

            ' The series is created last so that it starts on a fully styled chart area.
            CreateNewSeries()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub CreateNewSeries()
        Try
            ' The name is based on the next job number, so JobNumber 0 gives "Run1". UpdatePlot
            ' finds this series through SeriesName.
            SeriesName = "Run" & Convert.ToString(JobNumber + 1)
            DataSeries = chrtDataPlot.Series.Add(SeriesName)
            DataSeries.Name = SeriesName

            ' The seed point at zero weight makes the line rise from the baseline at the run's
            ' start time. In align mode that start time is 0.
            If AppendChartFlag = True Or ShowLastRunFlag = True Or ShowLastFiveFlag = True Then
                DataSeries.Points.AddXY(NextSeriesStartTime, 0)

            ElseIf AlignTimeFlag = True Then
                DataSeries.Points.AddXY(0, 0)
            End If

            DataSeries.ChartType = DataVisualization.Charting.SeriesChartType.Line
            chrtDataPlot.Series(SeriesName).BorderWidth = 3

            If ShowLastFiveFlag = True Or AppendChartFlag = True Then
                ' Moving the X minimum to the new run's start scrolls the view to the current run.
                chrtDataPlot.ChartAreas(0).AxisX.Minimum = NextSeriesStartTime
            End If
            If ShowLastFiveFlag = True Then ShowLastFiveSetup()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub DeleteAllSeries()
        Try
            ' Series are removed by index from the highest down, so the remaining indices don't
            ' shift during the loop. This relies on there being JobNumber + 1 series. When index 0
            ' is removed, the job count restarts and a fresh "Run1" series is created.
            For sf = JobNumber To 0 Step -1
                chrtDataPlot.Series.RemoveAt(sf)

                If (sf = 0) Then
                    JobNumber = 0
                    CreateNewSeries()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnStartJob_Click(sender As Object, e As EventArgs) Handles btnStartJob.Click
        Try

            ' A button reading "Dump" is relabelled "Start" before the command is sent, so the
            ' check below hides the button in both cases.
            If btnStartJob.Text.Equals("Dump") Then btnStartJob.Text = "Start"
            ControllerPort.WriteLine("S")

            If btnStartJob.Text.Equals("Start") Then btnStartJob.Hide()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPauseJob_Click(sender As Object, e As EventArgs) Handles btnPauseJob.Click
        Try
            ' The same "P" command is sent for both pause and resume. It is sent before the local
            ' state flips, so a failed write changes neither.
            ControllerPort.WriteLine("P")
            ' When not weighing, this click resumes the job. The Stopwatch continues from its
            ' accumulated time, and the button then offers Pause.
            If IsWeighing = False Then
                IsPaused = False
                IsWeighing = True
                Stopwatch.Start()
                btnPauseJob.Text = "Pause"
            ElseIf IsWeighing = True Then
                IsPaused = True
                Stopwatch.Stop()
                IsWeighing = False
                btnPauseJob.Text = "Resume"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAbortJob_Click(sender As Object, e As EventArgs) Handles btnAbortJob.Click
        Try
            ' The local weighing flag is cleared before the write, so weighing stops locally even
            ' if sending the command throws. The Start button is then restored for the next job.
            IsWeighing = False
            ControllerPort.WriteLine("A")
            btnStartJob.Show()
            btnStartJob.Text = "Start"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DeleteTableData()
        Try
            tableData.Rows.Clear()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmDataLogger_Closing(sender As Object, e As EventArgs) Handles Me.FormClosing
        Try
            ' The handler is detached before the port closes, so no DataReceived callback runs
            ' against a closing form.
            RemoveHandler ControllerPort.DataReceived, AddressOf DataReceivedHandler
            ControllerPort.Close()
        Catch
        End Try
    End Sub


    Private Sub frmDataLogger_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Try
                ' The year and month folders are created one level at a time. The log file gets
                ' its header row only when it doesn't exist yet, so an existing log is never
                ' overwritten.
                If Not System.IO.Directory.Exists("C:\RenteRen\AutoSave") Then
                    System.IO.Directory.CreateDirectory("C:\RenteRen\AutoSave")
                End If

                If Not System.IO.Directory.Exists("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy")) Then
                    System.IO.Directory.CreateDirectory("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy"))
                End If

                If Not System.IO.Directory.Exists("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy") & "\" & Format(DateTime.Now, "MMM")) Then
                    System.IO.Directory.CreateDirectory("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy") & "\" & Format(DateTime.Now, "MMM"))
                End If

                If Not My.Computer.FileSystem.FileExists("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy") & "\" & Format(DateTime.Now, "MMM") & "\" & Format(DateTime.Now, "M") & ".csv") Then
                    Dim LogFile As System.IO.StreamWriter

                    LogFile = My.Computer.FileSystem.OpenTextFileWriter("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy") & "\" & Format(DateTime.Now, "MMM") & "\" & Format(DateTime.Now, "M") & ".csv", False)

                    LogFile.WriteLine("Job Number, Final Weight, Run Time(s), Time Stamp")

                    LogFile.Close()

                End If
            Catch ex As Exception
                MsgBox("The AutoSave file could not be created: " & ex.Message)
            End Try

            ' As a background thread, the connection check doesn't keep the process alive after
            ' the form closes.
            ConnectionCheckThread.Start()
            ConnectionCheckThread.IsBackground = True

            ' A folder or file error is reported above and doesn't skip the thread start, the
            ' connection or the chart setup.
            ConnectToController()
            InitializePlot()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnRetry_Click(sender As Object, e As EventArgs) Handles btnRetry.Click
        Try
            ConnectToController()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other Async methods, exceptions from UpdateJobValues reach the caller.
    ''' </summary>
    Public Sub AsyncUpdateJobValues()
        UpdateJobValues()
    End Sub

    Public Sub AsyncUpdateLogValues()
        ' Any exception from UpdateLogValues is discarded here, and the same holds for UpdateModes
        ' below.
        Try
            UpdateLogValues()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub AsyncUpdateModes()
        Try
            UpdateModes()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub SaveTableData()
        Try
            ' Each header and cell is followed by a comma, and each row ends with CR LF. For
            ' example, headers A and B give "A,B,", and a row holding "1,5" and an empty cell
            ' gives "1;5,,".
            Dim strTableText As String = String.Empty
            For Each column As DataGridViewColumn In tableData.Columns
                strTableText = strTableText & column.HeaderText & ","
            Next
            strTableText = strTableText & vbCr & vbLf

            For Each row As DataGridViewRow In tableData.Rows
                For Each cell As DataGridViewCell In row.Cells
                    ' Commas in values become semicolons so a cell can't split into two columns.
                    ' An empty cell still gets its separator, so later cells keep their columns.
                    If Not cell.Value Is Nothing Then strTableText = strTableText & cell.Value.ToString.Replace(",", ";")
                    strTableText = strTableText & ","
                Next
                strTableText = strTableText & vbCr & vbLf
            Next
            ' The dialog opens in the saved tables folder, which is created here so the dialog can
            ' start there on first use.
            If Not System.IO.Directory.Exists("C:\RenteRen\SavedTables") Then
                System.IO.Directory.CreateDirectory("C:\RenteRen\SavedTables")
            End If

            SaveFileDialog1.InitialDirectory = "C:\RenteRen\SavedTables"

            SaveFileDialog1.Filter = "CSV Files (*.csv*)|*.csv"

            ' The file is written only when the user confirms the dialog. Cancelling discards the
            ' built text.
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                System.IO.File.WriteAllText(SaveFileDialog1.FileName, strTableText)
                tableData.ClearSelection()
            End If
        Catch ex As Exception
            MsgBox("The table could not be saved: " & ex.Message)
        End Try
    End Sub

End Class
