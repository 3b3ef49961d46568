' Finds the controller on a serial port, splits each comma-separated line it sends and turns the
' fields into form values, chart runs and saved results. ConnectToController keeps the first port
' that answers and hooks DataReceivedHandler, which checks the first field and hands the array to
' a job, log or mode method started asynchronously. UpdateJobValues and UpdateLogValues run their
' work on the UI thread; UpdateLogValues then calls UpdateData, which uses the status code to
' decide when a run starts and stops. When a run stops it is timed, added to the table and a CSV
' file, and labelled on the chart before a new series begins. BusyFlag and the Updating flags are
' shared, and while they are set incoming lines are not read.
Imports System.IO
Imports System.IO.Ports
Partial Public Class frmDataLogger
    Inherits System.Windows.Forms.Form

#Region "Connection"
    Private Sub ConnectToController()

        ' If no serial ports exist the loop never runs and the status text is left unchanged; if
        ' every port fails, the last failure message stays and Retry is left enabled.
        For Each sp As String In My.Computer.Ports.SerialPortNames
            'Cycle through the serial ports:
            Try
                ' A port that returns any line within the 3 second timeout is taken, whatever the
                ' text. A port that fails to open or stays silent throws, and the loop closes it and
                ' moves on to the next port.
                ControllerPort = My.Computer.Ports.OpenSerialPort(sp)
                ControllerPort.ReadTimeout = 3000
                ReturnString = ControllerPort.ReadLine()
                If (ReturnString.Contains("LM")) Then
                    txtStatusStrip.Text = "Controller Found on Port " & sp & "."
                    btnRetry.Enabled = False
                    grpControllerCommands.Visible = True
                    ' The handler is attached only after the probe ReadLine, so the handler does
                    ' not consume the probe line; "R" is written afterwards.
                    AddHandler ControllerPort.DataReceived, AddressOf DataReceivedHandler
                    ControllerPort.WriteLine("R")
                    Disconnected = False
                    ' Leaving here stops the scan with the port still open and held in
                    ' ControllerPort.
                    Exit Sub

                Else
                    btnRetry.Enabled = False
                    grpControllerCommands.Visible = True
                    AddHandler ControllerPort.DataReceived, AddressOf DataReceivedHandler
                    txtStatusStrip.Text = "Controller Found on Port " & sp & "."
                    ControllerPort.WriteLine("R")
                    Disconnected = False
                    Exit Sub

                End If

            Catch
                ' Closing the failed port before the next pass keeps at most one probe port open
                ' at a time.
                If ControllerPort IsNot Nothing Then ControllerPort.Close()
                btnRetry.Enabled = True
                txtStatusStrip.Text = "Controller Not Found.... Please verify your controller is 'ON'."
            End Try

        Next
    End Sub
