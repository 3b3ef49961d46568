<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnostics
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
        Me.btnVibrator = New System.Windows.Forms.Button()
        Me.btnBagger = New System.Windows.Forms.Button()
        Me.btnDribble = New System.Windows.Forms.Button()
        Me.btnDump = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnVibrator
        '
        Me.btnVibrator.BackColor = System.Drawing.Color.Silver
        Me.btnVibrator.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnVibrator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnVibrator.Location = New System.Drawing.Point(249, 57)
        Me.btnVibrator.Name = "btnVibrator"
        Me.btnVibrator.Size = New System.Drawing.Size(141, 34)
        Me.btnVibrator.TabIndex = 2
        Me.btnVibrator.Text = "Toggle Vibrator"
        Me.btnVibrator.UseVisualStyleBackColor = False
        '
        'btnBagger
        '
        Me.btnBagger.BackColor = System.Drawing.Color.Silver
        Me.btnBagger.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBagger.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBagger.Location = New System.Drawing.Point(249, 113)
        Me.btnBagger.Name = "btnBagger"
        Me.btnBagger.Size = New System.Drawing.Size(141, 34)
        Me.btnBagger.TabIndex = 7
        Me.btnBagger.Text = "Toggle Bagger Solenoid"
        Me.btnBagger.UseVisualStyleBackColor = False
        '
        'btnDribble
        '
        Me.btnDribble.BackColor = System.Drawing.Color.Silver
        Me.btnDribble.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDribble.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDribble.Location = New System.Drawing.Point(57, 113)
        Me.btnDribble.Name = "btnDribble"
        Me.btnDribble.Size = New System.Drawing.Size(141, 34)
        Me.btnDribble.TabIndex = 6
        Me.btnDribble.Text = "Toggle Dribble Gate"
        Me.btnDribble.UseVisualStyleBackColor = False
        '
        'btnDump
        '
        Me.btnDump.BackColor = System.Drawing.Color.Silver
        Me.btnDump.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDump.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDump.Location = New System.Drawing.Point(57, 57)
        Me.btnDump.Name = "btnDump"
        Me.btnDump.Size = New System.Drawing.Size(141, 34)
        Me.btnDump.TabIndex = 5
        Me.btnDump.Text = "Toggle Dump Solenoid"
        Me.btnDump.UseVisualStyleBackColor = False
        '
        'frmDiagnostics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 205)
        Me.Controls.Add(Me.btnBagger)
        Me.Controls.Add(Me.btnDribble)
        Me.Controls.Add(Me.btnDump)
        Me.Controls.Add(Me.btnVibrator)
        Me.Name = "frmDiagnostics"
        Me.Text = "frmDiagnostics"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnVibrator As System.Windows.Forms.Button
    Friend WithEvents btnBagger As System.Windows.Forms.Button
    Friend WithEvents btnDribble As System.Windows.Forms.Button
    Friend WithEvents btnDump As System.Windows.Forms.Button
End Class
