Partial Class frmDataLogger
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataLogger))
        Me.txtSerialRead = New System.Windows.Forms.TextBox()
        Me.btnStartJob = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStatusStrip = New System.Windows.Forms.Label()
        Me.btnPauseJob = New System.Windows.Forms.Button()
        Me.btnAbortJob = New System.Windows.Forms.Button()
        Me.btnRetry = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBulkCutoffWeight = New System.Windows.Forms.TextBox()
        Me.txtBulkMotorSpeed = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDribbleCutoffWeight = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDribbleMotorSpeed = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTargetWeight = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCheckHi = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.chrtDataPlot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tableData = New System.Windows.Forms.DataGridView()
        Me.clmRun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnSaveJob = New System.Windows.Forms.Button()
        Me.btnLoadJob = New System.Windows.Forms.Button()
        Me.txtCheckLo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDropClosed = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDropOpen = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpControllerCommands = New System.Windows.Forms.GroupBox()
        Me.grpJobParameters = New System.Windows.Forms.GroupBox()
        Me.txtDribbleDelay = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveJobParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadJobParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppendDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLastRunOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLast5RunsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlignRunsInTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoZoomOnDribbleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.S4DiagnosticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtMotorSpeed = New System.Windows.Forms.TextBox()
        Me.boxRabbit = New System.Windows.Forms.PictureBox()
        Me.boxTurtle = New System.Windows.Forms.PictureBox()
        Me.boxTarget = New System.Windows.Forms.PictureBox()
        Me.boxBump = New System.Windows.Forms.PictureBox()
        Me.boxEval = New System.Windows.Forms.PictureBox()
        Me.boxOverweight = New System.Windows.Forms.PictureBox()
        Me.EditModesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.chrtDataPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpControllerCommands.SuspendLayout()
        Me.grpJobParameters.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxRabbit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxTurtle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxBump, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxEval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxOverweight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSerialRead
        '
        Me.txtSerialRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialRead.Location = New System.Drawing.Point(272, 125)
        Me.txtSerialRead.Name = "txtSerialRead"
        Me.txtSerialRead.ReadOnly = True
        Me.txtSerialRead.Size = New System.Drawing.Size(102, 26)
        Me.txtSerialRead.TabIndex = 0
        '
        'btnStartJob
        '
        Me.btnStartJob.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnStartJob.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStartJob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStartJob.Location = New System.Drawing.Point(11, 19)
        Me.btnStartJob.Name = "btnStartJob"
        Me.btnStartJob.Size = New System.Drawing.Size(86, 34)
        Me.btnStartJob.TabIndex = 1
        Me.btnStartJob.Text = "Start"
        Me.btnStartJob.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(0, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Status:"
        '
        'txtStatusStrip
        '
        Me.txtStatusStrip.AutoSize = True
        Me.txtStatusStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusStrip.ForeColor = System.Drawing.SystemColors.Control
        Me.txtStatusStrip.Location = New System.Drawing.Point(56, 27)
        Me.txtStatusStrip.Name = "txtStatusStrip"
        Me.txtStatusStrip.Size = New System.Drawing.Size(361, 20)
        Me.txtStatusStrip.TabIndex = 3
        Me.txtStatusStrip.Text = "Controller Not Found.... Cycle the Controller Power"
        '
        'btnPauseJob
        '
        Me.btnPauseJob.BackColor = System.Drawing.Color.Yellow
        Me.btnPauseJob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPauseJob.Location = New System.Drawing.Point(273, 19)
        Me.btnPauseJob.Name = "btnPauseJob"
        Me.btnPauseJob.Size = New System.Drawing.Size(87, 34)
        Me.btnPauseJob.TabIndex = 4
        Me.btnPauseJob.Text = "Pause"
        Me.btnPauseJob.UseVisualStyleBackColor = False
        '
        'btnAbortJob
        '
        Me.btnAbortJob.BackColor = System.Drawing.Color.Red
        Me.btnAbortJob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbortJob.Location = New System.Drawing.Point(140, 19)
        Me.btnAbortJob.Name = "btnAbortJob"
        Me.btnAbortJob.Size = New System.Drawing.Size(88, 34)
        Me.btnAbortJob.TabIndex = 5
        Me.btnAbortJob.Text = "Abort"
        Me.btnAbortJob.UseVisualStyleBackColor = False
        '
        'btnRetry
        '
        Me.btnRetry.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnRetry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetry.Location = New System.Drawing.Point(14, 51)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Size = New System.Drawing.Size(158, 30)
        Me.btnRetry.TabIndex = 6
        Me.btnRetry.Text = "Retry Connection"
        Me.btnRetry.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "1. Bulk Cutoff Weight:"
        '
        'txtBulkCutoffWeight
        '
        Me.txtBulkCutoffWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBulkCutoffWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkCutoffWeight.Location = New System.Drawing.Point(181, 27)
        Me.txtBulkCutoffWeight.Name = "txtBulkCutoffWeight"
        Me.txtBulkCutoffWeight.Size = New System.Drawing.Size(60, 26)
        Me.txtBulkCutoffWeight.TabIndex = 8
        Me.txtBulkCutoffWeight.Text = "0"
        '
        'txtBulkMotorSpeed
        '
        Me.txtBulkMotorSpeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBulkMotorSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkMotorSpeed.Location = New System.Drawing.Point(181, 59)
        Me.txtBulkMotorSpeed.Name = "txtBulkMotorSpeed"
        Me.txtBulkMotorSpeed.Size = New System.Drawing.Size(60, 26)
        Me.txtBulkMotorSpeed.TabIndex = 10
        Me.txtBulkMotorSpeed.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "2. Bulk Motor Speed:"
        '
        'txtDribbleCutoffWeight
        '
        Me.txtDribbleCutoffWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDribbleCutoffWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDribbleCutoffWeight.Location = New System.Drawing.Point(181, 91)
        Me.txtDribbleCutoffWeight.Name = "txtDribbleCutoffWeight"
        Me.txtDribbleCutoffWeight.Size = New System.Drawing.Size(60, 26)
        Me.txtDribbleCutoffWeight.TabIndex = 12
        Me.txtDribbleCutoffWeight.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "3. Dribble Cutoff Weight:"
        '
        'txtDribbleMotorSpeed
        '
        Me.txtDribbleMotorSpeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDribbleMotorSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDribbleMotorSpeed.Location = New System.Drawing.Point(181, 123)
        Me.txtDribbleMotorSpeed.Name = "txtDribbleMotorSpeed"
        Me.txtDribbleMotorSpeed.Size = New System.Drawing.Size(60, 26)
        Me.txtDribbleMotorSpeed.TabIndex = 14
        Me.txtDribbleMotorSpeed.Text = "2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "4. Dribble Motor Speed:"
        '
        'txtTargetWeight
        '
        Me.txtTargetWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetWeight.Location = New System.Drawing.Point(181, 155)
        Me.txtTargetWeight.Name = "txtTargetWeight"
        Me.txtTargetWeight.Size = New System.Drawing.Size(60, 26)
        Me.txtTargetWeight.TabIndex = 16
        Me.txtTargetWeight.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 20)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "5. Target Weight:"
        '
        'txtCheckHi
        '
        Me.txtCheckHi.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCheckHi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckHi.Location = New System.Drawing.Point(180, 187)
        Me.txtCheckHi.Name = "txtCheckHi"
        Me.txtCheckHi.Size = New System.Drawing.Size(61, 26)
        Me.txtCheckHi.TabIndex = 18
        Me.txtCheckHi.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "6. Final Check High:"
        '
        'txtStatus
        '
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(272, 177)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(102, 26)
        Me.txtStatus.TabIndex = 19
        '
        'chrtDataPlot
        '
        Me.chrtDataPlot.BackColor = System.Drawing.Color.Black
        ChartArea2.Name = "ChartArea1"
        Me.chrtDataPlot.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chrtDataPlot.Legends.Add(Legend2)
        Me.chrtDataPlot.Location = New System.Drawing.Point(370, 50)
        Me.chrtDataPlot.Name = "chrtDataPlot"
        Me.chrtDataPlot.Size = New System.Drawing.Size(873, 658)
        Me.chrtDataPlot.TabIndex = 20
        Me.chrtDataPlot.Text = "Chart1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(251, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Status:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(249, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Current Weight:"
        '
        'tableData
        '
        Me.tableData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tableData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmRun, Me.clmWeight, Me.clmTime, Me.clmTimeStamp})
        Me.tableData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.tableData.Location = New System.Drawing.Point(4, 564)
        Me.tableData.Name = "tableData"
        Me.tableData.ReadOnly = True
        Me.tableData.RowTemplate.Height = 26
        Me.tableData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tableData.Size = New System.Drawing.Size(376, 140)
        Me.tableData.TabIndex = 23
        '
        'clmRun
        '
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.clmRun.DefaultCellStyle = DataGridViewCellStyle1
        Me.clmRun.HeaderText = "Run #"
        Me.clmRun.Name = "clmRun"
        Me.clmRun.ReadOnly = True
        Me.clmRun.Width = 120
        '
        'clmWeight
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.Format = "N3"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.clmWeight.DefaultCellStyle = DataGridViewCellStyle2
        Me.clmWeight.HeaderText = "Weight"
        Me.clmWeight.Name = "clmWeight"
        Me.clmWeight.ReadOnly = True
        Me.clmWeight.Width = 120
        '
        'clmTime
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.Format = "N3"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.clmTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.clmTime.HeaderText = "Time (s)"
        Me.clmTime.Name = "clmTime"
        Me.clmTime.ReadOnly = True
        Me.clmTime.Width = 120
        '
        'clmTimeStamp
        '
        Me.clmTimeStamp.HeaderText = "TimeStamp"
        Me.clmTimeStamp.Name = "clmTimeStamp"
        Me.clmTimeStamp.ReadOnly = True
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdate.Location = New System.Drawing.Point(11, 59)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(86, 32)
        Me.btnUpdate.TabIndex = 27
        Me.btnUpdate.Text = "Edit Job"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnSaveJob
        '
        Me.btnSaveJob.BackColor = System.Drawing.Color.DarkOrange
        Me.btnSaveJob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveJob.Location = New System.Drawing.Point(273, 59)
        Me.btnSaveJob.Name = "btnSaveJob"
        Me.btnSaveJob.Size = New System.Drawing.Size(87, 32)
        Me.btnSaveJob.TabIndex = 29
        Me.btnSaveJob.Text = "Save Job"
        Me.btnSaveJob.UseVisualStyleBackColor = False
        '
        'btnLoadJob
        '
        Me.btnLoadJob.BackColor = System.Drawing.Color.Aqua
        Me.btnLoadJob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLoadJob.Location = New System.Drawing.Point(140, 59)
        Me.btnLoadJob.Name = "btnLoadJob"
        Me.btnLoadJob.Size = New System.Drawing.Size(88, 32)
        Me.btnLoadJob.TabIndex = 30
        Me.btnLoadJob.Text = "Load Job"
        Me.btnLoadJob.UseVisualStyleBackColor = False
        '
        'txtCheckLo
        '
        Me.txtCheckLo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCheckLo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckLo.Location = New System.Drawing.Point(180, 219)
        Me.txtCheckLo.Name = "txtCheckLo"
        Me.txtCheckLo.Size = New System.Drawing.Size(61, 26)
        Me.txtCheckLo.TabIndex = 32
        Me.txtCheckLo.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 223)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 20)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "7. Final Check Low:"
        '
        'txtDropClosed
        '
        Me.txtDropClosed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropClosed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropClosed.Location = New System.Drawing.Point(180, 283)
        Me.txtDropClosed.Name = "txtDropClosed"
        Me.txtDropClosed.Size = New System.Drawing.Size(61, 26)
        Me.txtDropClosed.TabIndex = 36
        Me.txtDropClosed.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 288)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 20)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "9. Drop Closed Delay:"
        '
        'txtDropOpen
        '
        Me.txtDropOpen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropOpen.Location = New System.Drawing.Point(180, 251)
        Me.txtDropOpen.Name = "txtDropOpen"
        Me.txtDropOpen.Size = New System.Drawing.Size(61, 26)
        Me.txtDropOpen.TabIndex = 34
        Me.txtDropOpen.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 254)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 20)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "8. Drop Open Delay:"
        '
        'grpControllerCommands
        '
        Me.grpControllerCommands.Controls.Add(Me.btnUpdate)
        Me.grpControllerCommands.Controls.Add(Me.btnSaveJob)
        Me.grpControllerCommands.Controls.Add(Me.btnPauseJob)
        Me.grpControllerCommands.Controls.Add(Me.btnStartJob)
        Me.grpControllerCommands.Controls.Add(Me.btnLoadJob)
        Me.grpControllerCommands.Controls.Add(Me.btnAbortJob)
        Me.grpControllerCommands.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpControllerCommands.ForeColor = System.Drawing.SystemColors.Control
        Me.grpControllerCommands.Location = New System.Drawing.Point(4, 461)
        Me.grpControllerCommands.Name = "grpControllerCommands"
        Me.grpControllerCommands.Size = New System.Drawing.Size(376, 97)
        Me.grpControllerCommands.TabIndex = 37
        Me.grpControllerCommands.TabStop = False
        Me.grpControllerCommands.Text = "Controller Commands"
        Me.grpControllerCommands.Visible = False
        '
        'grpJobParameters
        '
        Me.grpJobParameters.Controls.Add(Me.txtDribbleDelay)
        Me.grpJobParameters.Controls.Add(Me.Label14)
        Me.grpJobParameters.Controls.Add(Me.txtDribbleCutoffWeight)
        Me.grpJobParameters.Controls.Add(Me.Label2)
        Me.grpJobParameters.Controls.Add(Me.txtBulkCutoffWeight)
        Me.grpJobParameters.Controls.Add(Me.txtDropClosed)
        Me.grpJobParameters.Controls.Add(Me.Label3)
        Me.grpJobParameters.Controls.Add(Me.Label11)
        Me.grpJobParameters.Controls.Add(Me.txtBulkMotorSpeed)
        Me.grpJobParameters.Controls.Add(Me.txtDropOpen)
        Me.grpJobParameters.Controls.Add(Me.Label4)
        Me.grpJobParameters.Controls.Add(Me.Label12)
        Me.grpJobParameters.Controls.Add(Me.txtCheckLo)
        Me.grpJobParameters.Controls.Add(Me.Label5)
        Me.grpJobParameters.Controls.Add(Me.Label10)
        Me.grpJobParameters.Controls.Add(Me.txtDribbleMotorSpeed)
        Me.grpJobParameters.Controls.Add(Me.Label6)
        Me.grpJobParameters.Controls.Add(Me.txtTargetWeight)
        Me.grpJobParameters.Controls.Add(Me.Label7)
        Me.grpJobParameters.Controls.Add(Me.txtCheckHi)
        Me.grpJobParameters.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpJobParameters.ForeColor = System.Drawing.SystemColors.Control
        Me.grpJobParameters.Location = New System.Drawing.Point(4, 87)
        Me.grpJobParameters.Name = "grpJobParameters"
        Me.grpJobParameters.Size = New System.Drawing.Size(248, 352)
        Me.grpJobParameters.TabIndex = 38
        Me.grpJobParameters.TabStop = False
        Me.grpJobParameters.Text = "Job Parameters"
        '
        'txtDribbleDelay
        '
        Me.txtDribbleDelay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDribbleDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDribbleDelay.Location = New System.Drawing.Point(180, 314)
        Me.txtDribbleDelay.Name = "txtDribbleDelay"
        Me.txtDribbleDelay.Size = New System.Drawing.Size(61, 26)
        Me.txtDribbleDelay.TabIndex = 38
        Me.txtDribbleDelay.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 319)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(133, 20)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "10. Dribble Delay:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(251, 207)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 20)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Motor Speed:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ChartOptionsToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1232, 24)
        Me.MenuStrip1.TabIndex = 42
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearDataToolStripMenuItem, Me.SaveJobParametersToolStripMenuItem, Me.LoadJobParametersToolStripMenuItem, Me.SaveDataToolStripMenuItem, Me.SaveChartToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ClearDataToolStripMenuItem
        '
        Me.ClearDataToolStripMenuItem.Name = "ClearDataToolStripMenuItem"
        Me.ClearDataToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ClearDataToolStripMenuItem.Text = "Clear Chart/Table Data"
        '
        'SaveJobParametersToolStripMenuItem
        '
        Me.SaveJobParametersToolStripMenuItem.Name = "SaveJobParametersToolStripMenuItem"
        Me.SaveJobParametersToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SaveJobParametersToolStripMenuItem.Text = "Save Job Parameters"
        '
        'LoadJobParametersToolStripMenuItem
        '
        Me.LoadJobParametersToolStripMenuItem.Name = "LoadJobParametersToolStripMenuItem"
        Me.LoadJobParametersToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LoadJobParametersToolStripMenuItem.Text = "Load Job Parameters"
        '
        'SaveDataToolStripMenuItem
        '
        Me.SaveDataToolStripMenuItem.Name = "SaveDataToolStripMenuItem"
        Me.SaveDataToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SaveDataToolStripMenuItem.Text = "Save Table Data"
        '
        'SaveChartToolStripMenuItem
        '
        Me.SaveChartToolStripMenuItem.Name = "SaveChartToolStripMenuItem"
        Me.SaveChartToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SaveChartToolStripMenuItem.Text = "Save Chart JPG"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ChartOptionsToolStripMenuItem
        '
        Me.ChartOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppendDataToolStripMenuItem, Me.ShowLastRunOnlyToolStripMenuItem, Me.ShowLast5RunsToolStripMenuItem, Me.AlignRunsInTimeToolStripMenuItem, Me.AutoZoomOnDribbleToolStripMenuItem})
        Me.ChartOptionsToolStripMenuItem.Name = "ChartOptionsToolStripMenuItem"
        Me.ChartOptionsToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.ChartOptionsToolStripMenuItem.Text = "Chart Options"
        '
        'AppendDataToolStripMenuItem
        '
        Me.AppendDataToolStripMenuItem.CheckOnClick = True
        Me.AppendDataToolStripMenuItem.Name = "AppendDataToolStripMenuItem"
        Me.AppendDataToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AppendDataToolStripMenuItem.Text = "Append Data"
        '
        'ShowLastRunOnlyToolStripMenuItem
        '
        Me.ShowLastRunOnlyToolStripMenuItem.CheckOnClick = True
        Me.ShowLastRunOnlyToolStripMenuItem.Name = "ShowLastRunOnlyToolStripMenuItem"
        Me.ShowLastRunOnlyToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ShowLastRunOnlyToolStripMenuItem.Text = "Show Last Run Only"
        '
        'ShowLast5RunsToolStripMenuItem
        '
        Me.ShowLast5RunsToolStripMenuItem.Checked = True
        Me.ShowLast5RunsToolStripMenuItem.CheckOnClick = True
        Me.ShowLast5RunsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowLast5RunsToolStripMenuItem.Name = "ShowLast5RunsToolStripMenuItem"
        Me.ShowLast5RunsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ShowLast5RunsToolStripMenuItem.Text = "Show Last 5 Runs"
        '
        'AlignRunsInTimeToolStripMenuItem
        '
        Me.AlignRunsInTimeToolStripMenuItem.CheckOnClick = True
        Me.AlignRunsInTimeToolStripMenuItem.Name = "AlignRunsInTimeToolStripMenuItem"
        Me.AlignRunsInTimeToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AlignRunsInTimeToolStripMenuItem.Text = "Align Runs In Time"
        '
        'AutoZoomOnDribbleToolStripMenuItem
        '
        Me.AutoZoomOnDribbleToolStripMenuItem.Name = "AutoZoomOnDribbleToolStripMenuItem"
        Me.AutoZoomOnDribbleToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AutoZoomOnDribbleToolStripMenuItem.Text = "AutoZoom on Dribble"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.S4DiagnosticsToolStripMenuItem, Me.EditModesToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'S4DiagnosticsToolStripMenuItem
        '
        Me.S4DiagnosticsToolStripMenuItem.Name = "S4DiagnosticsToolStripMenuItem"
        Me.S4DiagnosticsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.S4DiagnosticsToolStripMenuItem.Text = "S4/S5/S6 Diagnostics"
        '
        'txtMotorSpeed
        '
        Me.txtMotorSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotorSpeed.Location = New System.Drawing.Point(272, 231)
        Me.txtMotorSpeed.Name = "txtMotorSpeed"
        Me.txtMotorSpeed.ReadOnly = True
        Me.txtMotorSpeed.Size = New System.Drawing.Size(102, 26)
        Me.txtMotorSpeed.TabIndex = 46
        Me.txtMotorSpeed.Text = "0"
        '
        'boxRabbit
        '
        Me.boxRabbit.Image = CType(resources.GetObject("boxRabbit.Image"), System.Drawing.Image)
        Me.boxRabbit.Location = New System.Drawing.Point(245, 337)
        Me.boxRabbit.Name = "boxRabbit"
        Me.boxRabbit.Size = New System.Drawing.Size(149, 118)
        Me.boxRabbit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.boxRabbit.TabIndex = 47
        Me.boxRabbit.TabStop = False
        Me.boxRabbit.Visible = False
        '
        'boxTurtle
        '
        Me.boxTurtle.Image = CType(resources.GetObject("boxTurtle.Image"), System.Drawing.Image)
        Me.boxTurtle.Location = New System.Drawing.Point(246, 337)
        Me.boxTurtle.Name = "boxTurtle"
        Me.boxTurtle.Size = New System.Drawing.Size(148, 118)
        Me.boxTurtle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.boxTurtle.TabIndex = 48
        Me.boxTurtle.TabStop = False
        Me.boxTurtle.Visible = False
        '
        'boxTarget
        '
        Me.boxTarget.Image = CType(resources.GetObject("boxTarget.Image"), System.Drawing.Image)
        Me.boxTarget.Location = New System.Drawing.Point(246, 337)
        Me.boxTarget.Name = "boxTarget"
        Me.boxTarget.Size = New System.Drawing.Size(148, 118)
        Me.boxTarget.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.boxTarget.TabIndex = 49
        Me.boxTarget.TabStop = False
        Me.boxTarget.Visible = False
        '
        'boxBump
        '
        Me.boxBump.Image = CType(resources.GetObject("boxBump.Image"), System.Drawing.Image)
        Me.boxBump.Location = New System.Drawing.Point(245, 337)
        Me.boxBump.Name = "boxBump"
        Me.boxBump.Size = New System.Drawing.Size(149, 118)
        Me.boxBump.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.boxBump.TabIndex = 50
        Me.boxBump.TabStop = False
        Me.boxBump.Visible = False
        '
        'boxEval
        '
        Me.boxEval.Image = CType(resources.GetObject("boxEval.Image"), System.Drawing.Image)
        Me.boxEval.Location = New System.Drawing.Point(245, 337)
        Me.boxEval.Name = "boxEval"
        Me.boxEval.Size = New System.Drawing.Size(149, 118)
        Me.boxEval.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.boxEval.TabIndex = 51
        Me.boxEval.TabStop = False
        Me.boxEval.Visible = False
        '
        'boxOverweight
        '
        Me.boxOverweight.Image = CType(resources.GetObject("boxOverweight.Image"), System.Drawing.Image)
        Me.boxOverweight.Location = New System.Drawing.Point(245, 337)
        Me.boxOverweight.Margin = New System.Windows.Forms.Padding(2)
        Me.boxOverweight.Name = "boxOverweight"
        Me.boxOverweight.Size = New System.Drawing.Size(149, 118)
        Me.boxOverweight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.boxOverweight.TabIndex = 0
        Me.boxOverweight.TabStop = False
        '
        'EditModesToolStripMenuItem
        '
        Me.EditModesToolStripMenuItem.Name = "EditModesToolStripMenuItem"
        Me.EditModesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EditModesToolStripMenuItem.Text = "Edit Modes"
        '
        'frmDataLogger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.MenuText
        Me.ClientSize = New System.Drawing.Size(1232, 716)
        Me.Controls.Add(Me.grpJobParameters)
        Me.Controls.Add(Me.boxOverweight)
        Me.Controls.Add(Me.boxTarget)
        Me.Controls.Add(Me.boxTurtle)
        Me.Controls.Add(Me.boxRabbit)
        Me.Controls.Add(Me.txtMotorSpeed)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grpControllerCommands)
        Me.Controls.Add(Me.tableData)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chrtDataPlot)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.btnRetry)
        Me.Controls.Add(Me.txtStatusStrip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSerialRead)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.boxEval)
        Me.Controls.Add(Me.boxBump)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmDataLogger"
        Me.Text = "RenteRen Remote Diagnostics and Operation V1.05 02/11/2018"
        CType(Me.chrtDataPlot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpControllerCommands.ResumeLayout(False)
        Me.grpJobParameters.ResumeLayout(False)
        Me.grpJobParameters.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxRabbit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxTurtle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxTarget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxBump, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxEval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxOverweight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