#End Region
#Region "Serial Data Handler"
    Private Sub DataReceivedHandler(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try

            ' While an update holds BusyFlag, the line is not read and stays in the port's buffer.
            If (BusyFlag = False) Then
                Dim sp As SerialPort = CType(sender, SerialPort)
                Dim indata As String = sp.ReadLine()
                Console.WriteLine(indata)

                ' Fields are indexed by position: field 0 is the command, and the updaters read
                ' from index 1 on.
                SerialData = indata.Split(",")
                Dim Command = SerialData(0)


                ' A string passed to Char.IsLetter is converted to its first character. Command
                ' already holds the original text, so replacing field 0 does not change the
                ' dispatch below.
                If Char.IsLetter(SerialData(0)) Then
                    SerialData(0) = CMD_HOLD
                End If

                If (Command = CMD_SEND_JOB) Then
                    'Async call to update Job
                    JobSerialData = SerialData
                    Dim JobUpdate As New MethodInvoker(AddressOf AsyncUpdateJobValues)
                    ' The delegate's BeginInvoke runs the method on a thread-pool thread, so this
                    ' handler returns without waiting for the update.
                    JobUpdate.BeginInvoke(Nothing, Nothing)
                ElseIf (Command = CMD_SEND_LOG) Then
                    'Async call to update Log (Pass back Serial Data and BegIN Invoke This)
                    LogSerialData = SerialData
                    Dim LogUpdate As New MethodInvoker(AddressOf AsyncUpdateLogValues)
                    LogUpdate.BeginInvoke(Nothing, Nothing)

                ElseIf (Command = CMD_SEND_MODES) Then
                    'Async call to update Modes (Pass back Serial Data and BegIN Invoke This)
                    ModeSerialData = SerialData
                    Dim ModeUpdate As New MethodInvoker(AddressOf AsyncUpdateModes)
                    ModeUpdate.BeginInvoke(Nothing, Nothing)

                End If
                ' Only this shared reference is cleared; the array stays reachable through
                ' whichever of JobSerialData, LogSerialData or ModeSerialData received it.
                SerialData = Nothing

            End If


        Catch ex As Exception

            ' A ReadLine timeout, a short line or any other failure lands here, and the flag is
            ' cleared so later lines are read again.
            BusyFlag = False
        End Try

    End Sub

#End Region
#Region "Updating Values"
    Sub UpdateJobValues()
        Try

            If Me.InvokeRequired Then
                ' Invoke is synchronous, so the call waits while the same method runs again on the
                ' UI thread, where InvokeRequired is False.
                Me.Invoke(New MethodInvoker(AddressOf Me.UpdateJobValues))
            Else
                ' UpdatingJob stops a second pass from starting while one is already filling the
                ' boxes. A non-numeric field makes the string division throw, which the Catch
                ' handles by clearing both flags.
                If Not String.IsNullOrEmpty(JobSerialData(1)) And Not UpdatingJob Then
                    UpdatingJob = True
                    BusyFlag = True
                    ' Weights arrive in thousandths, so a field of 12500 is shown as 12.5; times
                    ' arrive in tenths, so 35 in field 10 becomes 3.5.
                    txtBulkCutoffWeight.Text = JobSerialData(3) / 1000
                    txtBulkMotorSpeed.Text = Math.Round(JobSerialData(4) / PERCENT_MAX_MOTOR_SPEED_BULK)
                    txtDribbleCutoffWeight.Text = JobSerialData(5) / 1000
                    txtDribbleMotorSpeed.Text = Math.Round(JobSerialData(6) / PERCENT_MAX_MOTOR_SPEED_BULK)
                    txtTargetWeight.Text = JobSerialData(7) / 1000
                    txtCheckHi.Text = JobSerialData(8) / 1000
                    txtCheckLo.Text = JobSerialData(9) / 1000
                    txtDropOpen.Text = JobSerialData(10) / 10
                    txtDropClosed.Text = JobSerialData(11) / 10
                    txtDribbleDelay.Text = JobSerialData(12) / 10


                    ' A zero in field 13 hides the dribble delay box and its label.
                    If (JobSerialData(13) = 0) Then
                        txtDribbleDelay.Hide()
                        Label14.Hide()
                    Else
                        txtDribbleDelay.Show()
                        Label14.Show()
                    End If


                    'These two lines are exactly what is on the controller
                    FakeDribble = Val(txtTargetWeight.Text) * 0.85
                    ' For example, with a target of 10, bulk cutoff 6 and dribble cutoff 9:
                    ' FakeDribble = 8.5, FakeBulk = 8.5 × 6 / 9 ≈ 5.67, and ScaleFactorLow = 8.5 /
                    ' 9 ≈ 0.94.
                    FakeBulk = FakeDribble * Val(txtBulkCutoffWeight.Text) / Val(txtDribbleCutoffWeight.Text)
                    ScaleFactorLow = FakeDribble / (Val(txtDribbleCutoffWeight.Text))
                    ScaleFactorHigh = 1

                    ' Runs after the job boxes are filled so the chart's strip lines use the new
                    ' cutoffs and target.
                    AddStriplinesToChart()

                    UpdatingJob = False
                    BusyFlag = False
                End If


            End If
        Catch ex As Exception
            UpdatingJob = False
            BusyFlag = False
        End Try
    End Sub
    Sub UpdateLogValues()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf Me.UpdateLogValues))
            Else

                If Not String.IsNullOrEmpty(LogSerialData(1)) And Not UpdatingLog Then
                    BusyFlag = True

                    UpdatingLog = True

                    'Status string
                    Status = LogSerialData(1)
                    ' The text chosen here is read again below to show or hide the Bump and
                    ' Evaluating images, so the two sets of strings must stay the same.
                    Select Case Status
                        Case DONE, H001, H002, H003, H004
                            txtStatus.Text = "Job Stopped"
                        Case DUMP1, DUMP2
                            txtStatus.Text = "Dump"
                        Case RUN_PREP, INIT_MOTOR_ON, BULK
                            txtStatus.Text = "Bulk"
                        Case DRIBBLE_DELAY, DRIBBLE
                            txtStatus.Text = "Dribble"
                        Case EVAL
                            txtStatus.Text = "Evaluating"
                        Case EVAL_BUMP
                            txtStatus.Text = "Bump"
                        Case MANUAL_DUMP1, MANUAL_DUMP2
                            txtStatus.Text = "Manual Dump"
                        Case Else
                            txtStatus.Text = "Other"
                    End Select
                    Weight = LogSerialData(3) / 1000

                    'Weight box
                    txtSerialRead.Text = LogSerialData(3) / 1000


                    'Speed box
                    txtMotorSpeed.Text = LogSerialData(4) / PERCENT_MAX_MOTOR_SPEED_BULK

                    'Rabbit Image (Fast Cutoff)
                    If Val(txtSerialRead.Text) < Val(txtBulkCutoffWeight.Text) And IsWeighing = True Then
                        ' The rabbit is shown only while weighing and below the bulk cutoff. The
                        ' turtle below covers the band between the bulk and dribble cutoffs: with
                        ' cutoffs 6 and 9, a reading of 7.2 shows the turtle and hides the rabbit.
                        boxRabbit.Show()
                    Else

                        boxRabbit.Hide()
                    End If

                    'Turtle Image (Slow Cutoff)
                    If Val(txtSerialRead.Text) < Val(txtDribbleCutoffWeight.Text) And IsWeighing = True And Val(txtSerialRead.Text) > Val(txtBulkCutoffWeight.Text) Then
                        boxTurtle.Show()
                    Else
                        boxTurtle.Hide()

                    End If

                    'Bump Image
                    If txtStatus.Text = "Bump" Then
                        boxBump.Show()
                    Else
                        boxBump.Hide()
                    End If

                    'Evaluating Image
                    If txtStatus.Text = "Evaluating" Then
                        boxEval.Show()
                    Else
                        boxEval.Hide()
                    End If

                    'TargetImage
                    If Val(txtSerialRead.Text) >= Val(txtTargetWeight.Text) Then
                        boxTarget.Show()
                    Else
                        boxTarget.Hide()
                    End If

                    'Overweight Image
                    If Val(txtSerialRead.Text) >= Val(txtCheckHi.Text) Then
                        boxOverweight.Show()
                    Else
                        boxOverweight.Hide()

                    End If
                    ' The image checks above use the IsWeighing value from before this call;
                    ' UpdateData may change it for the next line.
                    UpdateData()
                    ' Status codes are compared by order, so the save, load and update controls
                    ' appear only when no run is active and the status falls outside the DUMP1 to
                    ' EVAL_BUMP range.
                    If IsWeighing = False And IsPaused = False And (Status < DUMP1 Or Status > EVAL_BUMP) Then
                        btnSaveJob.Visible = True
                        btnLoadJob.Visible = True
                        btnUpdate.Visible = True
                        ToolsToolStripMenuItem.Enabled = True
                    Else
                        btnSaveJob.Visible = False
                        btnLoadJob.Visible = False
                        btnUpdate.Visible = False
                        btnStartJob.Hide()
                        ToolsToolStripMenuItem.Enabled = False
                    End If

                    UpdatingLog = False
                    BusyFlag = False
                End If
            End If
        Catch ex As Exception
            UpdatingLog = False
            BusyFlag = False
        End Try

    End Sub
