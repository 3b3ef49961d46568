Imports System.IO
Imports System.Reflection

''' <summary>Jobs 8, 9 and 11: editing, saving and loading jobs.</summary>
Public Class JobTests

    ''' <summary>
    ''' Looks up the protected OnKeyDown on Control through reflection and invokes it on the box, so
    ''' the form's key handler runs as if the key were typed there, without the box needing focus.
    ''' </summary>
    Private Shared Sub Press(box As TextBox, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub EnterInABoxSendsTheJobAndTabOnlyInBulkCutoff()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            app.Run(Sub()
                        f.txtBulkCutoffWeight.Text = "7.5"
                        ' Tab in the bulk cutoff box sends the job: 7.5 goes out as 7500, and the
                        ' other fields carry the factory job.
                        Press(f.txtBulkCutoffWeight, Keys.Tab)
                    End Sub)
            ' Weights x1000 and delays x10, in the order the controller reads them.
            Assert.True(app.Controller.Heard("< U,7500,90,9500,30,10000,10200,9800,10,5,5"))
            ' The box keeps 7.5 as typed once the controller's reply has been shown.
            Assert.True(app.Eventually(Function() f.txtBulkCutoffWeight.Text = "7.5"))
            app.Run(Sub()
                        f.txtTargetWeight.Text = "12"
                        ' Tab here must not send. The next line is sent only by Return in the drop
                        ' closed box.
                        Press(f.txtTargetWeight, Keys.Tab)
                        f.txtDropClosed.Text = "0.8"
                        Press(f.txtDropClosed, Keys.Return)
                    End Sub)
            ' The second line carries the target 12 as 12000 and the drop closed delay 0.8 as 8.
            ' This shows the earlier Tab in the target box updated nothing by itself.
            Assert.True(app.Controller.Heard("< U,7500,90,9500,30,12000,10200,9800,10,8,5"))
            ' Exactly two update lines were sent, one for each key that sends.
            Assert.Equal(2, app.Controller.Count("< U,"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveJobKeepsItAndLoadJobAsksForANumber()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            app.Run(Sub()
                        f.txtTargetWeight.Text = "12"
                        ' Update is clicked before Save, so the controller already holds target 12
                        ' when the F line asks it to keep the job.
                        f.btnUpdate.PerformClick()
                        f.btnSaveJob.PerformClick()
                    End Sub)
            Assert.True(app.Controller.Heard("< F"))
            ' A number outside 1-99 asks again; Cancel leaves without sending.
            app.Click(f.btnLoadJob)
            ' AnswerInput is true when a prompt titled Load Job came up. Here it answers 100,
            ' which is rejected, so the prompt must appear again for the next answer.
            Assert.True(app.AnswerInput("Load Job", "100"))
            ' Nothing answers the repeated prompt with Cancel.
            Assert.True(app.AnswerInput("Load Job", Nothing))
            ' Gives a wrongly sent L line time to arrive before checking that none was.
            Threading.Thread.Sleep(500)
            Assert.Equal(0, app.Controller.Count("< L"))
            ' Job 2 was never saved and holds the factory job; job 1 holds the edit.
            app.Click(f.btnLoadJob)
            Assert.True(app.AnswerInput("Load Job", "2"))
            Assert.True(app.Controller.Heard("< L2"))
            ' An R line follows the load. It is the second R heard in this test.
            Assert.True(app.Controller.Heard("< R", 2))
            Assert.True(app.Eventually(Function() f.txtTargetWeight.Text = "10"))
            app.Click(f.btnLoadJob)
            Assert.True(app.AnswerInput("Load Job", "1"))
            Assert.True(app.Eventually(Function() f.txtTargetWeight.Text = "12"))
        End Using
    End Sub

    <Fact>
    Public Sub JobParametersAreSavedToAFileAndLoadedBack()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            ' The file is written in the test's working directory.
            Dim saved = Path.Combine(Environment.CurrentDirectory, "job.txt")
            app.Click(f.SaveJobParametersToolStripMenuItem)
            Assert.True(app.AnswerFileDialog(saved))
            ' Uses the shared Eventually helper, since the condition is about the disk and not the
            ' form.
            Assert.True(ControllerStandIn.Eventually(Function() File.Exists(saved)))
            ' The file alternates a label line and a value line for ten fields, in the order of
            ' the update line. Values are in display units, so 8 and 1 are not scaled.
            Assert.Equal({"Bulk Cutoff Weight", "8", "Bulk Motor Speed", "90", "Dribble Cutoff Weight", "9.5", "Dribble Motor Speed", "30",
                          "Target Weight", "10", "Final Check High", "10.2", "Final Check Low", "9.8", "Drop Open Delay", "1",
                          "Drop Closed Delay", "0.5", "Dribble Delay", "0.5"}, File.ReadAllLines(saved))
            ' Matches only a line that is exactly 10, the target weight, and not 10.2 or 9.8. It
            ' also relies on the lines ending in a bare line feed.
            File.WriteAllText(saved, File.ReadAllText(saved).Replace(vbLf & "10" & vbLf, vbLf & "11" & vbLf))
            app.Click(f.LoadJobParametersToolStripMenuItem)
            Assert.True(app.AnswerFileDialog(saved))
            Assert.True(app.Eventually(Function() f.txtTargetWeight.Text = "11"))
            ' Loading the file both fills the box and sends the job, with 11 going out as 11000.
            Assert.True(app.Controller.Heard("< U,8000,90,9500,30,11000,10200,9800,10,5,5"))
        End Using
    End Sub
End Class
