' A sleep timer form that logs off, restarts, shuts down, suspends or hibernates the machine,
' either after a countdown or at a clock time. The user picks the action in cbSelect, the mode
' with rbtnIn or rbtnAt, and the time with the two spinners. Start copies the spinner values into
' the hours, mins and seconds fields and starts Timer1. Each tick then calls ShutdownIn to count
' down or ShutdownAt to compare against the clock. Both show a taskbar popup in the final minute
' unless PopHide is set, and both end in ZeroTimer, which closes the form and calls
' WindowsController.ExitWindows for the selected index.
Imports System.Threading
Imports Microsoft.VisualBasic.DateAndTime
Imports System.ServiceProcess


Public Class Main

    Private WithEvents taskbarNotifier1 As TaskBarNotifier

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Both bitmaps are loaded as embedded resources located through this form's type, and each is
    ''' paired with the colour 255,0,255. The two rectangles set where the popup's title and text
    ''' sit inside the background bitmap.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        taskbarNotifier1 = New TaskBarNotifier
        taskbarNotifier1.SetBackgroundBitmap(New Bitmap(Me.GetType(), "popup.bmp"), Color.FromArgb(255, 0, 255))
        taskbarNotifier1.SetCloseBitmap(New Bitmap(Me.GetType(), "close.bmp"), Color.FromArgb(255, 0, 255), New Point(215, 8))
        taskbarNotifier1.TitleRectangle = New Rectangle(60, 20, 180, 25)
        taskbarNotifier1.TextRectangle = New Rectangle(1, 10, 243, 110)
    End Sub
