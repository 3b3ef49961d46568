' Stand-in for the weighing and filling controller. Run it behind a pseudo terminal that the
' program's port scan lists, for example:
'   socat PTY,link=/dev/ttyUSB0,raw,echo=0 EXEC:"mono Controller.exe"
' It reads the program's commands on standard input, answers and streams its status on standard
' output, and prints each command and each output it switches on standard error.
Imports System.Threading

Module Controller
    ' Status codes, as frmDataLogger names them.
    Const RUN_PREP = 7, BULK = 9, DRIBBLE_DELAY = 10, DRIBBLE = 11, EVAL = 12, DUMP1 = 5, DUMP2 = 6
    Const TickMs = 200

    ' A job in the order of the U command: bulk cutoff, bulk speed, dribble cutoff, dribble speed,
    ' target, check high, check low (weights x1000), drop open, drop closed, dribble delay (x10).
    ' Speeds are kept x54, as the controller reports them.
    ' A slot that was never saved holds the factory job.
    ReadOnly FactoryJob As Integer() = {8000, 4860, 9500, 1620, 10000, 10200, 9800, 10, 5, 5}
    ReadOnly Jobs As New Dictionary(Of Integer, Integer())
    Dim JobNumber As Integer = 1
    Dim Job As Integer() = CType(FactoryJob.Clone(), Integer())
    ' Mode, auto dump, auto tare, settle x100, machine, dribble gate, bagger, sync dump.
    Dim Modes As String() = {"0", "0", "1", "150", "5", "1", "0", "2"}
    Dim Status As Integer = 0
    Dim Weight As Integer = 0
    Dim Speed As Integer = 0
    Dim Paused As Boolean = False
    Dim Held As Integer = 0 ' ms spent in the current timed step
    ReadOnly Gate As New Object

    Sub Main()
        Dim ticker As New Thread(AddressOf Run) With {.IsBackground = True}
        ticker.Start()
        Do
            Dim line = Console.In.ReadLine()
            If line Is Nothing Then Exit Do
            line = line.Trim()
            If line = "" Then Continue Do
            Console.Error.WriteLine("< " & line)
            SyncLock Gate
                Command(line)
            End SyncLock
        Loop
    End Sub

    Sub Command(line As String)
        Dim fields = line.Split(","c)
        Select Case line(0)
            Case "R"c
                SendJob()
            Case "U"c
                For i = 0 To 9
                    Job(i) = CInt(Val(fields(i + 1)))
                Next
                Job(1) *= 54
                Job(3) *= 54
                SendJob()
            Case "F"c
                Jobs(JobNumber) = CType(Job.Clone(), Integer())
                Console.Error.WriteLine("job " & JobNumber & " saved")
            Case "L"c
                JobNumber = CInt(Val(line.Substring(1)))
                Job = CType(If(Jobs.ContainsKey(JobNumber), Jobs(JobNumber), FactoryJob).Clone(), Integer())
                Console.Error.WriteLine("job " & JobNumber & " loaded")
            Case "S"c
                If Status > 4 Then Return
                Status = If(Weight > 0, DUMP1, RUN_PREP)
                Held = 0
                Paused = False
            Case "P"c
                Paused = Not Paused
                Console.Error.WriteLine(If(Paused, "paused", "resumed"))
            Case "A"c
                Status = 0
                Speed = 0
                Paused = False
                Console.Error.WriteLine("aborted")
            Case "M"c
                Send("38,0,0," & String.Join(",", Modes))
            Case "N"c
                Modes = fields.Skip(1).Take(8).ToArray()
                Console.Error.WriteLine("modes " & String.Join(",", Modes))
            Case "Z"c, "V"c, "Y"c, "T"c, "X"c, "Q"c, "W"c, "O"c
                Dim outputs = {"dump gate on", "dump gate off", "dribble gate on", "dribble gate off", "bagger on", "bagger off", "vibrator on", "vibrator off"}
                Console.Error.WriteLine(outputs("ZVYTXQWO".IndexOf(line(0))))
        End Select
    End Sub

    Sub SendJob()
        Send("11," & JobNumber & ",0," & String.Join(",", Job) & "," & If(Job(9) > 0, 1, 0))
    End Sub

    Sub Send(line As String)
        Console.Out.Write(line & vbLf)
        Console.Out.Flush()
    End Sub

    ' Every tick moves the fill cycle on one step and sends the status line.
    Sub Run()
        Do
            SyncLock Gate
                If Not Paused Then Advance()
                Send("10," & Status & ",0," & Weight & "," & Speed)
            End SyncLock
            Thread.Sleep(TickMs)
        Loop
    End Sub

    Sub Advance()
        Held += TickMs
        Select Case Status
            Case RUN_PREP
                Status = BULK
            Case BULK
                Speed = Job(1)
                Weight = Math.Min(Job(0), Weight + Math.Max(Job(0) \ 8, 1))
                If Weight >= Job(0) Then MoveTo(If(Job(9) > 0, DRIBBLE_DELAY, DRIBBLE))
            Case DRIBBLE_DELAY
                Speed = 0
                If Held >= Job(9) * 100 Then MoveTo(DRIBBLE)
            Case DRIBBLE
                Speed = Job(3)
                Weight = Math.Min(Job(2), Weight + Math.Max((Job(2) - Job(0)) \ 5, 1))
                If Weight >= Job(2) Then MoveTo(EVAL)
            Case EVAL
                ' What is still falling lands while the weight settles.
                Speed = 0
                Weight = Math.Min(Job(4), Weight + Math.Max((Job(4) - Job(2)) \ 3, 1))
                If Held >= Val(Modes(3)) * 10 Then MoveTo(0)
            Case DUMP1
                Weight = Math.Max(0, Weight - Math.Max(Job(4) \ 3, 1))
                If Held >= Job(7) * 100 AndAlso Weight = 0 Then MoveTo(DUMP2)
            Case DUMP2
                If Held >= Job(8) * 100 Then MoveTo(0)
        End Select
    End Sub

    Sub MoveTo(nextStatus As Integer)
        Status = nextStatus
        Held = 0
    End Sub
End Module
