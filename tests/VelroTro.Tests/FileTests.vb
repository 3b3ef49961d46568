Imports System.IO

''' <summary>Jobs 12 and 13: the table and the window saved to files.</summary>
Public Class FileTests

    <Fact>
    Public Sub TableDataIsSavedAsCsvWithCommasInValuesTurnedToSemicolons()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            Dim saved = Path.Combine(Environment.CurrentDirectory, "table.csv")
            app.RunJob()
            Dim time = app.Run(Function() f.tableData.Rows(0).Cells(2).Value)
            ' An empty cell keeps its place between the separators.
            app.Run(Sub()
                        f.tableData.Rows(0).Cells(1).Value = Nothing
                        f.tableData.Rows(0).Cells(3).Value = "Dec 15, 2026"
                    End Sub)
            app.Click(f.SaveDataToolStripMenuItem)
            Assert.True(app.AnswerFileDialog(saved))
            Assert.True(ControllerStandIn.Eventually(Function() File.Exists(saved)))
            Dim lines = File.ReadAllLines(saved)
            Assert.Equal("Run #,Weight,Time (s),TimeStamp,", lines(0))
            Assert.Equal("1,," & CStr(time) & ",Dec 15; 2026,", lines(1))
            ' A file that another program holds open can't be replaced, and the user is told.
            Using held As New FileStream(saved, FileMode.Open, FileAccess.Read, FileShare.None)
                app.Click(f.SaveDataToolStripMenuItem)
                Dim replace = Task.Run(Function() ProgramUnderTest.AnswerMessage("""" & saved & """ already exists. Do you want to overwrite it?"))
                Assert.True(app.AnswerFileDialog(saved))
                Assert.True(replace.Result)
                Assert.True(ProgramUnderTest.AnswerMessage("The table could not be saved"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheChartIsSavedAsAJpegPictureOfTheWindow()
        Using app As New ProgramUnderTest()
            Dim f = app.Form
            Dim saved = Path.Combine(Environment.CurrentDirectory, "chart.jpg")
            ' The picture reaches 350 by 200 past the window, which X refuses off the screen; each new
            ' window in this process opens further down, so this one goes where the first opens.
            app.Run(Sub() f.Location = Drawing.Point.Empty)
            app.Click(f.SaveChartToolStripMenuItem)
            Assert.True(app.AnswerFileDialog(saved))
            Assert.True(ControllerStandIn.Eventually(Function() File.Exists(saved)))
            Dim bounds = app.Run(Function() f.Bounds)
            Using picture = Drawing.Image.FromFile(saved)
                Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, picture.RawFormat.Guid)
                Assert.Equal(New Drawing.Size(bounds.Width + 350, bounds.Height + 200), picture.Size)
            End Using
        End Using
    End Sub
End Class
