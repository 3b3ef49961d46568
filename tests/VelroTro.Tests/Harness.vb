Imports System.IO
Imports System.Reflection
Imports System.Threading

' Every test runs the program against the one stand-in port, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The controller stand-in as the README starts it: socat offers a pseudo terminal as
''' /dev/ttyUSB0 and runs the stand-in behind it. What the stand-in prints is kept, so a test can
''' see each command that reached it.
''' </summary>
Public Class ControllerStandIn
    Implements IDisposable

    Public Const PortName = "/dev/ttyUSB0"
    Private ReadOnly Port As String
    Private ReadOnly Socat As Process
    Private ReadOnly Printed As New Text.StringBuilder

    ''' <summary>Another port and program, such as "sleep 60", make a port that never answers.</summary>
    Public Sub New(Optional port As String = PortName, Optional program As String = Nothing)
        Me.Port = port
        File.Delete(port)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Controller.exe")
        Socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & port & ",raw,echo=0 EXEC:""" & If(program, "mono " & exe) & """") With {
            .UseShellExecute = False, .RedirectStandardError = True})
        AddHandler Socat.ErrorDataReceived, Sub(sender, e)
                                                 SyncLock Printed
                                                     Printed.AppendLine(e.Data)
                                                 End SyncLock
                                             End Sub
        Socat.BeginErrorReadLine()
        Assert.True(Eventually(Function() File.Exists(port)), "the stand-in's port did not appear")
    End Sub

    ''' <summary>How many lines the stand-in printed that start so, such as "&lt; U," for the edits it got.</summary>
    Public Function Count(line As String) As Integer
        SyncLock Printed
            Return Printed.ToString().Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Count(Function(l) l.StartsWith(line))
        End SyncLock
    End Function

    ''' <summary>Waits until the stand-in has printed such a line the given number of times.</summary>
    Public Function Heard(line As String, Optional times As Integer = 1) As Boolean
        Return Eventually(Function() Count(line) >= times)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' socat removes its link when it ends on a TERM signal.
        If Not Socat.HasExited Then Process.Start("kill", CStr(Socat.Id)).WaitForExit()
        Socat.WaitForExit()
        Eventually(Function() Not File.Exists(Port))
    End Sub

    Public Shared Function Eventually(check As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        Do
            If check() Then Return True
            Thread.Sleep(100)
        Loop While Date.Now < until
        Return False
    End Function
End Class

''' <summary>
''' The program as its start makes it: the main form is the default instance of a thread of its
''' own, which runs its message loop. Tests reach its controls on that thread through Run, and
''' answer its prompts through their own controls, as a user would.
''' </summary>
Public Class ProgramUnderTest
    Implements IDisposable

    Public Const Disconnected = "Your RenteRen is now disconnected..."
    Public Property Form As frmDataLogger
    Public Property Controller As ControllerStandIn
    Private ReadOnly Ui As Thread

    ' The program's C:\RenteRen\... paths become names in this working folder.
    Public Shared ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "VelroTro.Tests", Guid.NewGuid().ToString())).FullName

    Shared Sub New()
        Environment.CurrentDirectory = Folder
    End Sub

    Public Sub New(Optional withController As Boolean = True)
        If withController Then Controller = New ControllerStandIn()
        Dim shown As New ManualResetEventSlim
        Dim failure As Exception = Nothing
        Ui = New Thread(Sub()
                            ' The test host drops what a thread throws, so it is kept for the message.
                            Try
                                Form = Global.VelroTro.My.MyProject.Forms.frmDataLogger
                                AddHandler Form.Shown, Sub() shown.Set()
                                Application.Run(Form)
                            Catch ex As Exception
                                failure = ex
                                shown.Set()
                            End Try
                        End Sub)
        Ui.SetApartmentState(ApartmentState.STA)
        Ui.Start()
        If Not shown.Wait(TimeSpan.FromSeconds(60)) OrElse failure IsNot Nothing Then
            ' What stands in its way, such as a message box or an error, is named.
            Assert.True(False, "the main window did not open; open: " & String.Join(" | ", Application.OpenForms.Cast(Of Form).Select(
                        Function(w) w.GetType().Name & " " & If(w.GetType().Name = "MessageBoxForm", CStr(Field(w, "msgbox_text")), w.Text))) &
                        "; status: " & Form?.txtStatusStrip.Text & "; DISPLAY " & Environment.GetEnvironmentVariable("DISPLAY") &
                        "; thrown: " & failure?.GetBaseException().ToString())
        End If
        If withController Then Assert.True(Eventually(Function() Form.txtTargetWeight.Text = "10"), "the controller's job was not shown")
    End Sub

    Public Function Run(Of T)(action As Func(Of T)) As T
        Return If(Form.IsDisposed, action(), CType(Form.Invoke(action), T))
    End Function

    Public Sub Run(action As Action)
        Form.Invoke(action)
    End Sub

    ''' <summary>Waits until a check on the form's thread holds.</summary>
    Public Function Eventually(check As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Return ControllerStandIn.Eventually(Function() Run(check), seconds)
    End Function

    ''' <summary>Clicks without waiting on the form's thread, as a click that opens a modal prompt needs.</summary>
    Public Sub Click(item As ToolStripItem)
        Form.BeginInvoke(New Action(AddressOf item.PerformClick))
    End Sub

    Public Sub Click(button As Button)
        Form.BeginInvoke(New Action(AddressOf button.PerformClick))
    End Sub

    ''' <summary>Waits for an open prompt of the given kind and answers it on its own thread.</summary>
    Public Shared Function Answer(isPrompt As Func(Of Form, Boolean), reply As Action(Of Form)) As Boolean
        Dim prompt As Form = Nothing
        If Not ControllerStandIn.Eventually(Function()
                                                prompt = Application.OpenForms.Cast(Of Form).FirstOrDefault(isPrompt)
                                                Return prompt IsNot Nothing
                                            End Function) Then Return False
        prompt.Invoke(Sub() reply(prompt))
        Return True
    End Function

    ''' <summary>Answers a message box with the given text, or that text and ": " and an error, by clicking its only button.</summary>
    Public Shared Function AnswerMessage(text As String) As Boolean
        Return Answer(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso (CStr(Field(f, "msgbox_text")) = text OrElse CStr(Field(f, "msgbox_text")).StartsWith(text & ": ")),
                      Sub(f) f.AcceptButton.PerformClick())
    End Function

    ''' <summary>Types the reply into the input box with the given title and clicks OK, or Cancel where the reply is Nothing.</summary>
    Public Function AnswerInput(title As String, reply As String) As Boolean
        Return Answer(Function(f) f.Text = title AndAlso f.Visible,
                      Sub(f)
                          If reply Is Nothing Then
                              f.CancelButton.PerformClick()
                          Else
                              f.Controls.OfType(Of TextBox).Single().Text = reply
                              f.AcceptButton.PerformClick()
                          End If
                      End Sub)
    End Function

    ''' <summary>Types a file name into the open file dialog and clicks its Save or Open button.</summary>
    Public Function AnswerFileDialog(fileName As String) As Boolean
        Return Answer(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible,
                      Sub(f)
                          Dim dialog = Field(f, "owner")
                          CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = fileName
                          CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                      End Sub)
    End Function

    Public Shared Function Field(owner As Object, name As String) As Object
        Dim type = owner.GetType()
        Do Until type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>Starts a job and waits until the controller has filled it and the run has ended.</summary>
    Public Sub RunJob()
        Run(Sub() Form.btnStartJob.PerformClick())
        Assert.True(Eventually(Function() Form.btnStartJob.Text = "Dump" AndAlso Form.btnStartJob.Visible, 30), "the run did not end")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program's end stops its connection watch, which the test process outlives; so the
        ' watch is told to stop here, and a disconnected message it already shows is answered.
        Dim watch = CType(Field(Form, "ConnectionCheckThread"), Thread)
        Form.GetType().GetField("bExitThread", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, True)
        If Not watch.Join(2500) Then AnswerMessage(Disconnected)
        If Not Form.IsDisposed Then Run(Sub() Form.Close())
        Assert.True(Ui.Join(TimeSpan.FromSeconds(30)), "the program did not end")
        Controller?.Dispose()
    End Sub
End Class
