<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class processSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(processSelect))
        Me.lstProcess = New System.Windows.Forms.ListBox
        Me.lblIntProcSelect = New System.Windows.Forms.Label
        Me.BtnUpgProcess = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSelez = New System.Windows.Forms.Button
        Me.lblSelectProcess = New System.Windows.Forms.Label
        Me.txtSelectProcess = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lstProcess
        '
        Me.lstProcess.FormattingEnabled = True
        Me.lstProcess.Location = New System.Drawing.Point(12, 40)
        Me.lstProcess.Name = "lstProcess"
        Me.lstProcess.ScrollAlwaysVisible = True
        Me.lstProcess.Size = New System.Drawing.Size(308, 160)
        Me.lstProcess.Sorted = True
        Me.lstProcess.TabIndex = 0
        '
        'lblIntProcSelect
        '
        Me.lblIntProcSelect.AutoSize = True
        Me.lblIntProcSelect.Location = New System.Drawing.Point(9, 21)
        Me.lblIntProcSelect.Name = "lblIntProcSelect"
        Me.lblIntProcSelect.Size = New System.Drawing.Size(167, 13)
        Me.lblIntProcSelect.TabIndex = 1
        Me.lblIntProcSelect.Text = "Seleziona il processo da terminare"
        '
        'BtnUpgProcess
        '
        Me.BtnUpgProcess.Location = New System.Drawing.Point(191, 4)
        Me.BtnUpgProcess.Name = "BtnUpgProcess"
        Me.BtnUpgProcess.Size = New System.Drawing.Size(129, 30)
        Me.BtnUpgProcess.TabIndex = 2
        Me.BtnUpgProcess.Text = "Aggiorna &processi"
        Me.BtnUpgProcess.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(168, 251)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 26)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Annulla"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSelez
        '
        Me.btnSelez.Enabled = False
        Me.btnSelez.Location = New System.Drawing.Point(62, 251)
        Me.btnSelez.Name = "btnSelez"
        Me.btnSelez.Size = New System.Drawing.Size(100, 26)
        Me.btnSelez.TabIndex = 4
        Me.btnSelez.Text = "&Seleziona"
        Me.btnSelez.UseVisualStyleBackColor = True
        '
        'lblSelectProcess
        '
        Me.lblSelectProcess.AutoSize = True
        Me.lblSelectProcess.Location = New System.Drawing.Point(9, 220)
        Me.lblSelectProcess.Name = "lblSelectProcess"
        Me.lblSelectProcess.Size = New System.Drawing.Size(110, 13)
        Me.lblSelectProcess.TabIndex = 6
        Me.lblSelectProcess.Text = "Processo selezionato:"
        '
        'txtSelectProcess
        '
        Me.txtSelectProcess.Location = New System.Drawing.Point(125, 217)
        Me.txtSelectProcess.Name = "txtSelectProcess"
        Me.txtSelectProcess.ReadOnly = True
        Me.txtSelectProcess.Size = New System.Drawing.Size(195, 20)
        Me.txtSelectProcess.TabIndex = 7
        '
        'processSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 289)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtSelectProcess)
        Me.Controls.Add(Me.lblSelectProcess)
        Me.Controls.Add(Me.btnSelez)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.BtnUpgProcess)
        Me.Controls.Add(Me.lblIntProcSelect)
        Me.Controls.Add(Me.lstProcess)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(348, 305)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(348, 305)
        Me.Name = "processSelect"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstProcess As System.Windows.Forms.ListBox
    Friend WithEvents lblIntProcSelect As System.Windows.Forms.Label
    Friend WithEvents BtnUpgProcess As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelez As System.Windows.Forms.Button
    Friend WithEvents lblSelectProcess As System.Windows.Forms.Label
    Friend WithEvents txtSelectProcess As System.Windows.Forms.TextBox
End Class
