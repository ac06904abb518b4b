<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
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
        Me.components = New System.ComponentModel.Container
        Me.rdbShutdown = New System.Windows.Forms.RadioButton
        Me.rdbProcess = New System.Windows.Forms.RadioButton
        Me.txtProcess = New System.Windows.Forms.TextBox
        Me.cmdvisualtest = New System.Windows.Forms.CheckBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.dtpTime = New System.Windows.Forms.DateTimePicker
        Me.btnStart = New System.Windows.Forms.Button
        Me.tmrShutdown = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'rdbShutdown
        '
        Me.rdbShutdown.AutoSize = True
        Me.rdbShutdown.Checked = True
        Me.rdbShutdown.Location = New System.Drawing.Point(12, 12)
        Me.rdbShutdown.Name = "rdbShutdown"
        Me.rdbShutdown.Size = New System.Drawing.Size(115, 17)
        Me.rdbShutdown.TabIndex = 0
        Me.rdbShutdown.TabStop = True
        Me.rdbShutdown.Text = "&Spegni il computer"
        Me.rdbShutdown.UseVisualStyleBackColor = True
        '
        'rdbProcess
        '
        Me.rdbProcess.AutoSize = True
        Me.rdbProcess.Location = New System.Drawing.Point(12, 38)
        Me.rdbProcess.Name = "rdbProcess"
        Me.rdbProcess.Size = New System.Drawing.Size(122, 17)
        Me.rdbProcess.TabIndex = 1
        Me.rdbProcess.Text = "&Termina il processo:"
        Me.rdbProcess.UseVisualStyleBackColor = True
        '
        'txtProcess
        '
        Me.txtProcess.Location = New System.Drawing.Point(150, 37)
        Me.txtProcess.Name = "txtProcess"
        Me.txtProcess.ReadOnly = True
        Me.txtProcess.Size = New System.Drawing.Size(170, 20)
        Me.txtProcess.TabIndex = 2
        '
        'cmdvisualtest
        '
        Me.cmdvisualtest.AutoSize = True
        Me.cmdvisualtest.Location = New System.Drawing.Point(12, 68)
        Me.cmdvisualtest.Name = "cmdvisualtest"
        Me.cmdvisualtest.Size = New System.Drawing.Size(264, 17)
        Me.cmdvisualtest.TabIndex = 3
        Me.cmdvisualtest.Text = "&Visualizza un messaggio prima dello spegnimento"
        Me.cmdvisualtest.UseVisualStyleBackColor = True
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(9, 104)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(41, 13)
        Me.lblTime.TabIndex = 4
        Me.lblTime.Text = "Orario:"
        '
        'dtpTime
        '
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTime.Location = New System.Drawing.Point(62, 100)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(100, 20)
        Me.dtpTime.TabIndex = 5
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(220, 97)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(100, 26)
        Me.btnStart.TabIndex = 6
        Me.btnStart.Text = "&Avvia"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'tmrShutdown
        '
        Me.tmrShutdown.Interval = 1000
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 140)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.dtpTime)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.cmdvisualtest)
        Me.Controls.Add(Me.txtProcess)
        Me.Controls.Add(Me.rdbProcess)
        Me.Controls.Add(Me.rdbShutdown)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "mainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OffTime"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdbShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents rdbProcess As System.Windows.Forms.RadioButton
    Friend WithEvents txtProcess As System.Windows.Forms.TextBox
    Friend WithEvents cmdvisualtest As System.Windows.Forms.CheckBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents tmrShutdown As System.Windows.Forms.Timer
End Class
