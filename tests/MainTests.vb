<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests of what the program does, driving Main and Help as the program joins them. Clicks, ticks
''' and double clicks are raised through the controls' own On... methods; the message boxes and
''' the Help window are answered by a timer started before the step that opens them.
''' </summary>
Public Class MainTests

    ''' <summary>
    ''' Looks up a non-public instance method by name whose one parameter takes e's runtime type,
    ''' then invokes it. This runs the control's own protected On... method, which raises its event
    ''' the way a real click or tick would. If no method matches, GetMethod returns Nothing and the
    ''' Invoke call throws.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Each pass runs one Timer1 tick at once on the calling thread, without waiting for the
    ''' interval. The tests count ticks as seconds: for example, 29 ticks and then a 30th in the
    ''' zero-timer test.
    ''' </summary>
    Private Shared Sub Tick(ByVal form As Main, Optional ByVal times As Integer = 1)
        For i As Integer = 1 To times
            Raise(form.Timer1, "OnTick", EventArgs.Empty)
        Next
    End Sub

    ''' <summary>
    ''' Reads a private instance field by name from the runtime type. If no field has that name,
    ''' GetField returns Nothing and the call throws.
    ''' </summary>
    Private Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>
    ''' Reaches the pop-up that Main owns through Main's private field, since the tests need to
    ''' inspect its visibility and text.
    ''' </summary>
    Private Shared Function Notifier(ByVal form As Main) As TaskBarNotifier
        Return CType(Field(form, "_taskbarNotifier1"), TaskBarNotifier)
    End Function

    ''' <summary>
    ''' The point is in the pop-up's client coordinates. TaskBarNotifier.OnMouseUp tries the close
    ''' button, then the title, then the text. The tests rely on (220,12) hitting the close button
    ''' and (120,80) hitting the text as Main lays them out.
    ''' </summary>
    Private Shared Sub ClickPopup(ByVal form As Main, ByVal x As Integer, ByVal y As Integer)
        Raise(Notifier(form), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' Sets the local clock to hour:minute, keeping the real seconds, through a custom local time
    ''' zone in Mono's cache; TimeZoneInfo.ClearCachedData restores it.
    ''' </summary>
    Private Shared Sub ClockAt(ByVal hour As Integer, ByVal minute As Integer)
        ' The real seconds are kept because the offset is a whole number of minutes. Only hour and
        ' minute are moved.
        Dim utc As Date = Date.UtcNow
        ' The minute difference is folded into -720..719 so it stays within the offsets a custom
        ' zone accepts. Example: UTC 22:10 with target 6:59 gives 419-1330=-911. VB's Mod keeps
        ' the sign, so -911 Mod 1440 is -911. Then -911+1440+720=1249, 1249 Mod 1440=1249, and
        ' 1249-720=529 minutes. 22:10 plus 8:49 is 6:59.
        Dim offset As Integer = ((hour * 60 + minute - utc.Hour * 60 - utc.Minute) Mod 1440 + 1440 + 720) Mod 1440 - 720
        ' Reflection fetches the static private cache object held by TimeZoneInfo.
        Dim cache As Object = GetType(TimeZoneInfo).GetField("s_cachedData", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' Replacing the cache's local zone makes Date.Now report the target clock until
        ' TimeZoneInfo.ClearCachedData drops the cache.
        cache.GetType().GetField("_localTimeZone", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(cache, TimeZoneInfo.CreateCustomTimeZone("Test", TimeSpan.FromMinutes(offset), "Test", "Test"))
    End Sub

    ''' <summary>A shown Main with a function and a method picked and the time set.</summary>
    Private Shared Function Ready(ByVal functionIndex As Integer, ByVal useIn As Boolean, ByVal hours As Integer, ByVal mins As Integer) As Main
        Dim form As New Main
        form.Show()
        ' The function must be picked first, because picking it is what enables the method group.
        form.cbSelect.SelectedIndex = functionIndex
        ' The method is set before the spinner values because it sets nudHours1.Maximum (24 for
        ' "at", 100 for "in"). Setting a NumericUpDown value above its current Maximum throws.
        If useIn Then form.rbtnIn.Checked = True Else form.rbtnAt.Checked = True
        form.nudHours1.Value = hours
        form.nudMin1.Value = mins
        Return form
    End Function

    ''' <summary>
    ''' Answers the modal windows that open while it lives, in turn, from a timer; each one's caption
    ''' and message is kept in Seen. A window beyond the given answers is cancelled and kept too.
    ''' </summary>
    Private Class Answers
        Implements IDisposable
        ''' <summary>
        ''' Each entry is "caption: message", in the order the windows appeared.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        ''' <summary>
        ''' Holds an exception thrown by an answer action. The window is still cancelled, so the
        ''' blocked test step returns and can assert on this.
        ''' </summary>
        Public Failure As Exception
        Private ReadOnly pending As Queue(Of Action(Of Form))
        ''' <summary>
        ''' The window answered last is skipped on later ticks, so a window that is still closing is
        ''' not answered twice.
        ''' </summary>
        Private last As Form
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread's message loop. A modal window's own loop
        ''' keeps pumping it, so answers arrive while ShowDialog blocks the test.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 50}

        Public Sub New(ByVal ParamArray answers() As Action(Of Form))
            ' Answers are used strictly in the order they are given, one per window.
            pending = New Queue(Of Action(Of Form))(answers)
            timer.Start()
        End Sub

        Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            ' Takes the first visible modal form other than the one just handled.
            Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot last)
            If dialog Is Nothing Then Return
            last = dialog
            ' Only windows whose type has a private field with this name yield a message. Others,
            ' such as Help, record an empty message.
            Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(dialog.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(dialog))))
            Try
                ' Setting DialogResult on a modal form closes it and makes ShowDialog return that
                ' value. Windows beyond the queue are cancelled.
                If pending.Count = 0 Then dialog.DialogResult = DialogResult.Cancel Else pending.Dequeue()(dialog)
            Catch ex As Exception
                Failure = ex
                dialog.DialogResult = DialogResult.Cancel
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Once disposed, the timer stops, so windows opened afterwards are not answered.
            timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Builds an answer that closes the window with the given result.
    ''' </summary>
    Private Shared Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindowWithItsArtTrayIconAndNotifier()
        Dim seen As String = Nothing
        ' The timer is started before Main.Main so that its tick runs on the message loop that
        ' call runs. The test reads the live window there and then closes it so the call can
        ' return.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    Dim form As Main = Application.OpenForms.OfType(Of Main)().First()
                                    seen = form.Text & "|" & form.Visible & "|" & (form.PictureBox2.Image IsNot Nothing) & "|" & (form.Label1.Image IsNot Nothing) &
                                        "|" & (form.Icon IsNot Nothing) & "|" & (form.NotifyIcon1.Icon IsNot Nothing) & "|" & form.NotifyIcon1.Visible & "|" & Notifier(form).Size.ToString
                                    form.Close()
                                End Sub
        closer.Start()
        Main.Main()
        closer.Dispose()
        ' The pop-up size comes from its background bitmap, because SetBackgroundBitmap sets Size
        ' to the bitmap's size.
        Assert.Equal("PC Sleep 2.0|True|True|True|True|True|True|{Width=250, Height=130}", seen)
    End Sub

    <Fact>
    Public Sub PickingAFunctionOffersTheExecutionMethods()
        Using form As New Main
            form.Show()
            Assert.False(form.GroupBox1.Enabled)
            ' Index 3 is the stand-by function, as the captions below show.
            form.cbSelect.SelectedIndex = 3
            Assert.True(form.GroupBox1.Enabled)
            Assert.Equal("Standby at:", form.rbtnAt.Text)
            Assert.Equal("Standby in:", form.rbtnIn.Text)
            Assert.Equal("Execute Standby at the Selected Time", form.ToolTip1.GetToolTip(form.rbtnAt))
            Assert.Equal("Execute Standby in the Selected Time", form.ToolTip1.GetToolTip(form.rbtnIn))
            Assert.Equal("Please Select an Execution Method", form.Label6.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PickingAMethodEnablesStartAndSetsTheHourRange()
        Using form As New Main
            form.Show()
            form.cbSelect.SelectedIndex = 0
            form.rbtnAt.Checked = True
            Assert.Equal(24D, form.nudHours1.Maximum)
            Assert.True(form.Label8.Visible)
            Assert.True(form.btnOk.Enabled)
            Assert.True(form.mnu1.Visible)
            Assert.True(form.nudHours1.Enabled AndAlso form.nudMin1.Enabled)
            Assert.Equal("Please Enter a Desired Time and Click Start", form.Label6.Text)
            form.rbtnIn.Checked = True
            ' Switching to "in" raises the hour limit from 24 to 100 and hides Label8.
            Assert.Equal(100D, form.nudHours1.Maximum)
            Assert.False(form.Label8.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub IdleSpinnersWrapAtBothEnds()
        Using form As Main = Ready(0, False, 23, 59)
            ' In "at" mode, both spinners wrap: 23 up goes to 0 and 0 down goes to 23. Minutes
            ' wrap between 59 and 0.
            form.nudHours1.UpButton()
            Assert.Equal(0D, form.nudHours1.Value)
            form.nudHours1.DownButton()
            Assert.Equal(23D, form.nudHours1.Value)
            form.nudMin1.UpButton()
            Assert.Equal(0D, form.nudMin1.Value)
            form.nudMin1.DownButton()
            Assert.Equal(59D, form.nudMin1.Value)
            form.rbtnIn.Checked = True
            form.nudHours1.Value = 0
            ' In "in" mode, hours wrap from 0 down to 99 and from 99 up to 0.
            form.nudHours1.DownButton()
            Assert.Equal(99D, form.nudHours1.Value)
            form.nudHours1.UpButton()
            Assert.Equal(0D, form.nudHours1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub StartShowsTheRunningState()
        Using form As Main = Ready(2, True, 0, 5)
            form.btnOk.PerformClick()
            Assert.True(form.Timer1.Enabled)
            Assert.Equal("PC Sleep\Timer RUNNING", form.Text)
            Assert.Equal("PC Sleep; Timer RUNNING", form.NotifyIcon1.Text)
            Assert.True(form.btnStop.Visible AndAlso form.mnu2.Visible)
            Assert.False(form.btnOk.Visible OrElse form.mnu1.Visible)
            Assert.False(form.cbSelect.Enabled OrElse form.GroupBox1.Enabled OrElse form.nudHours1.Enabled)
            ' The running window is 328 high. StopAsks... checks that it returns to 286.
            Assert.Equal(328, form.Height)
            Tick(form)
            Assert.True(form.lblTimeTo.Visible AndAlso form.lblTime.Visible)
            ' One tick takes the 5-minute countdown from 00:05:00 to 00:04:59.
            Assert.Equal("00:04:59", form.lblTimeTo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CountDownBorrowsAndWarnsOnEveryTickOfTheLastMinute()
        Using form As Main = Ready(2, True, 1, 0)
            form.mnu1.PerformClick()
            Tick(form)
            Assert.Equal("00:59:59", form.lblTimeTo.Text)
            Assert.Matches("^\d{1,2}/\d{1,2}/\d{4} \d\d:\d\d:\d\d$", form.lblTime.Text)
            ' With an hour left, no warning pop-up appears.
            Assert.False(Notifier(form).Visible)
        End Using
        Using form As Main = Ready(2, True, 0, 1)
            form.btnOk.PerformClick()
            Tick(form)
            Assert.Equal("00:00:59", form.lblTimeTo.Text)
            ' Within the last minute, every tick rewrites the pop-up text with the seconds left:
            ' 59, then 58.
            Assert.True(Notifier(form).Visible)
            Assert.Equal("System Shutdown in 59 Seconds, Click Here to STOP the Process", Field(Notifier(form), "contentText"))
            Tick(form)
            Assert.Equal("System Shutdown in 58 Seconds, Click Here to STOP the Process", Field(Notifier(form), "contentText"))
            ' Hide stops the pop-up's own timer and takes it down before the form is disposed.
            Notifier(form).Hide()
        End Using
    End Sub

    <Fact>
    Public Sub AtModeWarnsTheMinuteBeforeAndActsInTheTargetMinute()
        ' WindowsController writes its request to standard output, so redirecting it captures
        ' which action was asked for. It is restored in Finally.
        Dim output As New StringWriter, saved As TextWriter = Console.Out
        Console.SetOut(output)
        Try
            Dim warned As Boolean = False
            For attempt As Integer = 1 To 3
                Dim now As Date = Date.Now
                ' At minute 59, now.Minute + 1 would be 60, which is outside the spinner range.
                ' The loop waits until second 1 of the next minute and tries again.
                If now.Minute = 59 Then Threading.Thread.Sleep((61 - now.Second) * 1000) : Continue For
                ' The target is the next minute, so the first tick falls in the minute before it
                ' and must only warn.
                Using form As Main = Ready(1, False, now.Hour, now.Minute + 1)
                    form.btnOk.PerformClick()
                    Tick(form)
                    ' If the real minute has moved on, the timing no longer matches what is being
                    ' checked, so the attempt is repeated.
                    If Date.Now.Minute <> now.Minute Then Continue For
                    Assert.True(form.Timer1.Enabled)
                    Assert.True(Notifier(form).Visible)
                    Assert.Matches("^System Restart in \d+ Seconds", CStr(Field(Notifier(form), "contentText")))
                    Notifier(form).Hide()
                    ' Setting the target to the current minute makes the next tick fall inside the
                    ' target minute, which should make the program act.
                    form.nudMin1.Value = now.Minute
                    Tick(form)
                    If Date.Now.Minute <> now.Minute Then Continue For
                    Assert.False(form.Timer1.Enabled)
                    Assert.Contains("ExitWindows: Restart, force True", output.ToString)
                    warned = True
                    Exit For
                End Using
            Next
            Assert.True(warned)
            ' A target on the hour is warned in the last minute of the hour before.
            If Date.UtcNow.Second > 55 Then Threading.Thread.Sleep(5000)
            ClockAt(6, 59)
            Using form As Main = Ready(2, False, 7, 0)
                form.btnOk.PerformClick()
                Tick(form)
                Assert.True(Notifier(form).Visible)
                Notifier(form).Hide()
                ClockAt(7, 0)
                Tick(form)
                Assert.Contains("ExitWindows: ShutDown, force True", output.ToString)
            End Using
        Finally
            ' In Finally, so a failed assertion cannot leave the replaced local zone for the tests
            ' that follow.
            TimeZoneInfo.ClearCachedData()
            Console.SetOut(saved)
        End Try
    End Sub

    <Theory>
    <InlineData(0, "LogOff")>
    <InlineData(1, "Restart")>
    <InlineData(2, "ShutDown")>
    <InlineData(3, "Suspend")>
    <InlineData(4, "Hibernate")>
    Public Sub ZeroTimerRequestsTheChosenActionAfterThirtySeconds(ByVal functionIndex As Integer, ByVal action As String)
        Dim output As New StringWriter, saved As TextWriter = Console.Out
        Console.SetOut(output)
        Try
            Using form As Main = Ready(functionIndex, True, 0, 0)
                form.btnOk.PerformClick()
                ' Twenty-nine ticks leave the window open and nothing requested. The 30th tick
                ' requests the action and disposes the form.
                Tick(form, 29)
                Assert.True(form.Visible)
                Assert.Equal("", output.ToString)
                Tick(form)
                Assert.True(form.IsDisposed)
                Assert.Equal("ExitWindows: " & action & ", force True", output.ToString.Trim())
                Notifier(form).Hide()
            End Using
        Finally
            Console.SetOut(saved)
        End Try
    End Sub

    <Fact>
    Public Sub StopAsksAndOnlyOkReturnsToIdle()
        Using form As Main = Ready(2, True, 0, 1)
            form.btnOk.PerformClick()
            ' The first Stop question is cancelled, so the timer keeps running. The second
            ' question, raised by clicking the pop-up text, is confirmed.
            Using answers As New Answers(Press(DialogResult.Cancel), Press(DialogResult.OK))
                form.btnStop.PerformClick()
                Assert.True(form.Timer1.Enabled)
                Tick(form)
                ClickPopup(form, 120, 80)
                Assert.Equal({"Stop?: Sleep Timer Will Stop", "Stop?: Sleep Timer Will Stop"}, answers.Seen)
            End Using
            Assert.False(form.Timer1.Enabled)
            Assert.Equal("PC Sleep 2.0", form.Text)
            Assert.Equal("Right Click Anywhere for More", form.Label6.Text)
            Assert.True(form.btnOk.Visible AndAlso form.mnu1.Visible AndAlso form.cbSelect.Enabled)
            Assert.False(form.btnStop.Visible OrElse form.mnu2.Visible)
            ' Confirming a stop resets the minutes to 0 and returns the window to 286 high.
            Assert.Equal(0D, form.nudMin1.Value)
            Assert.Equal(286, form.Height)
            ' Starting and stopping through the menu items asks exactly one question.
            form.mnu1.PerformClick()
            Using answers As New Answers(Press(DialogResult.OK))
                form.mnu2.PerformClick()
                Assert.Single(answers.Seen)
            End Using
            Assert.False(form.Timer1.Enabled)
            Notifier(form).Hide()
        End Using
    End Sub

    <Fact>
    Public Sub ClosedPopupStaysHiddenUntilTheNextStartAndClicksFollowTheirFlags()
        Using form As Main = Ready(2, True, 0, 1)
            form.btnOk.PerformClick()
            Tick(form)
            Using answers As New Answers()
                ' A click at (100,30) opens no question window, because no window is seen.
                ClickPopup(form, 100, 30)
                Assert.Empty(answers.Seen)
            End Using
            Assert.True(Notifier(form).Visible)
            ' The close button hides the pop-up, and further countdown ticks do not show it again.
            ClickPopup(form, 220, 12)
            Assert.False(Notifier(form).Visible)
            Tick(form, 2)
            Assert.False(Notifier(form).Visible)
            Using answers As New Answers(Press(DialogResult.OK))
                form.btnStop.PerformClick()
            End Using
            form.nudMin1.Value = 1
            ' A new start shows the pop-up again in the last minute.
            form.btnOk.PerformClick()
            Tick(form)
            Assert.True(Notifier(form).Visible)
            Notifier(form).Hide()
        End Using
    End Sub

    <Fact>
    Public Sub HideAndShow()
        Using form As New Main
            form.Show()
            form.btnHide.PerformClick()
            Assert.False(form.Visible)
            Assert.True(form.mnuShow.Visible)
            Assert.False(form.mnuProperties.Visible)
            form.mnuShow.PerformClick()
            Assert.True(form.Visible)
            Assert.False(form.mnuShow.Visible)
            Assert.True(form.mnuProperties.Visible)
            ' MenuItem2 hides the window, and a double click on the tray icon shows it again.
            form.MenuItem2.PerformClick()
            Assert.False(form.Visible)
            Raise(form.NotifyIcon1, "OnDoubleClick", EventArgs.Empty)
            Assert.True(form.Visible)
            Assert.True(form.mnuProperties.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AlwaysOnTopAndToolTipsFlipWithTheirCheckMarks()
        Using form As New Main
            form.Show()
            ' Each click flips both the check mark and the setting it controls.
            form.mnu5.PerformClick()
            Assert.False(form.TopMost OrElse form.mnu5.Checked)
            form.mnu5.PerformClick()
            Assert.True(form.TopMost AndAlso form.mnu5.Checked)
            form.MenuItem3.PerformClick()
            Assert.False(form.ToolTip1.Active OrElse form.MenuItem3.Checked)
            form.MenuItem3.PerformClick()
            Assert.True(form.ToolTip1.Active AndAlso form.MenuItem3.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsEachTopicAndRestoresTopMostOnlyWhenChecked()
        Dim seen As New List(Of String)
        Dim browse As Action(Of Form) =
            Sub(f)
                Dim help As Help = DirectCast(f, Help)
                ' The six topic links. When Credits is open, l6 is disabled.
                Dim links() As LinkLabel = {help.l1, help.l2, help.l3, help.l4, help.l5, help.l6}
                seen.Add(String.Join(",", links.Where(Function(l) l.Visible).Select(Function(l) l.Text)))
                For Each link As LinkLabel In links
                    ' Each link is clicked through its own handler. The topic's title, text-box
                    ' visibility, link visibility and l6's state are recorded, then OK returns to
                    ' the topic list.
                    Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                    seen.Add(help.Label1.Text & "|" & help.txt.Visible & "|" & help.l1.Visible & "|" & help.l6.Enabled & "|" & (help.txt.Text.Length > 0))
                    help.OK.PerformClick()
                Next
                ' After the last OK, the list view must be back: title "Help Topics", text box
                ' hidden, links shown.
                seen.Add(help.Label1.Text & "|" & help.txt.Visible & "|" & help.l1.Visible & "|" & help.l6.Enabled)
                f.DialogResult = DialogResult.Cancel
            End Sub
        Using form As New Main
            form.Show()
            Using answers As New Answers(browse, Press(DialogResult.Cancel))
                ' Help opened while always-on-top is checked leaves TopMost on when it closes.
                form.mnu4.PerformClick()
                Assert.True(form.TopMost)
                form.mnu5.PerformClick()
                                ' With the check mark cleared, Help opened from Label6 leaves
                                ' TopMost off. The second answer cancels that window.
                                Raise(form.Label6, "OnDoubleClick", EventArgs.Empty)
                Assert.False(form.TopMost)
                Assert.Null(answers.Failure)
                Assert.Equal({"PC Sleep Help: ", "PC Sleep Help: "}, answers.Seen)
            End Using
        End Using
        Assert.Equal(New String() {
            "General Information,24 Hour Clock,Execution Method, (""In"" and ""At"" Options),Functions,Time, (HH) (MM),Credits",
            "General Information|True|False|True|True",
            "24 Hour Clock|True|False|True|True",
            "Execution Method|True|False|True|True",
            "Functions|True|False|True|True",
            "Time|True|False|True|True",
            "Credits|True|False|False|True",
            "Help Topics|False|True|True"}, seen)
    End Sub

    <Fact>
    Public Sub ExitAndCloseAskAndOnlyOkEnds()
        Using form As New Main
            form.Show()
            Using answers As New Answers(Press(DialogResult.Cancel))
                form.mnu3.PerformClick()
                Assert.Equal({"Exit?: Are You Sure You Want to Exit?"}, answers.Seen)
            End Using
            Assert.True(form.Visible)
        End Using
        Using form As Main = Ready(2, True, 0, 5)
            form.btnOk.PerformClick()
            Using answers As New Answers(Press(DialogResult.Cancel))
                ' Closing while the timer runs asks with the stop message instead of the plain
                ' exit message.
                form.Close()
                Assert.Equal({"Exit?: Sleep Timer Will Stop"}, answers.Seen)
            End Using
            Assert.True(form.Visible)
            ' Exit ends the message loop, so this step runs inside one, as the program runs it.
            Dim clicker As New Timer With {.Interval = 100}
            AddHandler clicker.Tick, Sub()
                                         clicker.Stop()
                                         form.mnu3.PerformClick()
                                     End Sub
            ' Only one question appears, so the second OK answer is never used.
            Using answers As New Answers(Press(DialogResult.OK), Press(DialogResult.OK))
                clicker.Start()
                Application.Run(form)
                clicker.Dispose()
                Assert.Equal({"Exit?: Sleep Timer Will Stop"}, answers.Seen)
            End Using
            ' After the confirmed exit, Application.Run has returned and the window is no longer
            ' visible.
            Assert.False(form.Visible)
        End Using
    End Sub

End Class
