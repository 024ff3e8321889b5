<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdPause As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdResume As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdComPorts As System.Windows.Forms.Button
    Public WithEvents panComPort As System.Windows.Forms.PictureBox
    Public WithEvents panExcel As System.Windows.Forms.PictureBox
    Public WithEvents panStatus As System.Windows.Forms.Label
    Public WithEvents lblExcel As System.Windows.Forms.Label
    Public WithEvents lblComPort As System.Windows.Forms.Label
    Public WithEvents imgExcel As System.Windows.Forms.PictureBox
    Public WithEvents imgComPort As System.Windows.Forms.PictureBox
    Public WithEvents fraStatus As System.Windows.Forms.GroupBox
    Public WithEvents Comm As System.Windows.Forms.PictureBox
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdResume = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraStatus = New System.Windows.Forms.GroupBox()
        Me.cmdComPorts = New System.Windows.Forms.Button()
        Me.panComPort = New System.Windows.Forms.PictureBox()
        Me.panExcel = New System.Windows.Forms.PictureBox()
        Me.panStatus = New System.Windows.Forms.Label()
        Me.lblExcel = New System.Windows.Forms.Label()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.imgExcel = New System.Windows.Forms.PictureBox()
        Me.imgComPort = New System.Windows.Forms.PictureBox()
        Me.Comm = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.fraStatus.SuspendLayout
        CType(Me.panComPort,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.panExcel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.imgExcel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.imgComPort,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Comm,System.ComponentModel.ISupportInitialize).BeginInit
        Me.MainMenu1.SuspendLayout
        Me.SuspendLayout
        '
        'cmdPause
        '
        Me.cmdPause.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPause.Enabled = false
        Me.cmdPause.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPause.Location = New System.Drawing.Point(128, 170)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPause.Size = New System.Drawing.Size(73, 49)
        Me.cmdPause.TabIndex = 12
        Me.cmdPause.Text = "&Pause"
        Me.cmdPause.UseVisualStyleBackColor = false
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = false
        Me.cmdStop.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(216, 170)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(73, 49)
        Me.cmdStop.TabIndex = 11
        Me.cmdStop.Text = "S&top"
        Me.cmdStop.UseVisualStyleBackColor = false
        '
        'cmdResume
        '
        Me.cmdResume.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResume.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdResume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResume.Location = New System.Drawing.Point(128, 170)
        Me.cmdResume.Name = "cmdResume"
        Me.cmdResume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResume.Size = New System.Drawing.Size(73, 49)
        Me.cmdResume.TabIndex = 10
        Me.cmdResume.Text = "&Resume"
        Me.cmdResume.UseVisualStyleBackColor = false
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(40, 170)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(73, 49)
        Me.cmdStart.TabIndex = 9
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = false
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(120, 235)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 25)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = false
        '
        'fraStatus
        '
        Me.fraStatus.BackColor = System.Drawing.SystemColors.Control
        Me.fraStatus.Controls.Add(Me.cmdComPorts)
        Me.fraStatus.Controls.Add(Me.panComPort)
        Me.fraStatus.Controls.Add(Me.panExcel)
        Me.fraStatus.Controls.Add(Me.panStatus)
        Me.fraStatus.Controls.Add(Me.lblExcel)
        Me.fraStatus.Controls.Add(Me.lblComPort)
        Me.fraStatus.Controls.Add(Me.imgExcel)
        Me.fraStatus.Controls.Add(Me.imgComPort)
        Me.fraStatus.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.fraStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStatus.Location = New System.Drawing.Point(24, 28)
        Me.fraStatus.Name = "fraStatus"
        Me.fraStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStatus.Size = New System.Drawing.Size(281, 129)
        Me.fraStatus.TabIndex = 1
        Me.fraStatus.TabStop = false
        Me.fraStatus.Text = "Status"
        '
        'cmdComPorts
        '
        Me.cmdComPorts.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComPorts.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdComPorts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdComPorts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComPorts.Location = New System.Drawing.Point(184, 16)
        Me.cmdComPorts.Name = "cmdComPorts"
        Me.cmdComPorts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdComPorts.Size = New System.Drawing.Size(65, 33)
        Me.cmdComPorts.TabIndex = 0
        Me.cmdComPorts.Text = "S&elect COM port"
        Me.cmdComPorts.UseVisualStyleBackColor = false
        '
        'panComPort
        '
        Me.panComPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.panComPort.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panComPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.panComPort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.panComPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panComPort.Location = New System.Drawing.Point(8, 24)
        Me.panComPort.Name = "panComPort"
        Me.panComPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panComPort.Size = New System.Drawing.Size(25, 25)
        Me.panComPort.TabIndex = 4
        Me.panComPort.TabStop = false
        '
        'panExcel
        '
        Me.panExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.panExcel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.panExcel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.panExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panExcel.Location = New System.Drawing.Point(8, 56)
        Me.panExcel.Name = "panExcel"
        Me.panExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panExcel.Size = New System.Drawing.Size(25, 25)
        Me.panExcel.TabIndex = 5
        Me.panExcel.TabStop = false
        '
        'panStatus
        '
        Me.panStatus.BackColor = System.Drawing.SystemColors.Control
        Me.panStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.panStatus.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.panStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panStatus.Location = New System.Drawing.Point(8, 88)
        Me.panStatus.Name = "panStatus"
        Me.panStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.panStatus.Size = New System.Drawing.Size(265, 32)
        Me.panStatus.TabIndex = 13
        '
        'lblExcel
        '
        Me.lblExcel.BackColor = System.Drawing.SystemColors.Control
        Me.lblExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExcel.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExcel.Location = New System.Drawing.Point(80, 56)
        Me.lblExcel.Name = "lblExcel"
        Me.lblExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExcel.Size = New System.Drawing.Size(105, 25)
        Me.lblExcel.TabIndex = 3
        Me.lblExcel.Text = "MS EXCEL"
        '
        'lblComPort
        '
        Me.lblComPort.BackColor = System.Drawing.SystemColors.Control
        Me.lblComPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComPort.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblComPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComPort.Location = New System.Drawing.Point(80, 24)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComPort.Size = New System.Drawing.Size(105, 25)
        Me.lblComPort.TabIndex = 2
        Me.lblComPort.Text = "COM PORT"
        '
        'imgExcel
        '
        Me.imgExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgExcel.Image = CType(resources.GetObject("imgExcel.Image"),System.Drawing.Image)
        Me.imgExcel.Location = New System.Drawing.Point(40, 56)
        Me.imgExcel.Name = "imgExcel"
        Me.imgExcel.Size = New System.Drawing.Size(32, 32)
        Me.imgExcel.TabIndex = 14
        Me.imgExcel.TabStop = false
        '
        'imgComPort
        '
        Me.imgComPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgComPort.Image = CType(resources.GetObject("imgComPort.Image"),System.Drawing.Image)
        Me.imgComPort.Location = New System.Drawing.Point(40, 24)
        Me.imgComPort.Name = "imgComPort"
        Me.imgComPort.Size = New System.Drawing.Size(32, 32)
        Me.imgComPort.TabIndex = 15
        Me.imgComPort.TabStop = false
        '
        'Comm
        '
        Me.Comm.BackColor = System.Drawing.SystemColors.Control
        Me.Comm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Comm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comm.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Comm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Comm.Location = New System.Drawing.Point(24, 272)
        Me.Comm.Name = "Comm"
        Me.Comm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comm.Size = New System.Drawing.Size(80, 32)
        Me.Comm.TabIndex = 8
        Me.Comm.TabStop = false
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(334, 24)
        Me.MainMenu1.TabIndex = 14
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(126, 22)
        Me.mnuHelpAbout.Text = "&About..."
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = true
        Me.SerialPort1.ReadBufferSize = 1024
        Me.SerialPort1.WriteBufferSize = 512
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(334, 272)
        Me.Controls.Add(Me.cmdPause)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdResume)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraStatus)
        Me.Controls.Add(Me.Comm)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(138, 127)
        Me.MaximizeBox = false
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.fraStatus.ResumeLayout(false)
        CType(Me.panComPort,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.panExcel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.imgExcel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.imgComPort,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Comm,System.ComponentModel.ISupportInitialize).EndInit
        Me.MainMenu1.ResumeLayout(false)
        Me.MainMenu1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