#End Region

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread, which is why the entry
    ''' point carries STAThread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Main)
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing should tick before Start runs. The collapsed height of 286 matches the idle
        ' layout; Start grows the form to 328 to show the countdown labels.
        Timer1.Stop()
        Me.Size = New Size(256, 286)

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Start()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopIt()
    End Sub

    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHide.Click
        HideIt()
    End Sub

    Private Sub cbSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSelect.SelectedIndexChanged
        ' GroupBox1 is enabled only when neither mode has been chosen yet, which in practice means
        ' the first selection.
        If rbtnAt.Checked = False AndAlso rbtnIn.Checked = False Then
            GroupBox1.Enabled = True
            Label6.Text = "Please Select an Execution Method"
        End If
        ' The action name is put into the radio captions and tooltips; for example, a selection
        ' reading X gives the captions "X at:" and "X in:".
        rbtnAt.Text = cbSelect.Text & " at:"
        rbtnIn.Text = cbSelect.Text & " in:"
        ToolTip1.SetToolTip(rbtnIn, "Execute " & cbSelect.Text & " in the Selected Time")
        ToolTip1.SetToolTip(rbtnAt, "Execute " & cbSelect.Text & " at the Selected Time")
    End Sub
#Region "   Radio Buttons"
    Private Sub rbtnAt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnAt.CheckedChanged
        Label8.Visible = True
        ' Clock mode limits hours to 24 and resets both spinners. Start and the spinners are
        ' unlocked here only while timeChanged is still 0.
        nudHours1.Maximum = 24
        nudHours1.Value = 0
        nudMin1.Value = 0
        If timeChanged = 0 Then
            btnOk.Enabled = True
            ToolTip1.SetToolTip(btnOk, "Starts the Sleep Timer")
            mnu1.Visible = True
            nudHours1.Enabled = True
            nudMin1.Enabled = True
            Label6.Text = "Please Enter a Desired Time and Click Start"
        End If
    End Sub

    Private Sub rbtnIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnIn.CheckedChanged
        ' Countdown mode allows up to 100 hours and, unlike rbtnAt, keeps the current spinner
        ' values.
        nudHours1.Maximum = 100
        Label8.Visible = False
        If timeChanged = 0 Then
            btnOk.Enabled = True
            ToolTip1.SetToolTip(btnOk, "Starts the Sleep Timer")
            mnu1.Visible = True
            nudHours1.Enabled = True
            nudMin1.Enabled = True
            Label6.Text = "Please Enter a Desired Time and Click Start"
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Stays 0 until either spinner changes for the first time.
    ''' </summary>
    Dim timeChanged As Integer = 0
    Private Sub nudHours_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHours1.ValueChanged
        ' While idle, a value that lands on a bound is moved to the opposite side, so the spinner
        ' wraps. For example, stepping up to a Maximum of 24 jumps to Minimum + 1. Setting Value
        ' raises this event again, but when the bounds are at least two apart the new value sits
        ' strictly inside them and the nested call changes nothing.
        If Timer1.Enabled = False Then
            If nudHours1.Value = nudHours1.Maximum Then
                nudHours1.UpButton()
                nudHours1.Value = nudHours1.Minimum + 1
            End If
            If nudHours1.Value = nudHours1.Minimum Then
                nudHours1.DownButton()
                nudHours1.Value = nudHours1.Maximum - 1
            End If
        Else
            ' While running, the spinner is pushed one step back inside its bounds instead of
            ' wrapping, and minutes are pulled to the matching inner edge.
            If nudHours1.Value = nudHours1.Maximum Then
                nudHours1.UpButton()
                nudMin1.Value = nudMin1.Maximum - 1
                nudHours1.Value = nudHours1.Maximum - 1
            End If
            If nudHours1.Value = nudHours1.Minimum Then
                nudHours1.DownButton()
                nudHours1.Value = nudHours1.Minimum + 1
                nudMin1.Value = nudMin1.Minimum + 1
            End If
        End If
        ' timeChanged becomes 1 on the first spinner change, and nothing here resets it. After that,
        ' the radio handlers no longer re-enable Start and the spinners.
        If timeChanged = 0 Then
            timeChanged = 1
        End If
    End Sub
    Private Sub nudMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMin1.ValueChanged

        ' Follows the same wrap-when-idle, clamp-when-running rule as the hours spinner, but
        ' leaves hours untouched.
        If Timer1.Enabled = False Then
            If nudMin1.Value = nudMin1.Maximum Then
                nudMin1.UpButton()
                nudMin1.Value = nudMin1.Minimum + 1
            End If
            If nudMin1.Value = nudMin1.Minimum Then
                nudMin1.DownButton()
                nudMin1.Value = nudMin1.Maximum - 1
            End If
        Else
            If nudMin1.Value = nudMin1.Maximum Then
                nudMin1.UpButton()
                nudMin1.Value = nudMin1.Maximum - 1
            End If
            If nudMin1.Value = nudMin1.Minimum Then
                nudMin1.DownButton()
                nudMin1.Value = nudMin1.Minimum + 1
            End If
        End If

        If timeChanged = 0 Then
            timeChanged = 1
        End If
    End Sub

    Private Sub mnu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1.Click
        Start()
    End Sub

    Private Sub mnu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2.Click
        StopIt()
    End Sub

    Private Sub mnu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3.Click
        If Timer1.Enabled = True Then
            If MsgBox("Sleep Timer Will Stop", MsgBoxStyle.OKCancel, "Exit?") = MsgBoxResult.Ok Then
                ' Application.Exit raises OnClosing, which would ask again while the timer runs.
                Timer1.Stop()
                Application.Exit()
            End If
        Else
            ' When idle, this menu asks its own question, because OnClosing only prompts while
            ' Timer1 runs.
            If MsgBox("Are You Sure You Want to Exit?", MsgBoxStyle.OKCancel, "Exit?") = MsgBoxResult.Ok Then
                Application.Exit()
            End If
        End If
    End Sub

    Private Sub mnu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu4.Click
        Help()

    End Sub

    Private Sub mnu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu5.Click
        ' TopMost and the check mark are kept in step because Help reads mnu5.Checked to decide
        ' whether to restore TopMost afterwards.
        If mnu5.Checked = True Then
            TopMost = False
            mnu5.Checked = False
        Else
            TopMost = True
            mnu5.Checked = True
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        HideIt()
    End Sub

    Private Sub mnuShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShow.Click

        ShowIt()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Toggles every tooltip at once through ToolTip1.Active, with the check mark showing the
        ' current state.
        If MenuItem3.Checked = True Then
            ToolTip1.Active = False
            MenuItem3.Checked = False
        Else
            ToolTip1.Active = True
            MenuItem3.Checked = True
        End If
    End Sub
