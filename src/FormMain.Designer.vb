Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormMain))
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.txtInstances = New System.Windows.Forms.TextBox
        Me.cmdStart = New System.Windows.Forms.Button
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblUserID = New System.Windows.Forms.Label
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.lblServer = New System.Windows.Forms.Label
        Me.lblInterval = New System.Windows.Forms.Label
        Me.lblInstances = New System.Windows.Forms.Label
        Me.txtCommandFile = New System.Windows.Forms.TextBox
        Me.lblCommandFile = New System.Windows.Forms.Label
        Me.txtRunningInstances = New System.Windows.Forms.TextBox
        Me.timerSched = New System.Timers.Timer
        Me.txtLogFile = New System.Windows.Forms.TextBox
        Me.lblLogFile = New System.Windows.Forms.Label
        Me.lblRunningInstances = New System.Windows.Forms.Label
        Me.txtClientShift = New System.Windows.Forms.TextBox
        Me.lblClientShift = New System.Windows.Forms.Label
        Me.lblDoneCommands = New System.Windows.Forms.Label
        Me.txtDoneCommands = New System.Windows.Forms.TextBox
        Me.cmdStop = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtDBconn = New System.Windows.Forms.TextBox
        Me.lblDBconn = New System.Windows.Forms.Label
        Me.cmdHelp = New System.Windows.Forms.Button
        CType(Me.timerSched, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.AutoSize = False
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.Location = New System.Drawing.Point(80, 96)
        Me.txtPassword.MaxLength = 0
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(108, 19)
        Me.txtPassword.TabIndex = 7
        Me.txtPassword.Text = "admin"
        '
        'txtUserID
        '
        Me.txtUserID.AcceptsReturn = True
        Me.txtUserID.AutoSize = False
        Me.txtUserID.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserID.Location = New System.Drawing.Point(80, 72)
        Me.txtUserID.MaxLength = 0
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserID.Size = New System.Drawing.Size(108, 19)
        Me.txtUserID.TabIndex = 5
        Me.txtUserID.Text = "sa"
        '
        'txtDatabase
        '
        Me.txtDatabase.AcceptsReturn = True
        Me.txtDatabase.AutoSize = False
        Me.txtDatabase.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatabase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDatabase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatabase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDatabase.Location = New System.Drawing.Point(80, 48)
        Me.txtDatabase.MaxLength = 0
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatabase.Size = New System.Drawing.Size(108, 19)
        Me.txtDatabase.TabIndex = 3
        Me.txtDatabase.Text = "Northwind"
        '
        'txtServer
        '
        Me.txtServer.AcceptsReturn = True
        Me.txtServer.AutoSize = False
        Me.txtServer.BackColor = System.Drawing.SystemColors.Window
        Me.txtServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtServer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtServer.Location = New System.Drawing.Point(80, 24)
        Me.txtServer.MaxLength = 0
        Me.txtServer.Name = "txtServer"
        Me.txtServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtServer.Size = New System.Drawing.Size(108, 19)
        Me.txtServer.TabIndex = 1
        Me.txtServer.Text = "dbhost.example\sqlinstance"
        '
        'txtInterval
        '
        Me.txtInterval.AcceptsReturn = True
        Me.txtInterval.AutoSize = False
        Me.txtInterval.BackColor = System.Drawing.SystemColors.Window
        Me.txtInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInterval.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInterval.Location = New System.Drawing.Point(196, 24)
        Me.txtInterval.MaxLength = 0
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInterval.Size = New System.Drawing.Size(48, 19)
        Me.txtInterval.TabIndex = 13
        Me.txtInterval.Text = "1000"
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInstances
        '
        Me.txtInstances.AcceptsReturn = True
        Me.txtInstances.AutoSize = False
        Me.txtInstances.BackColor = System.Drawing.SystemColors.Window
        Me.txtInstances.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInstances.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstances.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInstances.Location = New System.Drawing.Point(196, 72)
        Me.txtInstances.MaxLength = 0
        Me.txtInstances.Name = "txtInstances"
        Me.txtInstances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInstances.Size = New System.Drawing.Size(48, 19)
        Me.txtInstances.TabIndex = 17
        Me.txtInstances.Text = "30"
        Me.txtInstances.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(224, 216)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(70, 26)
        Me.cmdStart.TabIndex = 18
        Me.cmdStart.Text = "Start"
        '
        'lblPassword
        '
        Me.lblPassword.BackColor = System.Drawing.SystemColors.Control
        Me.lblPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassword.Location = New System.Drawing.Point(12, 92)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPassword.Size = New System.Drawing.Size(64, 17)
        Me.lblPassword.TabIndex = 6
        Me.lblPassword.Text = "Password"
        '
        'lblUserID
        '
        Me.lblUserID.BackColor = System.Drawing.SystemColors.Control
        Me.lblUserID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserID.Location = New System.Drawing.Point(12, 68)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID.Size = New System.Drawing.Size(64, 17)
        Me.lblUserID.TabIndex = 4
        Me.lblUserID.Text = "User ID"
        '
        'lblDatabase
        '
        Me.lblDatabase.BackColor = System.Drawing.SystemColors.Control
        Me.lblDatabase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDatabase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDatabase.Location = New System.Drawing.Point(12, 44)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatabase.Size = New System.Drawing.Size(64, 17)
        Me.lblDatabase.TabIndex = 2
        Me.lblDatabase.Text = "Database"
        '
        'lblServer
        '
        Me.lblServer.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblServer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblServer.Location = New System.Drawing.Point(12, 24)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblServer.Size = New System.Drawing.Size(64, 17)
        Me.lblServer.TabIndex = 0
        Me.lblServer.Text = "Server"
        '
        'lblInterval
        '
        Me.lblInterval.BackColor = System.Drawing.SystemColors.Control
        Me.lblInterval.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInterval.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInterval.Location = New System.Drawing.Point(12, 24)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInterval.Size = New System.Drawing.Size(176, 17)
        Me.lblInterval.TabIndex = 12
        Me.lblInterval.Text = "Interval between commands (ms)"
        '
        'lblInstances
        '
        Me.lblInstances.BackColor = System.Drawing.SystemColors.Control
        Me.lblInstances.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstances.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstances.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstances.Location = New System.Drawing.Point(12, 72)
        Me.lblInstances.Name = "lblInstances"
        Me.lblInstances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstances.Size = New System.Drawing.Size(176, 17)
        Me.lblInstances.TabIndex = 16
        Me.lblInstances.Text = "Client instances"
        '
        'txtCommandFile
        '
        Me.txtCommandFile.AcceptsReturn = True
        Me.txtCommandFile.AutoSize = False
        Me.txtCommandFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtCommandFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCommandFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommandFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCommandFile.Location = New System.Drawing.Point(88, 24)
        Me.txtCommandFile.MaxLength = 0
        Me.txtCommandFile.Name = "txtCommandFile"
        Me.txtCommandFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCommandFile.Size = New System.Drawing.Size(156, 20)
        Me.txtCommandFile.TabIndex = 9
        Me.txtCommandFile.Text = "Commands.txt"
        '
        'lblCommandFile
        '
        Me.lblCommandFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblCommandFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCommandFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommandFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCommandFile.Location = New System.Drawing.Point(12, 24)
        Me.lblCommandFile.Name = "lblCommandFile"
        Me.lblCommandFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCommandFile.Size = New System.Drawing.Size(72, 17)
        Me.lblCommandFile.TabIndex = 8
        Me.lblCommandFile.Text = "Command file"
        '
        'txtRunningInstances
        '
        Me.txtRunningInstances.BackColor = System.Drawing.SystemColors.Control
        Me.txtRunningInstances.Enabled = False
        Me.txtRunningInstances.Location = New System.Drawing.Point(132, 44)
        Me.txtRunningInstances.Name = "txtRunningInstances"
        Me.txtRunningInstances.Size = New System.Drawing.Size(48, 20)
        Me.txtRunningInstances.TabIndex = 24
        Me.txtRunningInstances.Text = "0"
        Me.txtRunningInstances.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'timerSched
        '
        Me.timerSched.SynchronizingObject = Me
        '
        'txtLogFile
        '
        Me.txtLogFile.AcceptsReturn = True
        Me.txtLogFile.AutoSize = False
        Me.txtLogFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogFile.Location = New System.Drawing.Point(88, 48)
        Me.txtLogFile.MaxLength = 0
        Me.txtLogFile.Name = "txtLogFile"
        Me.txtLogFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogFile.Size = New System.Drawing.Size(156, 19)
        Me.txtLogFile.TabIndex = 11
        Me.txtLogFile.Text = "StressLog.csv"
        '
        'lblLogFile
        '
        Me.lblLogFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogFile.Location = New System.Drawing.Point(12, 48)
        Me.lblLogFile.Name = "lblLogFile"
        Me.lblLogFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogFile.Size = New System.Drawing.Size(72, 17)
        Me.lblLogFile.TabIndex = 10
        Me.lblLogFile.Text = "Log file"
        '
        'lblRunningInstances
        '
        Me.lblRunningInstances.BackColor = System.Drawing.SystemColors.Control
        Me.lblRunningInstances.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRunningInstances.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRunningInstances.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRunningInstances.Location = New System.Drawing.Point(12, 44)
        Me.lblRunningInstances.Name = "lblRunningInstances"
        Me.lblRunningInstances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRunningInstances.Size = New System.Drawing.Size(116, 17)
        Me.lblRunningInstances.TabIndex = 23
        Me.lblRunningInstances.Text = "Running instances"
        '
        'txtClientShift
        '
        Me.txtClientShift.AcceptsReturn = True
        Me.txtClientShift.AutoSize = False
        Me.txtClientShift.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientShift.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClientShift.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientShift.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClientShift.Location = New System.Drawing.Point(196, 48)
        Me.txtClientShift.MaxLength = 0
        Me.txtClientShift.Name = "txtClientShift"
        Me.txtClientShift.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClientShift.Size = New System.Drawing.Size(48, 19)
        Me.txtClientShift.TabIndex = 15
        Me.txtClientShift.Text = "300"
        Me.txtClientShift.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblClientShift
        '
        Me.lblClientShift.BackColor = System.Drawing.SystemColors.Control
        Me.lblClientShift.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClientShift.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientShift.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClientShift.Location = New System.Drawing.Point(12, 48)
        Me.lblClientShift.Name = "lblClientShift"
        Me.lblClientShift.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClientShift.Size = New System.Drawing.Size(176, 17)
        Me.lblClientShift.TabIndex = 14
        Me.lblClientShift.Text = "Interval between clients (ms)"
        '
        'lblDoneCommands
        '
        Me.lblDoneCommands.BackColor = System.Drawing.SystemColors.Control
        Me.lblDoneCommands.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDoneCommands.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoneCommands.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDoneCommands.Location = New System.Drawing.Point(12, 68)
        Me.lblDoneCommands.Name = "lblDoneCommands"
        Me.lblDoneCommands.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDoneCommands.Size = New System.Drawing.Size(116, 17)
        Me.lblDoneCommands.TabIndex = 25
        Me.lblDoneCommands.Text = "Completed commands"
        '
        'txtDoneCommands
        '
        Me.txtDoneCommands.BackColor = System.Drawing.SystemColors.Control
        Me.txtDoneCommands.Enabled = False
        Me.txtDoneCommands.Location = New System.Drawing.Point(132, 68)
        Me.txtDoneCommands.Name = "txtDoneCommands"
        Me.txtDoneCommands.Size = New System.Drawing.Size(48, 20)
        Me.txtDoneCommands.TabIndex = 26
        Me.txtDoneCommands.Text = "0"
        Me.txtDoneCommands.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = False
        Me.cmdStop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(316, 216)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(70, 26)
        Me.cmdStop.TabIndex = 19
        Me.cmdStop.Text = "Stop"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.lblUserID)
        Me.GroupBox1.Controls.Add(Me.txtDatabase)
        Me.GroupBox1.Controls.Add(Me.lblPassword)
        Me.GroupBox1.Controls.Add(Me.txtUserID)
        Me.GroupBox1.Controls.Add(Me.lblServer)
        Me.GroupBox1.Controls.Add(Me.lblDatabase)
        Me.GroupBox1.Controls.Add(Me.txtServer)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 124)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Database"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtClientShift)
        Me.GroupBox2.Controls.Add(Me.txtInstances)
        Me.GroupBox2.Controls.Add(Me.lblClientShift)
        Me.GroupBox2.Controls.Add(Me.lblInstances)
        Me.GroupBox2.Controls.Add(Me.lblInterval)
        Me.GroupBox2.Controls.Add(Me.txtInterval)
        Me.GroupBox2.Location = New System.Drawing.Point(224, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(252, 100)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Test Run Parameters"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblCommandFile)
        Me.GroupBox3.Controls.Add(Me.txtCommandFile)
        Me.GroupBox3.Controls.Add(Me.txtLogFile)
        Me.GroupBox3.Controls.Add(Me.lblLogFile)
        Me.GroupBox3.Location = New System.Drawing.Point(224, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(252, 76)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Files"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDBconn)
        Me.GroupBox4.Controls.Add(Me.lblDBconn)
        Me.GroupBox4.Controls.Add(Me.lblDoneCommands)
        Me.GroupBox4.Controls.Add(Me.txtRunningInstances)
        Me.GroupBox4.Controls.Add(Me.txtDoneCommands)
        Me.GroupBox4.Controls.Add(Me.lblRunningInstances)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 148)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 92)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status"
        '
        'txtDBconn
        '
        Me.txtDBconn.BackColor = System.Drawing.SystemColors.Control
        Me.txtDBconn.Enabled = False
        Me.txtDBconn.Location = New System.Drawing.Point(132, 20)
        Me.txtDBconn.Name = "txtDBconn"
        Me.txtDBconn.Size = New System.Drawing.Size(48, 20)
        Me.txtDBconn.TabIndex = 22
        Me.txtDBconn.Text = "False"
        Me.txtDBconn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDBconn
        '
        Me.lblDBconn.BackColor = System.Drawing.SystemColors.Control
        Me.lblDBconn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDBconn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBconn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDBconn.Location = New System.Drawing.Point(12, 20)
        Me.lblDBconn.Name = "lblDBconn"
        Me.lblDBconn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDBconn.Size = New System.Drawing.Size(116, 17)
        Me.lblDBconn.TabIndex = 21
        Me.lblDBconn.Text = "DB connected"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(404, 216)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(70, 26)
        Me.cmdHelp.TabIndex = 20
        Me.cmdHelp.Text = "Help"
        '
        'FormMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 254)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "STSS - Stress Test SQL Server DB"
        CType(Me.timerSched, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents txtUserID As System.Windows.Forms.TextBox
    Public WithEvents txtDatabase As System.Windows.Forms.TextBox
    Public WithEvents txtServer As System.Windows.Forms.TextBox
    Public WithEvents txtInterval As System.Windows.Forms.TextBox
    Public WithEvents txtInstances As System.Windows.Forms.TextBox
    Public WithEvents txtCommandFile As System.Windows.Forms.TextBox
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents txtRunningInstances As System.Windows.Forms.TextBox
    Public WithEvents txtLogFile As System.Windows.Forms.TextBox
    Public WithEvents txtClientShift As System.Windows.Forms.TextBox
    Friend WithEvents txtDoneCommands As System.Windows.Forms.TextBox
    Public WithEvents lblPassword As System.Windows.Forms.Label
    Public WithEvents lblUserID As System.Windows.Forms.Label
    Public WithEvents lblDatabase As System.Windows.Forms.Label
    Public WithEvents lblServer As System.Windows.Forms.Label
    Public WithEvents lblInterval As System.Windows.Forms.Label
    Public WithEvents lblInstances As System.Windows.Forms.Label
    Public WithEvents lblCommandFile As System.Windows.Forms.Label
    Public WithEvents lblLogFile As System.Windows.Forms.Label
    Public WithEvents lblRunningInstances As System.Windows.Forms.Label
    Public WithEvents lblClientShift As System.Windows.Forms.Label
    Public WithEvents lblDoneCommands As System.Windows.Forms.Label
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents timerSched As System.Timers.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents txtDBconn As System.Windows.Forms.TextBox
    Public WithEvents lblDBconn As System.Windows.Forms.Label
End Class
