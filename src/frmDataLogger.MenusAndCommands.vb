' Turns button clicks, menu choices and Enter keys on this data-logger form into short text
' commands on the ControllerPort serial link, and handles chart view flags, screenshots and
' job-parameter files. Job settings go from the text boxes either to the controller as one scaled
' "U" command or to a labeled text file. Loading that file refills the boxes and then sends "U"
' through btnUpdate. A polling loop watches the port and, once it is closed, hands off to the UI
' thread to enable Retry and detach the data handler. UpdateModes copies ModeSerialData onto the
' frmEditModes radio buttons while BusyFlag is raised, and most serial writes swallow exceptions,
' so a closed port makes them silent no-ops.
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmDataLogger
    Inherits System.Windows.Forms.Form

    '-------------------------- INITIAL DECLARATIONS --------------------------
    '--------------------------------------------------------------------------
    '--------------------------------------------------------------------------
    '--------------------------------------------------------------------------

    'Form level variable declarations
    'Set mode form level variable declarations


    '----------------------------- MAIN CONTROL BUTTONS -----------------------
    '--------------------------------------------------------------------------
    '--------------------------------------------------------------------------
    '--------------------------------------------------------------------------

    'Update button functionality
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            ' Field order is bulk cutoff, bulk speed, dribble cutoff, dribble speed, target, check
            ' high, check low, drop open, drop closed, dribble delay. Weights are scaled by 1000
            ' and delays by 10, while speeds go as typed. For example, a target of 2.5 is sent as
            ' 2500 and a drop-open of 4 as 40. Val reads only a leading number, so blank or
            ' non-numeric text is sent as 0.
            ControllerPort.WriteLine("U," & Val(txtBulkCutoffWeight.Text) * 1000 & "," & Val(txtBulkMotorSpeed.Text) & "," & Val(txtDribbleCutoffWeight.Text) * 1000 & "," & Val(txtDribbleMotorSpeed.Text) & "," & Val(txtTargetWeight.Text) * 1000 & "," & Val(txtCheckHi.Text) * 1000 & "," & Val(txtCheckLo.Text) * 1000 & "," & Val(txtDropOpen.Text) * 10 & "," & Val(txtDropClosed.Text) * 10 & "," & Val(txtDribbleDelay.Text) * 10)
        Catch ex As Exception
        End Try
    End Sub

    'Save job button functionality
    Private Sub btnSaveJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveJob.Click
        Try
            ' Sends the bare letter F; unlike the load command, no job number goes with it.
            ControllerPort.WriteLine("F")
        Catch ex As Exception
        End Try
    End Sub

    'Load job button functionality
    Private Sub btnLoadJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadJob.Click
        Try
            ' Starting at 0, outside the 1-99 range, makes the prompt loop run at least once.
            Dim LoadJobSetting As Integer = 0
            Dim message As String
            ' The prompt repeats until the value is 1 to 99. For example, "150" or "abc" (Val
            ' gives 0) asks again.
            While LoadJobSetting > 99 Or LoadJobSetting < 1
                message = InputBox("What job would you like to load 1-99?", "Load Job", 0)
                ' Cancel or an emptied box gives an empty string and leaves without sending
                ' anything.
                If message = "" Then
                    Return
                Else
                    ' Assigning the Double from Val to an Integer rounds it. For example, "12abc"
                    ' becomes 12 and "7.6" becomes 8.
                    LoadJobSetting = Val(message)
                End If
            End While
            ' For job 12 this writes "L12"; the trailing empty string adds nothing.
            ControllerPort.WriteLine("L" & LoadJobSetting & "")
            ' Blocks the UI thread for 300 ms between the load command and the following "R"
            ' command.
            System.Threading.Thread.Sleep(300)
            ControllerPort.WriteLine("R")
        Catch ex As Exception
        End Try
    End Sub


    '----------------- FORM MENU FUNCTIONALITY - ArrowFile MENU -------------
    '----------------- Main Menu ----------------------------------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    Private Sub ClearDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearDataToolStripMenuItem.Click
        Try
            ' Clearing this flag is what lets the Chart options dropdown be enabled again on its
            ' next click.
            ChartContainsDataFlag = False
            RunTime = 0
            TotalRunTime = 0
            Stopwatch.Reset()
            ' The plotting ceiling starts at 110% of the target weight. For example, a target of 2
            ' gives 2.2.
            MaximumWeight = Val(txtTargetWeight.Text) * 1.1
            MaxRunTime = 1
            NextSeriesStartTime = 0
            StartFlag = False
            StopFlag = False
            EvaluatingFlag = False
            IsWeighing = False
            ' Series and table rows are removed before ChartSetup rebuilds the axes, and strip
            ' lines are added last onto the fresh chart.
            DeleteAllSeries() 'Delete all chart series
            DeleteTableData() 'Delete all table data
            ChartSetup() 'Setup chart and axes
            AddStriplinesToChart()
        Catch myerror As Exception
        End Try
    End Sub

    Private Sub SaveDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDataToolStripMenuItem.Click
        Try
            ' Any failure while saving the table is swallowed with no message.
            SaveTableData() 'Save the table data
        Catch myerror As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The DataReceived handler is detached before the port closes, so no received data is
    ''' dispatched while the port and form are closing.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Attempt to close com port on exit
        RemoveHandler ControllerPort.DataReceived, AddressOf DataReceivedHandler
        ControllerPort.Close()
        Me.Close() 'Close the form
    End Sub

    '----------------- FORM MENU FUNCTIONALITY - ArrowView MENU -------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------

    Private Sub ShowLastRunOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLastRunOnlyToolStripMenuItem.Click
        ' The four view handlers act as a hand-made radio group. Each one checks its own item,
        ' unchecks the other three and sets only its matching flag. A new view mode has to be
        ' added to all four handlers.
        ShowLastRunOnlyToolStripMenuItem.Checked = True
        AppendDataToolStripMenuItem.Checked = False
        ShowLast5RunsToolStripMenuItem.Checked = False
        AlignRunsInTimeToolStripMenuItem.Checked = False
        ShowLastRunFlag = True
        AppendChartFlag = False
        ShowLastFiveFlag = False
        AlignTimeFlag = False
    End Sub

    Private Sub AppendDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendDataToolStripMenuItem.Click
        ShowLastRunOnlyToolStripMenuItem.Checked = False
        AppendDataToolStripMenuItem.Checked = True
        ShowLast5RunsToolStripMenuItem.Checked = False
        AlignRunsInTimeToolStripMenuItem.Checked = False
        ShowLastRunFlag = False
        AppendChartFlag = True
        ShowLastFiveFlag = False
        AlignTimeFlag = False
    End Sub

    Private Sub ShowLast5RunsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLast5RunsToolStripMenuItem.Click
        ShowLastRunOnlyToolStripMenuItem.Checked = False
        AppendDataToolStripMenuItem.Checked = False
        ShowLast5RunsToolStripMenuItem.Checked = True
        AlignRunsInTimeToolStripMenuItem.Checked = False
        ShowLastRunFlag = False
        AppendChartFlag = False
        ShowLastFiveFlag = True
        AlignTimeFlag = False
    End Sub

    Private Sub AlignRunsInTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignRunsInTimeToolStripMenuItem.Click
        ShowLastRunOnlyToolStripMenuItem.Checked = False
        AppendDataToolStripMenuItem.Checked = False
        ShowLast5RunsToolStripMenuItem.Checked = False
        AlignRunsInTimeToolStripMenuItem.Checked = True
        ShowLastRunFlag = False
        AppendChartFlag = False
        ShowLastFiveFlag = False
        AlignTimeFlag = True
    End Sub

    ''' <summary>
    ''' The menu check mark and AutoZoomFlag are flipped together so they always agree.
    ''' </summary>
    Private Sub AutoZoomOnDribbleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoZoomOnDribbleToolStripMenuItem.Click
        If AutoZoomOnDribbleToolStripMenuItem.Checked Then
            AutoZoomOnDribbleToolStripMenuItem.Checked = False
            AutoZoomFlag = False
        Else
            AutoZoomOnDribbleToolStripMenuItem.Checked = True
            AutoZoomFlag = True
        End If
    End Sub

    '----------------- FORM MENU FUNCTIONALITY - Chart MENU -------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------

    Private Sub ChartOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartOptionsToolStripMenuItem.Click
        ' This is checked each time the Chart options item is clicked. The dropdown stays disabled
        ' while the chart holds data, until Clear Data resets ChartContainsDataFlag.
        If ChartContainsDataFlag = True Then
            ChartOptionsToolStripMenuItem.DropDown.Enabled = False
            MsgBox("You must clear chart data in 'File Menu' before updating plotting features.")
        Else
            ChartOptionsToolStripMenuItem.DropDown.Enabled = True
        End If
    End Sub

    '----------------- FORM MENU FUNCTIONALITY - ArrowFile MENU -------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------

    Private Sub SaveChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChartToolStripMenuItem.Click
        'Set screen size and create bitmap image
        Dim ScreenShot As Bitmap = New Bitmap(Me.Bounds.Width + 350, Me.Bounds.Height + 200)
        'Create graphic from bitmap
        Dim graph As Graphics = Graphics.FromImage(ScreenShot)
        'Copy image from screen to bitmap
        graph.CopyFromScreen(Me.Location, New Point(0, 0), ScreenShot.Size)
        ' The capture starts at the form's top-left on screen and is 350 px wider and 200 px
        ' taller than the form, so it also takes in screen area to the right and below. The
        ' Graphics is released as soon as the copy is done.
        graph.Dispose()
        ' The folder is created first so the save dialog can open in it.
        If Not Directory.Exists("C:\RenteRen\ChartPictures") Then
            Directory.CreateDirectory("C:\RenteRen\ChartPictures")
        End If
        'Save image to specific directory
        SaveFileDialog1.InitialDirectory = "C:\RenteRen\ChartPictures"
        SaveFileDialog1.Filter = "JPEG Files (*.jpg*)|*.jpg"
        ' If the dialog is cancelled nothing is written, but the bitmap is still disposed below.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ScreenShot.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
        ScreenShot.Dispose()
    End Sub

    Private Sub SaveJobParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveJobParametersToolStripMenuItem.Click
        Dim file As StreamWriter
        Try
            If Not Directory.Exists("C:\RenteRen\SavedJobParameters") Then
                Directory.CreateDirectory("C:\RenteRen\SavedJobParameters")
            End If
            SaveFileDialog1.InitialDirectory = "C:\RenteRen\SavedJobParameters"
            SaveFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' False means an existing file of the same name is overwritten, not appended to.
                file = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                ' The file holds ten label/value line pairs. The loader skips each label and reads
                ' values by position only, so the order here must match it exactly.
                file.WriteLine("Bulk Cutoff Weight")
                file.WriteLine(txtBulkCutoffWeight.Text)
                file.WriteLine("Bulk Motor Speed")
                file.WriteLine(txtBulkMotorSpeed.Text)
                file.WriteLine("Dribble Cutoff Weight")
                file.WriteLine(txtDribbleCutoffWeight.Text)
                file.WriteLine("Dribble Motor Speed")
                file.WriteLine(txtDribbleMotorSpeed.Text)
                file.WriteLine("Target Weight")
                file.WriteLine(txtTargetWeight.Text)
                file.WriteLine("Final Check High")
                file.WriteLine(txtCheckHi.Text)
                file.WriteLine("Final Check Low")
                file.WriteLine(txtCheckLo.Text)
                file.WriteLine("Drop Open Delay")
                file.WriteLine(txtDropOpen.Text)
                file.WriteLine("Drop Closed Delay")
                file.WriteLine(txtDropClosed.Text)
                file.WriteLine("Dribble Delay")
                file.WriteLine(txtDribbleDelay.Text)
                ' The writer is closed only when all writes succeed; any exception goes to the
                ' message box instead.
                file.Close()
            End If
        Catch ex As Exception
            MsgBox("The job parameters could not be saved: " & ex.Message)
        End Try
    End Sub

    Private Sub LoadJobParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadJobParametersToolStripMenuItem.Click
        ' Using disposes the open dialog when the block ends, including on the early exit below.
        Using OpenFileDialog As New OpenFileDialog
            OpenFileDialog.InitialDirectory = "C:\RenteRen\SavedJobParameters"
            If OpenFileDialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
                ' The user canceled.
                Exit Sub
            End If

            Dim file As StreamReader
            file = My.Computer.FileSystem.OpenTextFileReader(OpenFileDialog.FileName)

            ' Each odd-numbered line is a label that is read and discarded without being checked.
            ' If the file is short, ReadLine returns Nothing, which leaves the remaining boxes
            ' empty.
            file.ReadLine()
            txtBulkCutoffWeight.Text = file.ReadLine()
            file.ReadLine()
            txtBulkMotorSpeed.Text = file.ReadLine()
            file.ReadLine()
            txtDribbleCutoffWeight.Text = file.ReadLine()
            file.ReadLine()
            txtDribbleMotorSpeed.Text = file.ReadLine()
            file.ReadLine()
            txtTargetWeight.Text = file.ReadLine()
            file.ReadLine()
            txtCheckHi.Text = file.ReadLine()
            file.ReadLine()
            txtCheckLo.Text = file.ReadLine()
            file.ReadLine()
            txtDropOpen.Text = file.ReadLine()
            file.ReadLine()
            txtDropClosed.Text = file.ReadLine()
            file.ReadLine()
            txtDribbleDelay.Text = file.ReadLine()

            file.Close()
            ' Sends the loaded values to the controller by running the Update handler's "U"
            ' command.
            btnUpdate.PerformClick()
        End Using
    End Sub
    ''' <summary>
    ''' Each Send method writes one letter and ignores failures. The actions use Z, Y, X and W, and
    ''' their resets use V, T, Q and O.
    ''' </summary>
    Public Sub SendDump()
        Try
            ControllerPort.WriteLine("Z")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SendDribble()
        Try
            ControllerPort.WriteLine("Y")
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SendBagger()
        Try
            ControllerPort.WriteLine("X")
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SendVibrate()
        Try
            ControllerPort.WriteLine("W")
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SendResetDump()
        Try
            ControllerPort.WriteLine("V")
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SendResetDribble()
        Try
            ControllerPort.WriteLine("T")
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SendResetBagger()
        Try
            ControllerPort.WriteLine("Q")
        Catch ex As Exception
        End Try

    End Sub

    Public Sub SendResetVibrate()
        Try
            ControllerPort.WriteLine("O")
        Catch ex As Exception
        End Try

    End Sub

    '------------ Handles tab or enter keypress events in text boxes -----
    '------------ When enter clicked update button is clicked ------------
    '-------------------------------------------------------------------
    '-------------------------------------------------------------------
    '-------------------------------------------------------------------


    Private Sub txtBulkCutoffWeight_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBulkCutoffWeight.KeyDown
        ' Only this box also reacts to Tab. Each box sends the full ten-field "U" command, not
        ' just its own value.
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Tab Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtBulkMotor_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBulkMotorSpeed.KeyDown
        ' Enter here resends every parameter, not only bulk motor speed.
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtDribbleCutoffWeight_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDribbleCutoffWeight.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtDribbleMotor_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDribbleMotorSpeed.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtTargetWeight_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTargetWeight.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtCheckHi_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCheckHi.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtCheckLo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCheckLo.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub


    Private Sub txtDropOpen_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDropOpen.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub
    Private Sub txtDropClose_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDropClosed.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    Private Sub txtDribbleDelay_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDribbleDelay.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            btnUpdate.PerformClick()
        End If
    End Sub

    '----------------- FORM MENU FUNCTIONALITY - Diagnostics MENU --------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------

    'Open dialog for on-screen diagnostics
    Private Sub S4DiagnosticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S4DiagnosticsToolStripMenuItem.Click
        ' Opens the diagnostics form modelessly, so this form stays usable.
        frmDiagnostics.Show()
    End Sub

    ''' <summary>
    ''' Runs until bExitThread is set and sleeps 2000 ms per pass, so it never returns while the
    ''' flag stays False.
    ''' </summary>
    Private Sub IsItConnected()
        While Not bExitThread
            ' Once EnableRetryButton sets Disconnected, later passes stop reporting the closed
            ' port.
            If Disconnected = False Then
                If ControllerPort.IsOpen = False Then
                    ' MessageBox.Show blocks this loop until the user dismisses it.
                    MessageBox.Show("Your RenteRen is now disconnected...")
                    ' BeginInvoke on the delegate runs AsyncEnableRetryButton on another thread,
                    ' so this loop does not wait for the UI update.
                    Dim d As New MethodInvoker(AddressOf AsyncEnableRetryButton)
                    ' Runs AsyncEnableRetryButton asynchronously, and EnableRetryButton then marshals
                    ' itself back to the UI thread.
                    d.BeginInvoke(Nothing, Nothing)
                End If
            End If
            System.Threading.Thread.Sleep(2000)
        End While
    End Sub

    Sub EnableRetryButton()
        Try
            ' When called off the UI thread, the method re-runs itself on the UI thread through
            ' Invoke, which waits for it to finish.
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf EnableRetryButton))
            Else
                btnRetry.Enabled = True
                txtStatusStrip.Text = "Controller Not Found.... Please verify your controller is 'ON'."
                ' Detaching the handler stops incoming data from being processed while
                ' disconnected, and setting Disconnected stops the polling loop from raising the
                ' alarm again.
                RemoveHandler ControllerPort.DataReceived, AddressOf DataReceivedHandler
                Disconnected = True
            End If
        Catch myEx As Exception

        End Try
    End Sub

    Sub AsyncEnableRetryButton()
        Try
            EnableRetryButton()
        Catch myEx As Exception

        End Try
    End Sub

    Private Sub EditModesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditModesToolStripMenuItem.Click
        frmEditModes.Show()
    End Sub

    ''' <summary>
    ''' The mode string is appended after "N," exactly as the caller built it.
    ''' </summary>
    Public Sub SendUpdatedModes(ModeString As String)
        Try
            ControllerPort.WriteLine("N," & ModeString)
        Catch ex As Exception
        End Try

    End Sub

    Public Sub RequestModes()
        Try
            ' Sends only the request letter; the reply is not read here.
            ControllerPort.WriteLine("M")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub UpdateModes()
        Try
            ' When called off the UI thread it runs again through Invoke, and the outer call then
            ' also clears BusyFlag below.
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf UpdateModes))
            Else
                BusyFlag = True
                ' Only entries 3 to 10 of ModeSerialData are read. If the array is shorter, the
                ' exception stops the update partway, and the radios set so far stay changed.
                Mode = ModeSerialData(3)
                ' 0 selects Auto mode and any other value selects User mode.
                If Mode = 0 Then
                    frmEditModes.rdoAutoMode.Checked = True
                Else
                    frmEditModes.rdoUserMode.Checked = True
                End If

                AutoDump = ModeSerialData(4)
                ' 0 is off, 1 is on, and any other value shows the not-applicable option.
                If AutoDump = 0 Then
                    frmEditModes.rdoAutoDumpOff.Checked = True
                ElseIf AutoDump = 1 Then
                    frmEditModes.rdoAutoDumpOn.Checked = True
                Else
                    frmEditModes.rdoAutoDumpNA.Checked = True
                End If

                AutoTare = ModeSerialData(5)
                If AutoTare = 0 Then
                    frmEditModes.rdoAutoTareOff.Checked = True
                Else
                    frmEditModes.rdoAutoTareOn.Checked = True
                End If

                ' The raw value is in hundredths. For example, 150 shows as 1.5.
                Settle = ModeSerialData(6) / 100
                frmEditModes.txtSettleTime.Text = Settle

                Machine = ModeSerialData(7)
                ' 4, 5 and 6 pick their own buttons; every other value, 0 included, selects S7.
                If Machine = 4 Then
                    frmEditModes.rdoS4.Checked = True
                ElseIf Machine = 5 Then
                    frmEditModes.rdoS5.Checked = True
                ElseIf Machine = 6 Then
                    frmEditModes.rdoS6.Checked = True
                Else
                    frmEditModes.rdoS7.Checked = True
                End If

                DribGate = ModeSerialData(8)
                If DribGate = 0 Then
                    frmEditModes.rdoDribGateOff.Checked = True
                Else
                    frmEditModes.rdoDribGateOn.Checked = True
                End If
                Bagger = ModeSerialData(9)
                If Bagger = 0 Then
                    frmEditModes.rdoBaggerOff.Checked = True
                Else
                    frmEditModes.rdoBaggerOn.Checked = True
                End If

                SyncDump = ModeSerialData(10)
                ' Same three-way rule as AutoDump: 0 off, 1 on, anything else not applicable.
                If SyncDump = 0 Then
                    frmEditModes.rdoSyncDumpOff.Checked = True
                ElseIf SyncDump = 1 Then
                    frmEditModes.rdoSyncDumpOn.Checked = True
                Else
                    frmEditModes.rdoSyncDumpNA.Checked = True
                End If
            End If
            ' BusyFlag is cleared on the normal path here and on the error path below, so it is
            ' not left raised after a failure.
            BusyFlag = False
        Catch ex As Exception
            BusyFlag = False
        End Try
    End Sub

End Class
