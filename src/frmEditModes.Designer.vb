<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditModes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpMode = New System.Windows.Forms.GroupBox()
        Me.rdoAutoMode = New System.Windows.Forms.RadioButton()
        Me.rdoUserMode = New System.Windows.Forms.RadioButton()
        Me.grpAutoDump = New System.Windows.Forms.GroupBox()
        Me.rdoAutoDumpOff = New System.Windows.Forms.RadioButton()
        Me.rdoAutoDumpOn = New System.Windows.Forms.RadioButton()
        Me.rdoAutoDumpNA = New System.Windows.Forms.RadioButton()
        Me.grpAutoTare = New System.Windows.Forms.GroupBox()
        Me.rdoAutoTareOff = New System.Windows.Forms.RadioButton()
        Me.rdoAutoTareOn = New System.Windows.Forms.RadioButton()
        Me.grpMachine = New System.Windows.Forms.GroupBox()
        Me.rdoS4 = New System.Windows.Forms.RadioButton()
        Me.rdoS5 = New System.Windows.Forms.RadioButton()
        Me.rdoS6 = New System.Windows.Forms.RadioButton()
        Me.rdoS7 = New System.Windows.Forms.RadioButton()
        Me.grpDribGate = New System.Windows.Forms.GroupBox()
        Me.rdoDribGateOff = New System.Windows.Forms.RadioButton()
        Me.rdoDribGateOn = New System.Windows.Forms.RadioButton()
        Me.grpBagger = New System.Windows.Forms.GroupBox()
        Me.rdoBaggerOff = New System.Windows.Forms.RadioButton()
        Me.rdoBaggerOn = New System.Windows.Forms.RadioButton()
        Me.grpSyncDump = New System.Windows.Forms.GroupBox()
        Me.rdoSyncDumpOff = New System.Windows.Forms.RadioButton()
        Me.rdoSyncDumpOn = New System.Windows.Forms.RadioButton()
        Me.rdoSyncDumpNA = New System.Windows.Forms.RadioButton()
        Me.lblSettleTime = New System.Windows.Forms.Label()
        Me.txtSettleTime = New System.Windows.Forms.TextBox()
        Me.btnSendModes = New System.Windows.Forms.Button()
        Me.grpMode.SuspendLayout()
        Me.grpAutoDump.SuspendLayout()
        Me.grpAutoTare.SuspendLayout()
        Me.grpMachine.SuspendLayout()
        Me.grpDribGate.SuspendLayout()
        Me.grpBagger.SuspendLayout()
        Me.grpSyncDump.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMode
        '
        Me.grpMode.Controls.Add(Me.rdoAutoMode)
        Me.grpMode.Controls.Add(Me.rdoUserMode)
        Me.grpMode.Location = New System.Drawing.Point(12, 12)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(220, 60)
        Me.grpMode.TabIndex = 0
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "Mode"
        '
        'rdoAutoMode
        '
        Me.rdoAutoMode.AutoSize = True
        Me.rdoAutoMode.Location = New System.Drawing.Point(10, 25)
        Me.rdoAutoMode.Name = "rdoAutoMode"
        Me.rdoAutoMode.Size = New System.Drawing.Size(50, 17)
        Me.rdoAutoMode.TabIndex = 0
        Me.rdoAutoMode.TabStop = True
        Me.rdoAutoMode.Text = "Auto"
        Me.rdoAutoMode.UseVisualStyleBackColor = True
        '
        'rdoUserMode
        '
        Me.rdoUserMode.AutoSize = True
        Me.rdoUserMode.Location = New System.Drawing.Point(62, 25)
        Me.rdoUserMode.Name = "rdoUserMode"
        Me.rdoUserMode.Size = New System.Drawing.Size(50, 17)
        Me.rdoUserMode.TabIndex = 1
        Me.rdoUserMode.TabStop = True
        Me.rdoUserMode.Text = "User"
        Me.rdoUserMode.UseVisualStyleBackColor = True
        '
        'grpAutoDump
        '
        Me.grpAutoDump.Controls.Add(Me.rdoAutoDumpOff)
        Me.grpAutoDump.Controls.Add(Me.rdoAutoDumpOn)
        Me.grpAutoDump.Controls.Add(Me.rdoAutoDumpNA)
        Me.grpAutoDump.Location = New System.Drawing.Point(242, 12)
        Me.grpAutoDump.Name = "grpAutoDump"
        Me.grpAutoDump.Size = New System.Drawing.Size(220, 60)
        Me.grpAutoDump.TabIndex = 1
        Me.grpAutoDump.TabStop = False
        Me.grpAutoDump.Text = "Auto Dump"
        '
        'rdoAutoDumpOff
        '
        Me.rdoAutoDumpOff.AutoSize = True
        Me.rdoAutoDumpOff.Location = New System.Drawing.Point(10, 25)
        Me.rdoAutoDumpOff.Name = "rdoAutoDumpOff"
        Me.rdoAutoDumpOff.Size = New System.Drawing.Size(50, 17)
        Me.rdoAutoDumpOff.TabIndex = 0
        Me.rdoAutoDumpOff.TabStop = True
        Me.rdoAutoDumpOff.Text = "Off"
        Me.rdoAutoDumpOff.UseVisualStyleBackColor = True
        '
        'rdoAutoDumpOn
        '
        Me.rdoAutoDumpOn.AutoSize = True
        Me.rdoAutoDumpOn.Location = New System.Drawing.Point(62, 25)
        Me.rdoAutoDumpOn.Name = "rdoAutoDumpOn"
        Me.rdoAutoDumpOn.Size = New System.Drawing.Size(50, 17)
        Me.rdoAutoDumpOn.TabIndex = 1
        Me.rdoAutoDumpOn.TabStop = True
        Me.rdoAutoDumpOn.Text = "On"
        Me.rdoAutoDumpOn.UseVisualStyleBackColor = True
        '
        'rdoAutoDumpNA
        '
        Me.rdoAutoDumpNA.AutoSize = True
        Me.rdoAutoDumpNA.Location = New System.Drawing.Point(114, 25)
        Me.rdoAutoDumpNA.Name = "rdoAutoDumpNA"
        Me.rdoAutoDumpNA.Size = New System.Drawing.Size(50, 17)
        Me.rdoAutoDumpNA.TabIndex = 2
        Me.rdoAutoDumpNA.TabStop = True
        Me.rdoAutoDumpNA.Text = "NA"
        Me.rdoAutoDumpNA.UseVisualStyleBackColor = True
        '
        'grpAutoTare
        '
        Me.grpAutoTare.Controls.Add(Me.rdoAutoTareOff)
        Me.grpAutoTare.Controls.Add(Me.rdoAutoTareOn)
        Me.grpAutoTare.Location = New System.Drawing.Point(12, 82)
        Me.grpAutoTare.Name = "grpAutoTare"
        Me.grpAutoTare.Size = New System.Drawing.Size(220, 60)
        Me.grpAutoTare.TabIndex = 2
        Me.grpAutoTare.TabStop = False
        Me.grpAutoTare.Text = "Auto Tare"
        '
        'rdoAutoTareOff
        '
        Me.rdoAutoTareOff.AutoSize = True
        Me.rdoAutoTareOff.Location = New System.Drawing.Point(10, 25)
        Me.rdoAutoTareOff.Name = "rdoAutoTareOff"
        Me.rdoAutoTareOff.Size = New System.Drawing.Size(50, 17)
        Me.rdoAutoTareOff.TabIndex = 0
        Me.rdoAutoTareOff.TabStop = True
        Me.rdoAutoTareOff.Text = "Off"
        Me.rdoAutoTareOff.UseVisualStyleBackColor = True
        '
        'rdoAutoTareOn
        '
        Me.rdoAutoTareOn.AutoSize = True
        Me.rdoAutoTareOn.Location = New System.Drawing.Point(62, 25)
        Me.rdoAutoTareOn.Name = "rdoAutoTareOn"
        Me.rdoAutoTareOn.Size = New System.Drawing.Size(50, 17)
        Me.rdoAutoTareOn.TabIndex = 1
        Me.rdoAutoTareOn.TabStop = True
        Me.rdoAutoTareOn.Text = "On"
        Me.rdoAutoTareOn.UseVisualStyleBackColor = True
        '
        'grpMachine
        '
        Me.grpMachine.Controls.Add(Me.rdoS4)
        Me.grpMachine.Controls.Add(Me.rdoS5)
        Me.grpMachine.Controls.Add(Me.rdoS6)
        Me.grpMachine.Controls.Add(Me.rdoS7)
        Me.grpMachine.Location = New System.Drawing.Point(242, 82)
        Me.grpMachine.Name = "grpMachine"
        Me.grpMachine.Size = New System.Drawing.Size(220, 60)
        Me.grpMachine.TabIndex = 3
        Me.grpMachine.TabStop = False
        Me.grpMachine.Text = "Machine"
        '
        'rdoS4
        '
        Me.rdoS4.AutoSize = True
        Me.rdoS4.Location = New System.Drawing.Point(10, 25)
        Me.rdoS4.Name = "rdoS4"
        Me.rdoS4.Size = New System.Drawing.Size(50, 17)
        Me.rdoS4.TabIndex = 0
        Me.rdoS4.TabStop = True
        Me.rdoS4.Text = "S4"
        Me.rdoS4.UseVisualStyleBackColor = True
        '
        'rdoS5
        '
        Me.rdoS5.AutoSize = True
        Me.rdoS5.Location = New System.Drawing.Point(62, 25)
        Me.rdoS5.Name = "rdoS5"
        Me.rdoS5.Size = New System.Drawing.Size(50, 17)
        Me.rdoS5.TabIndex = 1
        Me.rdoS5.TabStop = True
        Me.rdoS5.Text = "S5"
        Me.rdoS5.UseVisualStyleBackColor = True
        '
        'rdoS6
        '
        Me.rdoS6.AutoSize = True
        Me.rdoS6.Location = New System.Drawing.Point(114, 25)
        Me.rdoS6.Name = "rdoS6"
        Me.rdoS6.Size = New System.Drawing.Size(50, 17)
        Me.rdoS6.TabIndex = 2
        Me.rdoS6.TabStop = True
        Me.rdoS6.Text = "S6"
        Me.rdoS6.UseVisualStyleBackColor = True
        '
        'rdoS7
        '
        Me.rdoS7.AutoSize = True
        Me.rdoS7.Location = New System.Drawing.Point(166, 25)
        Me.rdoS7.Name = "rdoS7"
        Me.rdoS7.Size = New System.Drawing.Size(50, 17)
        Me.rdoS7.TabIndex = 3
        Me.rdoS7.TabStop = True
        Me.rdoS7.Text = "S7"
        Me.rdoS7.UseVisualStyleBackColor = True
        '
        'grpDribGate
        '
        Me.grpDribGate.Controls.Add(Me.rdoDribGateOff)
        Me.grpDribGate.Controls.Add(Me.rdoDribGateOn)
        Me.grpDribGate.Location = New System.Drawing.Point(12, 152)
        Me.grpDribGate.Name = "grpDribGate"
        Me.grpDribGate.Size = New System.Drawing.Size(220, 60)
        Me.grpDribGate.TabIndex = 4
        Me.grpDribGate.TabStop = False
        Me.grpDribGate.Text = "Dribble Gate"
        '
        'rdoDribGateOff
        '
        Me.rdoDribGateOff.AutoSize = True
        Me.rdoDribGateOff.Location = New System.Drawing.Point(10, 25)
        Me.rdoDribGateOff.Name = "rdoDribGateOff"
        Me.rdoDribGateOff.Size = New System.Drawing.Size(50, 17)
        Me.rdoDribGateOff.TabIndex = 0
        Me.rdoDribGateOff.TabStop = True
        Me.rdoDribGateOff.Text = "Off"
        Me.rdoDribGateOff.UseVisualStyleBackColor = True
        '
        'rdoDribGateOn
        '
        Me.rdoDribGateOn.AutoSize = True
        Me.rdoDribGateOn.Location = New System.Drawing.Point(62, 25)
        Me.rdoDribGateOn.Name = "rdoDribGateOn"
        Me.rdoDribGateOn.Size = New System.Drawing.Size(50, 17)
        Me.rdoDribGateOn.TabIndex = 1
        Me.rdoDribGateOn.TabStop = True
        Me.rdoDribGateOn.Text = "On"
        Me.rdoDribGateOn.UseVisualStyleBackColor = True
        '
        'grpBagger
        '
        Me.grpBagger.Controls.Add(Me.rdoBaggerOff)
        Me.grpBagger.Controls.Add(Me.rdoBaggerOn)
        Me.grpBagger.Location = New System.Drawing.Point(242, 152)
        Me.grpBagger.Name = "grpBagger"
        Me.grpBagger.Size = New System.Drawing.Size(220, 60)
        Me.grpBagger.TabIndex = 5
        Me.grpBagger.TabStop = False
        Me.grpBagger.Text = "Bagger"
        '
        'rdoBaggerOff
        '
        Me.rdoBaggerOff.AutoSize = True
        Me.rdoBaggerOff.Location = New System.Drawing.Point(10, 25)
        Me.rdoBaggerOff.Name = "rdoBaggerOff"
        Me.rdoBaggerOff.Size = New System.Drawing.Size(50, 17)
        Me.rdoBaggerOff.TabIndex = 0
        Me.rdoBaggerOff.TabStop = True
        Me.rdoBaggerOff.Text = "Off"
        Me.rdoBaggerOff.UseVisualStyleBackColor = True
        '
        'rdoBaggerOn
        '
        Me.rdoBaggerOn.AutoSize = True
        Me.rdoBaggerOn.Location = New System.Drawing.Point(62, 25)
        Me.rdoBaggerOn.Name = "rdoBaggerOn"
        Me.rdoBaggerOn.Size = New System.Drawing.Size(50, 17)
        Me.rdoBaggerOn.TabIndex = 1
        Me.rdoBaggerOn.TabStop = True
        Me.rdoBaggerOn.Text = "On"
        Me.rdoBaggerOn.UseVisualStyleBackColor = True
        '
        'grpSyncDump
        '
        Me.grpSyncDump.Controls.Add(Me.rdoSyncDumpOff)
        Me.grpSyncDump.Controls.Add(Me.rdoSyncDumpOn)
        Me.grpSyncDump.Controls.Add(Me.rdoSyncDumpNA)
        Me.grpSyncDump.Location = New System.Drawing.Point(12, 222)
        Me.grpSyncDump.Name = "grpSyncDump"
        Me.grpSyncDump.Size = New System.Drawing.Size(220, 60)
        Me.grpSyncDump.TabIndex = 6
        Me.grpSyncDump.TabStop = False
        Me.grpSyncDump.Text = "Sync Dump"
        '
        'rdoSyncDumpOff
        '
        Me.rdoSyncDumpOff.AutoSize = True
        Me.rdoSyncDumpOff.Location = New System.Drawing.Point(10, 25)
        Me.rdoSyncDumpOff.Name = "rdoSyncDumpOff"
        Me.rdoSyncDumpOff.Size = New System.Drawing.Size(50, 17)
        Me.rdoSyncDumpOff.TabIndex = 0
        Me.rdoSyncDumpOff.TabStop = True
        Me.rdoSyncDumpOff.Text = "Off"
        Me.rdoSyncDumpOff.UseVisualStyleBackColor = True
        '
        'rdoSyncDumpOn
        '
        Me.rdoSyncDumpOn.AutoSize = True
        Me.rdoSyncDumpOn.Location = New System.Drawing.Point(62, 25)
        Me.rdoSyncDumpOn.Name = "rdoSyncDumpOn"
        Me.rdoSyncDumpOn.Size = New System.Drawing.Size(50, 17)
        Me.rdoSyncDumpOn.TabIndex = 1
        Me.rdoSyncDumpOn.TabStop = True
        Me.rdoSyncDumpOn.Text = "On"
        Me.rdoSyncDumpOn.UseVisualStyleBackColor = True
        '
        'rdoSyncDumpNA
        '
        Me.rdoSyncDumpNA.AutoSize = True
        Me.rdoSyncDumpNA.Location = New System.Drawing.Point(114, 25)
        Me.rdoSyncDumpNA.Name = "rdoSyncDumpNA"
        Me.rdoSyncDumpNA.Size = New System.Drawing.Size(50, 17)
        Me.rdoSyncDumpNA.TabIndex = 2
        Me.rdoSyncDumpNA.TabStop = True
        Me.rdoSyncDumpNA.Text = "NA"
        Me.rdoSyncDumpNA.UseVisualStyleBackColor = True
        '
        'lblSettleTime
        '
        Me.lblSettleTime.AutoSize = True
        Me.lblSettleTime.Location = New System.Drawing.Point(254, 240)
        Me.lblSettleTime.Name = "lblSettleTime"
        Me.lblSettleTime.Size = New System.Drawing.Size(110, 13)
        Me.lblSettleTime.TabIndex = 7
        Me.lblSettleTime.Text = "Settle Time (s):"
        '
        'txtSettleTime
        '
        Me.txtSettleTime.Location = New System.Drawing.Point(370, 237)
        Me.txtSettleTime.Name = "txtSettleTime"
        Me.txtSettleTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSettleTime.TabIndex = 8
        '
        'btnSendModes
        '
        Me.btnSendModes.Location = New System.Drawing.Point(12, 292)
        Me.btnSendModes.Name = "btnSendModes"
        Me.btnSendModes.Size = New System.Drawing.Size(450, 34)
        Me.btnSendModes.TabIndex = 9
        Me.btnSendModes.Text = "Send Modes"
        Me.btnSendModes.UseVisualStyleBackColor = True
        '
        'frmEditModes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 338)
        Me.Controls.Add(Me.btnSendModes)
        Me.Controls.Add(Me.txtSettleTime)
        Me.Controls.Add(Me.lblSettleTime)
        Me.Controls.Add(Me.grpSyncDump)
        Me.Controls.Add(Me.grpBagger)
        Me.Controls.Add(Me.grpDribGate)
        Me.Controls.Add(Me.grpMachine)
        Me.Controls.Add(Me.grpAutoTare)
        Me.Controls.Add(Me.grpAutoDump)
        Me.Controls.Add(Me.grpMode)
        Me.Name = "frmEditModes"
        Me.Text = "Edit Modes"
        Me.grpMode.ResumeLayout(False)
        Me.grpMode.PerformLayout()
        Me.grpAutoDump.ResumeLayout(False)
        Me.grpAutoDump.PerformLayout()
        Me.grpAutoTare.ResumeLayout(False)
        Me.grpAutoTare.PerformLayout()
        Me.grpMachine.ResumeLayout(False)
        Me.grpMachine.PerformLayout()
        Me.grpDribGate.ResumeLayout(False)
        Me.grpDribGate.PerformLayout()
        Me.grpBagger.ResumeLayout(False)
        Me.grpBagger.PerformLayout()
        Me.grpSyncDump.ResumeLayout(False)
        Me.grpSyncDump.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAutoMode As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUserMode As System.Windows.Forms.RadioButton
    Friend WithEvents grpAutoDump As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAutoDumpOff As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAutoDumpOn As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAutoDumpNA As System.Windows.Forms.RadioButton
    Friend WithEvents grpAutoTare As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAutoTareOff As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAutoTareOn As System.Windows.Forms.RadioButton
    Friend WithEvents grpMachine As System.Windows.Forms.GroupBox
    Friend WithEvents rdoS4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoS5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoS6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoS7 As System.Windows.Forms.RadioButton
    Friend WithEvents grpDribGate As System.Windows.Forms.GroupBox
    Friend WithEvents rdoDribGateOff As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDribGateOn As System.Windows.Forms.RadioButton
    Friend WithEvents grpBagger As System.Windows.Forms.GroupBox
    Friend WithEvents rdoBaggerOff As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBaggerOn As System.Windows.Forms.RadioButton
    Friend WithEvents grpSyncDump As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSyncDumpOff As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSyncDumpOn As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSyncDumpNA As System.Windows.Forms.RadioButton
    Friend WithEvents lblSettleTime As System.Windows.Forms.Label
    Friend WithEvents txtSettleTime As System.Windows.Forms.TextBox
    Friend WithEvents btnSendModes As System.Windows.Forms.Button
End Class
