' Replacement for the outside pop-up notifier control that Main drives: a borderless, top-most
' window skinned with a bitmap that rises at the bottom right of the screen's working area, stays,
' then goes down and hides. Clicks on its close button, title or text raise events. It holds only
' the members that Main uses.
Public Class TaskBarNotifier
    Inherits System.Windows.Forms.Form

    Private Enum TaskbarStates
        Hidden
        Appearing
        Visible
        Disappearing
    End Enum

    Public Event CloseButtonClick As EventHandler
    Public Event TitleClick As EventHandler
    Public Event TextClick As EventHandler

    Public Property TitleRectangle As Rectangle
    Public Property TextRectangle As Rectangle
    Public Property CloseButtonClickEnabled As Boolean
    Public Property TitleClickEnabled As Boolean
    Public Property TextClickEnabled As Boolean
    Public Property DrawTextFocusRect As Boolean
    Public Property KeepVisibleOnMouseOver As Boolean
    Public Property ReShowOnMouseOver As Boolean

    Private WithEvents timer As New Timer
    Private state As TaskbarStates = TaskbarStates.Hidden
    Private backgroundBitmap As Bitmap, closeBitmap As Bitmap, closeLocation As Point
    Private titleText As String = "", contentText As String = ""
    Private showStep As Integer, hideStep As Integer, stayTime As Integer, stayUntil As Date
    Private mouseOver As Boolean, mouseOverText As Boolean

    Public Sub New()
        MyBase.New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.Manual
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
        timer.Interval = 10
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The bitmap is the pop-up's face and sets its size; pixels of the transparency colour are not
    ''' shown.
    ''' </summary>
    Public Sub SetBackgroundBitmap(ByVal image As Image, ByVal transparencyColor As Color)
        backgroundBitmap = New Bitmap(image)
        Size = backgroundBitmap.Size
        TransparencyKey = transparencyColor
    End Sub

    Public Sub SetCloseBitmap(ByVal image As Image, ByVal transparencyColor As Color, ByVal position As Point)
        closeBitmap = New Bitmap(image)
        closeBitmap.MakeTransparent(transparencyColor)
        closeLocation = position
    End Sub

    ''' <summary>
    ''' Times are in milliseconds. A call while the pop-up is up puts the new title and text on it
    ''' and starts its stay again.
    ''' </summary>
    Public Overloads Sub Show(ByVal title As String, ByVal text As String, ByVal timeToShow As Integer, ByVal timeToStay As Integer, ByVal timeToHide As Integer)
        titleText = title
        contentText = text
        showStep = Math.Max(1, Height * timer.Interval \ Math.Max(1, timeToShow))
        hideStep = Math.Max(1, Height * timer.Interval \ Math.Max(1, timeToHide))
        stayTime = timeToStay
        Select Case state
            Case TaskbarStates.Hidden
                Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
                Location = New Point(area.Right - Width, area.Bottom)
                state = TaskbarStates.Appearing
                MyBase.Show()
                timer.Start()
            Case TaskbarStates.Visible
                stayUntil = Now.AddMilliseconds(stayTime)
            Case TaskbarStates.Disappearing
                state = TaskbarStates.Appearing
        End Select
        Invalidate()
    End Sub

    Public Shadows Sub Hide()
        timer.Stop()
        state = TaskbarStates.Hidden
        MyBase.Hide()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Select Case state
            Case TaskbarStates.Appearing
                If Top - showStep <= area.Bottom - Height Then
                    Top = area.Bottom - Height
                    state = TaskbarStates.Visible
                    stayUntil = Now.AddMilliseconds(stayTime)
                Else
                    Top -= showStep
                End If
            Case TaskbarStates.Visible
                If Now >= stayUntil AndAlso Not (KeepVisibleOnMouseOver AndAlso mouseOver) Then
                    state = TaskbarStates.Disappearing
                End If
            Case TaskbarStates.Disappearing
                If ReShowOnMouseOver AndAlso mouseOver Then
                    state = TaskbarStates.Appearing
                ElseIf Top + hideStep >= area.Bottom Then
                    Hide()
                Else
                    Top += hideStep
                End If
        End Select
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If backgroundBitmap IsNot Nothing Then
            e.Graphics.DrawImage(backgroundBitmap, New Rectangle(Point.Empty, backgroundBitmap.Size))
        End If
        If closeBitmap IsNot Nothing Then
            e.Graphics.DrawImage(closeBitmap, New Rectangle(closeLocation, closeBitmap.Size))
        End If
        Using titleFont As New Font(Font, FontStyle.Bold), format As New StringFormat
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(titleText, titleFont, Brushes.Black, TitleRectangle, format)
            e.Graphics.DrawString(contentText, Font, Brushes.Black, TextRectangle, format)
        End Using
        If DrawTextFocusRect AndAlso mouseOverText Then
            ControlPaint.DrawFocusRectangle(e.Graphics, TextRectangle)
        End If
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        mouseOver = True
        If TextRectangle.Contains(e.Location) <> mouseOverText Then
            mouseOverText = Not mouseOverText
            Invalidate()
        End If
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        mouseOver = False
        mouseOverText = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    ''' <summary>
    ''' The close button is tried first, then the title, then the text; a click raises the event of
    ''' the area it falls in only while that area's flag is on.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button <> MouseButtons.Left Then Return
        If closeBitmap IsNot Nothing AndAlso New Rectangle(closeLocation, closeBitmap.Size).Contains(e.Location) Then
            If CloseButtonClickEnabled Then RaiseEvent CloseButtonClick(Me, EventArgs.Empty)
        ElseIf TitleRectangle.Contains(e.Location) Then
            If TitleClickEnabled Then RaiseEvent TitleClick(Me, EventArgs.Empty)
        ElseIf TextRectangle.Contains(e.Location) Then
            If TextClickEnabled Then RaiseEvent TextClick(Me, EventArgs.Empty)
        End If
    End Sub
End Class
