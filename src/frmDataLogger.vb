Imports System.Threading                'exit thread requirement
Imports System.IO.Ports                 'Have to call out Serial Ports by tool box name
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDataLogger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before InitializeComponent, including the Stopwatch, the chart Series
    ''' and ConnectionCheckThread. So none of them may touch a control, since the controls do not
    ''' exist yet at that point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form dispose run even if disposing the component container
        ' throws. Skipping it would leave the window handle and child controls undisposed.
        Try
            ' components stays Nothing when the designer added no components. It is only disposed
            ' on an explicit Dispose, not from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents boxOverweight As System.Windows.Forms.PictureBox
    Friend WithEvents txtDribbleDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SaveJobParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadJobParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clmRun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents S4DiagnosticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditModesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The 1000 is the upper bound, not the count. Each array has 1001 slots, indexed 0 to 1000.
    ''' </summary>
    Dim ArrayTimes(1000) As Double
    Dim NextStartTimes(1000) As Double
    '''''' Handshake Definitions ''''''
    Dim DONE = 0                    'Q command  0
    ''' <summary>
    ''' These are declared without As, so at class level they are Object fields holding boxed
    ''' Integers, not Integer constants. Comparisons against them go through Object rules, and any
    ''' code in the form can reassign them.
    ''' </summary>
    Dim H001 = 1                    'Q command  1
    Dim H002 = 2                    'q command  2
    Dim H003 = 3                    'q command  3
    Dim H004 = 4                    'q command  4
    Dim DUMP1 = 5                   'Q command  5
    Dim DUMP2 = 6                   'Q command  6
    Dim RUN_PREP = 7                'Q command  7
    Dim INIT_MOTOR_ON = 8           'Q command  8
    Dim BULK = 9                    'Q command  9
    ''' <summary>
    ''' Values here are decimal, and the trailing column gives the same code in hex. For example, 10
    ''' is A, 11 is B, 16 is 10, 37 is 25 and 54 is 36. Keep both columns in step when a value
    ''' changes.
    ''' </summary>
    Dim DRIBBLE_DELAY = 10          'q command  A
    Dim DRIBBLE = 11                'Q command  B
    Dim EVAL = 12                   'Q command  C
    Dim EVAL_BUMP = 13              'Q command  D
    Dim AUTO_TARE = 14              'Q command  E
    Dim DRIBBLE_LEARN = 15          'Q command  F
    Dim MANUAL_DUMP1 = 16           'Q command 10
    Dim MANUAL_DUMP2 = 17           'Q command 11
    Dim SPLASH_DELAY = 37           'q command 25 (lol)
    Dim PERCENT_MAX_MOTOR_SPEED_BULK = 54 'q command 36 (unused?)
    ''' <summary>
    ''' The mailbox codes reuse 0 to 9, and the Q commands continue with 10 to 14. These are the
    ''' same numbers as DONE through AUTO_TARE. A received value only means a command or a handshake
    ''' state by the context it is read in, never by its number alone.
    ''' </summary>
    Dim CMD_ASK = 0                 'mailbox commands - from Master to Slave
    Dim CMD_ACK = 1                 'mailbox commands
    Dim CMD_NAK = 2                 'mailbox commands
    Dim CMD_DONE = 3                'mailbox commands
    Dim CMD_SLAVE = 4               'mailbox commands
    Dim CMD_ATWGHT = 5              'mailbox commands
    Dim CMD_SYNC_DUMP_EN = 6        'mailbox commands
    Dim CMD_SYNC_DUMP_DIS = 7       'mailbox commands
    Dim CMD_PAUSE = 8               'mailbox commands
    Dim CMD_ABORT = 9               'mailbox commands
    Dim CMD_SEND_LOG = 10           'Q Command
    Dim CMD_SEND_JOB = 11           'Q Command
    Dim CMD_SEND_STATUS = 12        'Q Command
    Dim CMD_HOLD = 13               'Q Command 
    Dim CMD_Request_Log = 14        'Q Command
    Dim CMD_SEND_MODES = 38         'Q Command ' this is new for talking with the S4Diagnostic Viewer

    '''''' Global Variables ''''''
    'Serial
    Dim ControllerPort As IO.Ports.SerialPort = Nothing ' Create the serial port for Controller Communication
    Dim ReturnString As String      'A string to hold any return strings
    Dim SerialPorts As Array        'An array to hold avalible serial ports
    Dim SerialData As Array         ' An array to hold parced data
    Dim JobSerialData As Array      ' An array of pased Job Data
    Dim LogSerialData As Array
    Dim ModeSerialData As Array ' The array of passed mode data
    Dim StatusSerialData As Array
    Dim Status As Integer = 0       'Numeric value of controller status
    Dim Weight As Double = 0     'store weight here for access by chart timer
    Dim ElapsedTime As Double = 0
    Dim RunTime As Double = 0

    Event DataReceived As SerialDataReceivedEventHandler


    'Flags
    Dim StartFlag As Boolean = False
    Dim StopFlag As Boolean = False
    Dim EvaluatingFlag As Boolean = False
    Dim IsWeighing As Boolean = False
    Dim JobNumber As Integer = 0
    Dim Stopwatch As New Stopwatch
    Dim SeriesName As String = ""
    Dim DataSeries As New System.Windows.Forms.DataVisualization.Charting.Series
    Dim MaxRunTime = 1
    Dim MaximumWeight = 0
    Dim IsPaused As Boolean = False
    Dim UpdatingLog As Boolean = False
    Dim UpdatingJob As Boolean = False
    Dim TargetPoint As Integer = 0
    Dim BusyFlag As Boolean = False
    Dim TotalRunTime As Double = 0
    Dim NextSeriesStartTime As Double = 0
    Dim ShowLastRunFlag As Boolean = False
    ''' <summary>
    ''' The chart starts in last-five-runs mode, and every other view option starts off. Changing
    ''' these defaults changes what the first run shows.
    ''' </summary>
    Dim ShowLastFiveFlag As Boolean = True
    Dim AppendChartFlag As Boolean = False
    Dim AlignTimeFlag As Boolean = False
    Dim AutoZoomFlag As Boolean = False
    Dim ChartContainsDataFlag As Boolean = False
    Dim TempTimeHolder As Double = 0

    Dim ScaleFactorHigh = 0
    Dim ScaleFactorLow = 0
    Dim ScaleFactor = 0
    Dim FakeDribble = 0
    Dim FakeBulk = 0

    'NO data 
    Dim Disconnected As Boolean = True 'used to display message in chart when not connected

    'Add some mode date varialbes..
    Dim Mode As String = ""
    Dim AutoDump As String = ""
    Dim AutoTare As String = ""
    Dim Settle As Double = 0.0
    Dim Machine As String = ""
    Dim DribGate As String = ""
    Dim Bagger As String = ""
    Dim SyncDump As String = ""

    'Connection Check
    Dim ConnectionCheckThread As New Thread( _
  New ThreadStart(AddressOf IsItConnected))
    ''' <summary>
    ''' This defaults to False. ConnectionCheckThread above is only constructed with the form, not
    ''' started, and runs IsItConnected once started.
    ''' </summary>
    Dim bExitThread As Boolean

End Class
