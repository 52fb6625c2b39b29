Partial Class Main
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnHide As System.Windows.Forms.Button
    Friend WithEvents cbSelect As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents nudHours1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMin1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbtnAt As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIn As System.Windows.Forms.RadioButton
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblShutdownType As System.Windows.Forms.Label
    Friend WithEvents lblTimeTo As System.Windows.Forms.Label
    Friend WithEvents lblSystemTime As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mnu1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShow As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Main))
        Me.lblDelay = New System.Windows.Forms.Label
        Me.nudHours1 = New System.Windows.Forms.NumericUpDown
        Me.nudMin1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuShow = New System.Windows.Forms.MenuItem
        Me.mnu1 = New System.Windows.Forms.MenuItem
        Me.mnu2 = New System.Windows.Forms.MenuItem
        Me.mnuProperties = New System.Windows.Forms.MenuItem
        Me.mnu5 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnu4 = New System.Windows.Forms.MenuItem
        Me.mnu3 = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnHide = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cbSelect = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbtnIn = New System.Windows.Forms.RadioButton
        Me.rbtnAt = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.btnStop = New System.Windows.Forms.Button
        Me.lblShutdownType = New System.Windows.Forms.Label
        Me.lblTimeTo = New System.Windows.Forms.Label
        Me.lblSystemTime = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        CType(Me.nudHours1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDelay.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelay.Location = New System.Drawing.Point(184, 24)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(35, 20)
        Me.lblDelay.TabIndex = 0
        Me.lblDelay.Text = "(MM)"
        '
        'nudHours1
        '
        Me.nudHours1.Enabled = False
        Me.nudHours1.Location = New System.Drawing.Point(128, 48)
        Me.nudHours1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHours1.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudHours1.Name = "nudHours1"
        Me.nudHours1.Size = New System.Drawing.Size(48, 24)
        Me.nudHours1.TabIndex = 8
        Me.nudHours1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudMin1
        '
        Me.nudMin1.Enabled = False
        Me.nudMin1.Location = New System.Drawing.Point(176, 48)
        Me.nudMin1.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudMin1.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMin1.Name = "nudMin1"
        Me.nudMin1.Size = New System.Drawing.Size(48, 24)
        Me.nudMin1.TabIndex = 9
        Me.nudMin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ContextMenu = Me.ContextMenu1
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(72, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Function Select"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShow, Me.mnu1, Me.mnu2, Me.mnuProperties, Me.mnu4, Me.mnu3})
        '
        'mnuShow
        '
        Me.mnuShow.Index = 0
        Me.mnuShow.Text = "Sho&w"
        Me.mnuShow.Visible = False
        '
        'mnu1
        '
        Me.mnu1.Index = 1
        Me.mnu1.Text = "&Start"
        Me.mnu1.Visible = False
        '
        'mnu2
        '
        Me.mnu2.Index = 2
        Me.mnu2.Text = "S&top"
        Me.mnu2.Visible = False
        '
        'mnuProperties
        '
        Me.mnuProperties.Index = 3
        Me.mnuProperties.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu5, Me.MenuItem3, Me.MenuItem2})
        Me.mnuProperties.Text = "&Poperties"
        '
        'mnu5
        '
        Me.mnu5.Checked = True
        Me.mnu5.Index = 0
        Me.mnu5.Text = "&Always on Top"
        '
        'MenuItem3
        '
        Me.MenuItem3.Checked = True
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "&Tool Tips"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "&Hide in Taskbar"
        '
        'mnu4
        '
        Me.mnu4.Index = 4
        Me.mnu4.Text = "H&elp"
        '
        'mnu3
        '
        Me.mnu3.Index = 5
        Me.mnu3.Text = "E&xit"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Navy
        Me.PictureBox1.ContextMenu = Me.ContextMenu1
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(246, 64)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Double Click for Help")
        '
        'btnOk
        '
        Me.btnOk.ContextMenu = Me.ContextMenu1
        Me.btnOk.Enabled = False
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(8, 224)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(88, 24)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "&Start"
        '
        'btnHide
        '
        Me.btnHide.AccessibleDescription = ""
        Me.btnHide.ContextMenu = Me.ContextMenu1
        Me.btnHide.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHide.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHide.Location = New System.Drawing.Point(128, 224)
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(112, 24)
        Me.btnHide.TabIndex = 5
        Me.btnHide.Text = " &Hide in Taskbar"
        Me.ToolTip1.SetToolTip(Me.btnHide, "Hides PC Sleep in the Taskbar")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "PC Sleep"
        Me.NotifyIcon1.Visible = True
        '
        'cbSelect
        '
        Me.cbSelect.ContextMenu = Me.ContextMenu1
        Me.cbSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSelect.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSelect.Items.AddRange(New Object() {"Log Off", "Restart", "Shutdown", "Standby", "Hybernate"})
        Me.cbSelect.Location = New System.Drawing.Point(8, 88)
        Me.cbSelect.Name = "cbSelect"
        Me.cbSelect.Size = New System.Drawing.Size(232, 25)
        Me.cbSelect.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cbSelect, "Select a PC Sleep Function")
        '
        'GroupBox1
        '
        Me.GroupBox1.ContextMenu = Me.ContextMenu1
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.rbtnIn)
        Me.GroupBox1.Controls.Add(Me.rbtnAt)
        Me.GroupBox1.Controls.Add(Me.nudMin1)
        Me.GroupBox1.Controls.Add(Me.nudHours1)
        Me.GroupBox1.Controls.Add(Me.lblDelay)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 96)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Execution Method"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ContextMenu = Me.ContextMenu1
        Me.Label5.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Or"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(128, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Time"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(136, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "(HH)"
        '
        'rbtnIn
        '
        Me.rbtnIn.ContextMenu = Me.ContextMenu1
        Me.rbtnIn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnIn.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnIn.Location = New System.Drawing.Point(8, 64)
        Me.rbtnIn.Name = "rbtnIn"
        Me.rbtnIn.TabIndex = 3
        Me.rbtnIn.Text = "in:"
        '
        'rbtnAt
        '
        Me.rbtnAt.ContextMenu = Me.ContextMenu1
        Me.rbtnAt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnAt.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnAt.Location = New System.Drawing.Point(8, 24)
        Me.rbtnAt.Name = "rbtnAt"
        Me.rbtnAt.TabIndex = 2
        Me.rbtnAt.Text = " at:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(128, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 20)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "24 Hour Format"
        Me.Label8.Visible = False
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        '
        'btnStop
        '
        Me.btnStop.ContextMenu = Me.ContextMenu1
        Me.btnStop.Enabled = False
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStop.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Location = New System.Drawing.Point(8, 224)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(88, 24)
        Me.btnStop.TabIndex = 4
        Me.btnStop.Text = "S&top"
        Me.ToolTip1.SetToolTip(Me.btnStop, "Stops the Sleep Timer")
        Me.btnStop.Visible = False
        '
        'lblShutdownType
        '
        Me.lblShutdownType.ContextMenu = Me.ContextMenu1
        Me.lblShutdownType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblShutdownType.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShutdownType.Location = New System.Drawing.Point(8, 248)
        Me.lblShutdownType.Name = "lblShutdownType"
        Me.lblShutdownType.Size = New System.Drawing.Size(80, 16)
        Me.lblShutdownType.TabIndex = 5
        Me.lblShutdownType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTimeTo
        '
        Me.lblTimeTo.ContextMenu = Me.ContextMenu1
        Me.lblTimeTo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTimeTo.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeTo.Location = New System.Drawing.Point(96, 248)
        Me.lblTimeTo.Name = "lblTimeTo"
        Me.lblTimeTo.Size = New System.Drawing.Size(104, 16)
        Me.lblTimeTo.TabIndex = 6
        Me.lblTimeTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemTime
        '
        Me.lblSystemTime.ContextMenu = Me.ContextMenu1
        Me.lblSystemTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSystemTime.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSystemTime.Location = New System.Drawing.Point(8, 264)
        Me.lblSystemTime.Name = "lblSystemTime"
        Me.lblSystemTime.Size = New System.Drawing.Size(80, 16)
        Me.lblSystemTime.TabIndex = 3
        Me.lblSystemTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.ContextMenu = Me.ContextMenu1
        Me.lblTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTime.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(96, 264)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(0, 19)
        Me.lblTime.TabIndex = 4
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Navy
        Me.Label6.ContextMenu = Me.ContextMenu1
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 56)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Please Select a Function"
        Me.ToolTip1.SetToolTip(Me.Label6, "Double Click for Help")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ContextMenu = Me.ContextMenu1
        Me.Label7.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(96, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 19)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "D / M / Y      24 Hour Format"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Navy
        Me.PictureBox2.ContextMenu = Me.ContextMenu1
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(184, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Double Click for Help")
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(246, 292)
        Me.ContextMenu = Me.ContextMenu1
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbSelect)
        Me.Controls.Add(Me.lblSystemTime)
        Me.Controls.Add(Me.lblTimeTo)
        Me.Controls.Add(Me.lblShutdownType)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.btnHide)
        Me.Controls.Add(Me.Label7)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.HelpProvider1.SetHelpString(Me, "Right Click for Help")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "PC Sleep 2.0"
        Me.TopMost = True
        CType(Me.nudHours1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