#End Region
#Region "Updating Job Data / Logging"
    ''' <summary>
    ''' State machine driven by Status and called once for each log line. StartFlag stops a run from
    ''' being started twice, EvaluatingFlag marks that evaluation was reached, and StopFlag triggers
    ''' the end-of-run bookkeeping.
    ''' </summary>
    Sub UpdateData()
        Try
            'show start button only while the status is below bulk
            If Status < RUN_PREP Then
                IsWeighing = False
                btnStartJob.Show()

            End If

            ' If we get a weighing status for the first time after a job stops...
            If Status > DUMP2 And Status < EVAL_BUMP And IsWeighing = False Then

                'Check the start flag. if it's false...
                If StartFlag = False Then
                    'If we just started this job, set up its run and start its timer.
                    If ShowLastRunFlag Then
                        ' When ShowLastRunFlag is set, the chart's X axis is moved to begin at
                        ' this run.
                        ShowOneRunSetup()
                    End If
                    StartFlag = True
                    Stopwatch.Start()
                    IsWeighing = True
                End If
            ElseIf (Status >= EVAL And Status < MANUAL_DUMP1) Then
                ' Because this is an ElseIf, it is reached only when the start condition above is
                ' false, for example when weighing is already under way.
                EvaluatingFlag = True
            End If
            'while we are weighing
            If IsWeighing Then
                ChartContainsDataFlag = True
                'get the elapsed time for the RunTime
                RunTime = Stopwatch.ElapsedMilliseconds / 1000
                UpdatePlot()
            End If
            ' If we are evaluating and the status drops back, stop the run.
            If EvaluatingFlag Then

                'If the status has gone back to dump or stopped,
                If Status < DUMP2 Then
                    ' A run therefore ends only after an evaluation status has been seen and the
                    ' status then falls below DUMP2.
                    StopFlag = True
                    IsWeighing = False
                    EvaluatingFlag = False
                End If
            End If
            ' Finally, if we need to stop do these things.
            If StopFlag Then

                StopFlag = False
                StartFlag = False
                IsWeighing = False

                TotalRunTime = RunTime + TotalRunTime
                ' The arrays are indexed before JobNumber is incremented, so a run stored at index
                ' n appears in the table and file as job n+1.
                ArrayTimes(JobNumber) = RunTime
                NextStartTimes(JobNumber) = NextSeriesStartTime

                ' Each finished run moves the next series' start earlier by its own length.
                NextSeriesStartTime = NextSeriesStartTime - RunTime
                RunTime = 0
                Stopwatch.Stop()
                ' ElapsedTime is read between Stop and Reset so it keeps the full time of the run;
                ' Reset then zeroes the stopwatch for the next run.
                ElapsedTime = Stopwatch.ElapsedMilliseconds / 1000
                Stopwatch.Reset()
                JobNumber += 1


                UpdateTable()
                ' The label is applied before CreateNewSeries, so it goes on the last point of the
                ' finished run's series.
                ApplyDataLabel()
                CreateNewSeries()
                btnStartJob.Show()
                btnStartJob.Text = "Dump"
            End If
        Catch ex As Exception
            BusyFlag = False
        End Try

    End Sub

    Private Sub ShowLastFiveSetup()
        If JobNumber > 4 Then
            ' Sets the X maximum to the end of run JobNumber − 4; for example, at JobNumber 7 it
            ' is the start plus the duration of run 3.
            TempTimeHolder = NextStartTimes(JobNumber - 4) + ArrayTimes(JobNumber - 4)
            MaxRunTime = TempTimeHolder
            chrtDataPlot.ChartAreas(0).AxisX.Maximum = TempTimeHolder
        End If
    End Sub
    Private Sub ShowOneRunSetup()
        ' Allows 10% above target, so a target of 10 gives 11.
        MaximumWeight = Val(txtTargetWeight.Text) * 1.1
        ' Starting the X axis at the total time of earlier runs shows only the new run.
        chrtDataPlot.ChartAreas(0).AxisX.Minimum = TotalRunTime
    End Sub

    Private Sub ApplyDataLabel()
        Try

            chrtDataPlot.ChartAreas(0).AxisY.Minimum = 0
            ' For an empty series this index is −1, the access throws, and the empty Catch leaves
            ' the chart without a label.
            Dim LastPoint As Integer = chrtDataPlot.Series(SeriesName).Points.Count() - 1
            chrtDataPlot.Series(SeriesName).Points(LastPoint).LabelForeColor = Color.White
            chrtDataPlot.Series(SeriesName).Points(LastPoint).Label = ElapsedTime


        Catch ex As Exception
        End Try

    End Sub
    Private Sub UpdateTable()
        Try
            ' Inserting at row 0 keeps the newest run at the top of the table.
            tableData.Rows.Insert(0, 1)
            ' Format "G" gives the general date and time in the current culture, and the same text
            ' is written to the file below.
            tableData.Rows(0).SetValues(JobNumber, Weight, ElapsedTime, Format(DateTime.Now, "G"))
            ' Appends to the day's file (month/day pattern "M") inside year and month-abbreviation
            ' folders. The writer is closed after each line, so each run is on disk at once; if
            ' writing fails the table row still stays and the user is told.
            Dim output As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("C:\RenteRen\AutoSave\" & Format(DateTime.Now, "yyyy") & "\" & Format(DateTime.Now, "MMM") & "\" & Format(DateTime.Now, "M") & ".csv", True)
            output.WriteLine(JobNumber & "," & Weight & "," & ElapsedTime & "," & Format(DateTime.Now, "G")) 'ElapsedTime = Time in seconds  
            output.Close()

        Catch ex As Exception
            MsgBox("The run could not be saved to the AutoSave file: " & ex.Message)
        End Try
    End Sub
#End Region
End Class