#Region "Help"
    Private Sub Label6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.DoubleClick
        Help()
    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        Help()
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        Help()
    End Sub
#End Region
#Region "INITIATING THE NOTIFIER"
    Private Sub Notifier_CloseButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.CloseButtonClick
        HideNotifier()
    End Sub
    Private Sub Notifier_TitleClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.TitleClick
        ' While running, clicking the popup goes through StopIt and its confirmation. showPopup
        ' disables title clicks, so in practice only the text click reaches this path.
        If Timer1.Enabled = True Then
            StopIt()
        Else
            HideNotifier()
        End If
    End Sub
    Private Sub Notifier_TextClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.TextClick
        If Timer1.Enabled = True Then
            StopIt()
        Else
            HideNotifier()
        End If

    End Sub
    ''' <summary>
    ''' Setting PopHide stops later ticks from showing the popup again until the next Start clears
    ''' it.
    ''' </summary>
    Private Sub HideNotifier()
        taskbarNotifier1.Hide()
        PopHide = True
    End Sub
#End Region
    Dim Notify As Boolean = False, PopHide As Boolean = False
    ''' <summary>
    ''' hours, mins and seconds hold the live countdown used by ShutdownIn; setHours and setMins
    ''' keep the values captured at Start.
    ''' </summary>
    Dim hours As Integer, mins As Integer, seconds As Integer, setHours As Integer, setMins As Integer
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblSystemTime.Text = "System Time:"
        ' The clock is shown as day/month/year followed by a zero-padded hh:mm:ss.
        lblTime.Text = Now.Day.ToString & "/" & Now.Month.ToString & "/" & Now.Year.ToString & " " & formatTo2Digits(Now.Hour) _
        & ":" & formatTo2Digits(Now.Minute) & ":" & formatTo2Digits(Now.Second)
        ' Each tick removes exactly one second in countdown mode, so the countdown's pace follows
        ' Timer1's interval.
        If rbtnAt.Checked = True Then
            ShutdownAt()
        ElseIf rbtnIn.Checked = True Then
            ShutdownIn()
        End If

    End Sub
    Private Sub showPopup(ByVal shutDownType As String, ByVal remain As Integer)
        With taskbarNotifier1
            .CloseButtonClickEnabled = True
            .TitleClickEnabled = False
            .TextClickEnabled = True
            .DrawTextFocusRect = False
            .KeepVisibleOnMouseOver = True
            .ReShowOnMouseOver = True
            ' The message is built as "System " plus the selected action text, then " in N
            ' Seconds". It is re-shown on every tick of the final minute, so N keeps updating.
            .Show("PC Sleep Notice", "System " & shutDownType & " in " & remain.ToString & " Seconds, " & "Click Here to STOP the Process", 500, 3000, 500)
        End With
    End Sub
    Private Sub ShutdownIn()
        lblShutdownType.Text = rbtnIn.Text
        lblSystemTime.Text = "System Time:"
        ' Borrowing works like subtraction by hand. Starting from 1:00 with seconds 0, mins
        ' becomes 60 and hours 0, then seconds becomes 60 and mins 59, then seconds drops to 59,
        ' showing 00:59:59. Once all three fields are zero they stay zero.
        If hours > 0 Or mins > 0 Or seconds > 0 Then
            If mins = 0 AndAlso seconds = 0 Then
                If hours > 0 Then
                    mins = 60
                    hours -= 1
                End If
            End If
            If seconds = 0 Then
                If mins > 0 Then
                    seconds = 60
                    mins -= 1
                End If
            End If
            seconds -= 1
        End If
        lblTimeTo.Text = formatTo2Digits(hours) & ":" & formatTo2Digits(mins) & ":" & formatTo2Digits(seconds)
        ' With hours and mins both zero, seconds is always under 60, so the popup appears on every
        ' tick of the last minute unless PopHide is set.
        If hours = 0 AndAlso mins = 0 Then
            If seconds < 60 Then
                If Not PopHide Then
                    showPopup(cbSelect.Text, seconds)
                End If
                If Notify = False Then
                    Notify = True
                End If
            End If
        End If
        ' Reaching 00:00:00 ends the countdown.
        If hours = 0 AndAlso mins = 0 AndAlso seconds = 0 Then
            ZeroTimer()
        End If

    End Sub
    Private Sub ShutdownAt()
        lblShutdownType.Text = rbtnAt.Text
        lblSystemTime.Text = "System Time:"
        ' The display shows the target time with seconds fixed at 00, not a remaining time.
        lblTimeTo.Text = formatTo2Digits(CType(nudHours1.Value, Integer)) & ":" & formatTo2Digits(CType(nudMin1.Value, Integer)) & ":" & formatTo2Digits(0)
        ' cnd and cndHour are the minute before the target: a target minute of 0 maps to 59 of the
        ' hour before, so 0:00 is warned at 23:59. Example: for 14:30 the warning shows throughout
        ' 14:29, and at 14:29:45 it reports 60 - 45 = 15 seconds.
        Dim cnd As Integer, cndHour As Integer = CType(nudHours1.Value, Integer), warningTime As Integer
        If nudMin1.Value = 0 Then
            cnd = 59
            cndHour = (cndHour + 23) Mod 24
        Else
            cnd = CType(nudMin1.Value - 1, Integer)
        End If
        ' The hour and minute are compared as the text of their numbers, which matches for equal
        ' whole values.
        If Now.Hour.ToString = cndHour.ToString Then
            If Now.Minute.ToString = cnd.ToString Then
                warningTime = 60 - Now.Second
                If Not PopHide Then
                    showPopup(cbSelect.Text, warningTime)
                End If
                Notify = True
            End If

        End If
        ' This matches during the whole target minute, but ZeroTimer stops Timer1, so the action
        ' fires once.
        If Now.Hour.ToString = nudHours1.Value.ToString Then
            If Now.Minute.ToString = nudMin1.Value.ToString Then
                ZeroTimer()
            End If
        End If

    End Sub
    Private Function formatTo2Digits(ByVal Val As Integer) As String
        ' Adds a leading zero only to single-character results; for example, 7 gives "07" and 12
        ' gives "12".
        If Val.ToString.Length = 1 Then
            Return "0" & Val.ToString
        Else
            Return Val.ToString
        End If
    End Function
    Private Sub Start()
        Timer1.Start()
        ' Clearing PopHide lets the popup appear again for this run, even if it was dismissed in
        ' an earlier one.
        PopHide = False
        btnHide.Text = "Hide in Taskbar"
        Notify = False
        Label6.Text = "Sleep Timer Running..."
        NotifyIcon1.Text = "PC Sleep; Timer RUNNING"
        Me.Text = "PC Sleep\Timer RUNNING"
        cbSelect.Enabled = False
        lblTime.Visible = True
        lblTimeTo.Visible = True
        lblSystemTime.Visible = True
        lblShutdownType.Visible = True
        setHours = CType(nudHours1.Value, Integer)
        setMins = CType(nudMin1.Value, Integer)
        hours = setHours
        mins = setMins
        ' A 0:00 setting becomes a 30-second countdown. Without it, the first tick would find
        ' every field at zero and act at once. Any other setting starts with seconds at 0, so the
        ' first tick borrows a minute.
        If nudHours1.Value = 0 AndAlso nudMin1.Value = 0 Then
            seconds = 30
        Else
            seconds = 0
        End If
        nudHours1.Enabled = False
        nudMin1.Enabled = False
        btnStop.Enabled = True
        btnStop.Visible = True
        btnOk.Enabled = False
        btnOk.Visible = False
        mnu1.Visible = False
        mnu2.Visible = True
        Me.Size = New Size(256, 328)
        Label1.Enabled = False
        GroupBox1.Enabled = False
        Label8.Visible = False


    End Sub
    Private Sub StopIt()
        ' The idle layout is restored only if the user confirms; on Cancel the timer keeps running
        ' untouched.
        If MsgBox("Sleep Timer Will Stop", MsgBoxStyle.OKCancel, "Stop?") = MsgBoxResult.Ok Then
            ' Timer1 is stopped before the spinners are reset, so their ValueChanged handlers take
            ' the idle branch.
            Timer1.Stop()
            NotifyIcon1.Text = "PC Sleep"
            Me.Text = "PC Sleep 2.0"
            cbSelect.Enabled = True
            rbtnAt.Enabled = True
            rbtnIn.Enabled = True
            nudHours1.Enabled = True
            nudMin1.Enabled = True
            nudHours1.Value = 0
            nudMin1.Value = 0
            lblTimeTo.Visible = False
            lblShutdownType.Visible = False
            lblSystemTime.Visible = False
            lblTime.Visible = False
            btnOk.Enabled = True
            btnOk.Visible = True
            mnu1.Visible = True
            mnu2.Visible = False
            btnStop.Enabled = False
            btnStop.Visible = False
            Me.Size = New Size(256, 286)
            Label6.Visible = True
            Label6.Text = "Right Click Anywhere for More"
            Label1.Enabled = True
            GroupBox1.Enabled = True
            ' Label8 belongs to clock mode, so it comes back only when rbtnAt is selected.
            If rbtnAt.Checked = True Then
                Label8.Visible = True
            End If
            ShowIt()
        End If
    End Sub
    Private Sub ZeroTimer()
        ShowIt()
        ' Stopping Timer1 before Me.Close means OnClosing sees the timer disabled and does not ask
        ' for confirmation.
        Timer1.Stop()
        btnStop.Enabled = False
        btnStop.Visible = False
        btnOk.Enabled = True
        btnOk.Visible = True
        mnu1.Visible = True
        mnu2.Visible = False
        nudHours1.Enabled = True
        nudMin1.Enabled = True
        Me.Size = New Size(256, 286)
        ' Indexes 0 to 4 map to log off, restart, shut down, suspend and hibernate. Any other
        ' index leaves only the reset idle UI.
        Select Case cbSelect.SelectedIndex
            Case 0
                Me.Close()
                WindowsController.ExitWindows(RestartOptions.LogOff, True)

            Case 1
                Me.Close()
                WindowsController.ExitWindows(RestartOptions.Restart, True)

            Case 2
                Me.Close()
                WindowsController.ExitWindows(RestartOptions.ShutDown, True)

            Case 3
                Me.Close()
                WindowsController.ExitWindows(RestartOptions.Suspend, True)

            Case 4
                Me.Close()
                WindowsController.ExitWindows(RestartOptions.Hibernate, True)

        End Select

    End Sub
    ''' <summary>
    ''' ShowIt and HideIt keep mnuShow and mnuProperties opposite, so only the entry that fits the
    ''' window's state is offered.
    ''' </summary>
    Private Sub ShowIt()
        Me.Show()
        mnuShow.Visible = False
        mnuProperties.Visible = True
    End Sub
    Private Sub HideIt()
        Me.Hide()
        mnuShow.Visible = True
        mnuProperties.Visible = False
    End Sub
    Private Sub Help()
        ' TopMost is dropped while the modal help form is open, then restored only if the
        ' always-on-top menu item is checked.
        TopMost = False
        Dim HlpFrm As New Help
        HlpFrm.ShowDialog()
        If mnu5.Checked Then
            TopMost = True
        End If

    End Sub
    ''' <summary>
    ''' Cancel keeps the form open, and the question is asked only while the timer runs.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Timer1.Enabled = True Then
            If MsgBox("Sleep Timer Will Stop", MsgBoxStyle.OKCancel, "Exit?") = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restoring WindowState also brings the window back when it was minimised rather than hidden.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ShowIt()
        Me.WindowState = FormWindowState.Normal
    End Sub
End Class
