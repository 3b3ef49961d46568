Imports System.IO

''' <summary>Jobs 1, 2, 3 and 17: finding the controller, losing it, and closing the program.</summary>
Public Class ConnectionTests

    <Fact>
    Public Sub StartFindsTheControllerAndShowsItsJob()
        Using app As New ProgramUnderTest()
            ' On this OS the backslash path is not rooted, so Path.Combine appends it as a single
            ' file name inside the working folder, built from the year, the abbreviated month name
            ' and the month number.
            Dim today = Path.Combine(Environment.CurrentDirectory, "C:\RenteRen\AutoSave\" & Format(Now, "yyyy") & "\" & Format(Now, "MMM") & "\" & Format(Now, "M") & ".csv")
            Assert.Equal("Job Number, Final Weight, Run Time(s), Time Stamp", File.ReadAllLines(today)(0))
            Assert.Equal("Controller Found on Port /dev/ttyUSB0.", app.Run(Function() app.Form.txtStatusStrip.Text))
            Assert.True(app.Controller.Heard("< R"))
            Dim f = app.Form
            ' The factory job divided for display: weights by 1000 (8000 to 8), speeds by 54 (4860
            ' to 90, 1620 to 30) and times by 10 (10 to 1, 5 to 0.5).
            Assert.Equal({"8", "90", "9.5", "30", "10", "10.2", "9.8", "1", "0.5", "0.5"},
                         app.Run(Function() {f.txtBulkCutoffWeight, f.txtBulkMotorSpeed, f.txtDribbleCutoffWeight, f.txtDribbleMotorSpeed, f.txtTargetWeight,
                                             f.txtCheckHi, f.txtCheckLo, f.txtDropOpen, f.txtDropClosed, f.txtDribbleDelay}.Select(Function(box) box.Text).ToArray()))
            ' The bands: target at the target, dribble at 85% of it, bulk in the same proportion below.
            Dim bands = app.Run(Function() f.chrtDataPlot.ChartAreas(0).AxisY.StripLines.ToArray())
            Assert.Equal({"Target - 10", "Bulk - 8", "Dribble - 9.5"}, bands.Select(Function(b) b.Text))
            ' The dribble band is 85% of the target 10, so 8.5; the bulk band is 8.5 × 8 / 9.5,
            ' about 7.16, which is not the bulk cutoff of 8 shown in its label.
            Assert.Equal({10, 8.5 * 8 / 9.5, 8.5}, bands.Select(Function(b) b.IntervalOffset))
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutItsAutoSaveFolderStillFindsTheController()
        Dim folder = ProgramUnderTest.Folder
        ' A file holds the folder's name, so the folder can't be made.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(folder, "taken")).FullName
        ' The file is named with the whole backslash path, so it sits exactly where the program
        ' would make its folder.
        File.WriteAllText("C:\RenteRen\AutoSave", "")
        Try
            ' The constructor waits for the window, which opens only after this message is closed,
            ' so the message is answered from another task.
            Dim told = Task.Run(Function() ProgramUnderTest.AnswerMessage("The AutoSave file could not be created"))
            Using app As New ProgramUnderTest()
                Assert.True(told.Result)
                Assert.Equal("Controller Found on Port /dev/ttyUSB0.", app.Run(Function() app.Form.txtStatusStrip.Text))
                Assert.Equal(3, app.Run(Function() app.Form.chrtDataPlot.ChartAreas(0).AxisY.StripLines.Count))
            End Using
        Finally
            ' Later tests expect the shared working folder, so it is restored even when an assert
            ' fails.
            Environment.CurrentDirectory = folder
        End Try
    End Sub

    <Fact>
    Public Sub RetryFindsAControllerThatWasOff()
        ' A port that never answers is tried, closed and passed over.
        Using silent As New ControllerStandIn("/dev/ttyUSB1", "sleep 120"), app As New ProgramUnderTest(withController:=False)
            Assert.Equal("Controller Not Found.... Please verify your controller is 'ON'.", app.Run(Function() app.Form.txtStatusStrip.Text))
            ' The private port field is read through reflection, so this check works without
            ' Invoke.
            Assert.False(CType(ProgramUnderTest.Field(app.Form, "ControllerPort"), IO.Ports.SerialPort).IsOpen)
            Assert.True(app.Run(Function() app.Form.btnRetry.Enabled))
            app.Controller = New ControllerStandIn()
            app.Run(Sub() app.Form.btnRetry.PerformClick())
            Assert.Equal("Controller Found on Port /dev/ttyUSB0.", app.Run(Function() app.Form.txtStatusStrip.Text))
            Assert.False(app.Run(Function() app.Form.btnRetry.Enabled))
            Assert.True(app.Eventually(Function() app.Form.txtTargetWeight.Text = "10"))
        End Using
    End Sub

    <Fact>
    Public Sub AControllerThatGoesAwayIsReported()
        Using app As New ProgramUnderTest()
            ' Ending socat removes the pseudo terminal, so the port's pump gets an IOException and
            ' closes the port.
            app.Controller.Dispose()
            Assert.True(ProgramUnderTest.AnswerMessage(ProgramUnderTest.Disconnected))
            Assert.True(app.Eventually(Function() app.Form.btnRetry.Enabled))
            Assert.Equal("Controller Not Found.... Please verify your controller is 'ON'.", app.Run(Function() app.Form.txtStatusStrip.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesThePortAndEndsTheProgram()
        Using app As New ProgramUnderTest()
            ' The port is taken before Exit, because the form is disposed afterwards.
            Dim port = CType(ProgramUnderTest.Field(app.Form, "ControllerPort"), IO.Ports.SerialPort)
            app.Run(Sub() app.Form.ExitToolStripMenuItem.PerformClick())
            Assert.True(app.Form.IsDisposed)
            Assert.False(port.IsOpen)
        End Using
    End Sub
End Class
