''' <summary>
''' A help window that switches between a menu of topic links and a single text page. Each topic
''' handler first calls NegRefresh to hide the five topic links and their captions and to show the
''' text box and OK button. It then places the heading and fills the text box with that topic's
''' lines. OK calls RefreshIt, which reverses this: it restores the window size, hides the page,
''' sets the heading back to the menu title, shows the links again and re-enables the sixth link.
''' NegRefresh has to run before a page's content is set, because it resets the text alignment to
''' left.
''' </summary>
Public Class Help

    ''' <summary>
    ''' Calls the base Form constructor before the designer builds the controls, so every control
    ''' the handlers touch exists by the time the form loads.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Sets the same 392 by 416 size that RefreshIt restores, so the menu view opens at a known
    ''' size whatever the designer size is.
    ''' </summary>
    Private Sub Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(392, 416)
    End Sub

    ''' <summary>
    ''' OK is only made visible by NegRefresh, so this runs only from a topic page and always
    ''' returns to the menu.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        RefreshIt()
    End Sub

    ''' <summary>
    ''' Each heading's x offset gets smaller as its title gets longer. General Information (19
    ''' characters) starts at 55, and Time (4 characters) starts at 140.
    ''' </summary>
    Private Sub l1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles l1.LinkClicked
        NegRefresh()
        Label1.Location = New Point(55, 0)
        Label1.Text = "General Information"
        ' Assigning Lines replaces the whole text. Each empty element becomes a blank line
        ' separating paragraphs.
        txt.Lines = New String() {"  PC Sleep is a 'sleep' timer for your computer created specifically for Windows Vista and XP.  If you have another operating system PC Sleep may or may not work correctly.", "  Below are the simple steps of using this program:", "  1)Select a Function", "  2)Choose an Execution Method", "  3)Enter Your Desired Time You Want PC Sleep to Perform the Function", "  4)Save Your Work", "  5)Click Start", "", "  After following these steps, you can leave your computer and PC Sleep will safely perform the selected function in the entered amount of time with no effort on your part.  A noticeable pop-up window will appear when there is one minute left on the timer.  The same window will pop-up if no time is selected; giving you 30 seconds to stop the timer before PC Sleep executes the selected function.", "  This utility is particularly good for long downloads where you would like your computer to shut down after a certain amount of hours; playing music before you go to bed without leaving your computer on all night; and any other reason you may need to perform the provided functions while absent from your computer.", "  To uninstall this product, find 'Control Panel'; click 'Add or Remove Programs'; find PC Sleep 2.0 in the list; click 'Remove'."}
    End Sub

    Private Sub l2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles l2.LinkClicked
        NegRefresh()
        Label1.Location = New Point(95, 0)
        Label1.Text = "24 Hour Clock"
        txt.Lines = New String() {"00:00 = Midnight", "01:00 = 1:00 a.m.", "02:00 = 2:00 a.m.", "& So forth", "12:00 = 12:00 Noon", "13:00 = 1:00 p.m.", "14:00 = 2:00 p.m.", "15:00 = 3:00 p.m.", "16:00 = 4:00 p.m.", "17:00 = 5:00 p.m.", "18:00 = 6:00 p.m.", "19:00 = 7:00 p.m.", "20:00 = 8:00 p.m.", "21:00 = 9:00 p.m.", "22:00 = 10:00 p.m.", "23:00 = 11:00 p.m.", "Commonly Known as", "'Military Time'"}
        ' Centering must come after NegRefresh, which forces left alignment. Because every topic
        ' handler calls NegRefresh first, this centering does not carry over to the next page
        ' opened.
        txt.TextAlign = HorizontalAlignment.Center
    End Sub

    Private Sub l3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles l3.LinkClicked
        NegRefresh()
        Label1.Location = New Point(72, 0)
        Label1.Text = "Execution Method"
        ' The heading is placed at 72 for a 16 character title, which fits between the offsets
        ' used for longer and shorter titles.
        txt.Lines = New String() {"   The 'in' and 'at' options are available to allow you to select weather you want PC Sleep to perform its function IN the amount of time you choose, or, AT an appointed time of the day.", "(more below)", "", "-The 'IN' Option", "   When selected, this tells PC Sleep to take the time that you chose in the 'HH' & 'MM' boxes and execute the function that you previously selected IN that amount of time.", "", "-The 'AT' Option", "   When selected, this tells PC Sleep to take the time that you chose in the 'HH' & 'MM' boxes and execute the function that you previously selected AT that time of the day in a 24 hour format, or military time format."}
    End Sub

    Private Sub l4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles l4.LinkClicked
        NegRefresh()
        Label1.Location = New Point(120, 0)
        Label1.Text = "Functions"
        ' The heading for this 9 character title is placed at 120, following the same length-based
        ' offsets as the other topics.
        txt.Lines = New String() {"   The following are brief descriptions of the Windows functions that PC Sleep can perform automatically:", "", "-Hibernate", "   When this function is selected, PC Sleep will safely put your computer in hibernation mode at or in the appointed time.", "   If you have not enabled hibernation for your computer, this function will perform the standby function instead.", "   To enable hibernation right click on the desktop; select 'properties'; select the 'screen saver' tab; click 'power'; select the 'hibernate' tab; check the box next to 'enable hibernation'; click 'OK'; click 'OK'", "", "-Log Off", "   When this function is selected, PC Sleep will safely Log Off the current user from Windows at or in the appointed time.", "", "-Restart", "   When this function is selected, PC Sleep will safely restart your computer at or in the appointed time.", "", "-Shutdown", "   When this function is selected, PC Sleep will safely turn off your computer at or in the appointed time.", "", "-Standby", "   When this function is selected, PC Sleep will safely put your computer in standby mode at or in the appointed time."}
    End Sub

    Private Sub l5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles l5.LinkClicked
        NegRefresh()
        Label1.Location = New Point(140, 0)
        Label1.Text = "Time"
        ' The shortest title gets the largest offset, 140.
        txt.Lines = New String() {"-(HH)", "   This stands for 'Hours, Hours'.  Here, you input how many hours you would like PC Sleep to execute the previously selected function in, or at.", "", "-(MM)", "   This stands for 'Minutes, Minutes'.  Here, you input how many minutes you would like PC Sleep to execute the previously selected function in, or at."}
    End Sub

    Private Sub l6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles l6.LinkClicked
        NegRefresh()
        ' NegRefresh never hides this link, so disabling it here is what stops the page being
        ' reopened while it is already shown. RefreshIt enables it again.
        l6.Enabled = False
        Label1.Location = New Point(128, 0)
        Label1.Text = "Credits"
        txt.Lines = New String() {"Developed by Sam Writer", "-Contact: developer@mail.example", "", "Graphic Design by Alex Artist", "www.designer.example", "-Contact:", "designer@mail.example", "", "Special Thanks to:", "Fellow programmers on www.codeproject.com such as Jordan Helper, as well as programmers who've posted examples on other miscellaneous sites."}
    End Sub

    ''' <summary>
    ''' Builds the menu view. This is the inverse of NegRefresh, except that it also restores the
    ''' window size and the menu heading.
    ''' </summary>
    Private Sub RefreshIt()
        Me.Size = New Size(392, 416)
        OK.Visible = False
        txt.Visible = False
        ' The heading offset of 112 for this 11 character title fits the same pattern as the topic
        ' headings.
        Label1.Location = New Point(112, 0)
        Label1.Text = "Help Topics"
        l1.Visible = True
        lbl1.Visible = True
        l2.Visible = True
        lbl2.Visible = True
        l3.Visible = True
        lbl3.Visible = True
        l4.Visible = True
        lbl4.Visible = True
        l5.Visible = True
        lbl5.Visible = True
        ' Clears the page while it is hidden. Each topic handler assigns fresh Lines when it opens
        ' anyway.
        txt.Text = ""
        ' Restores the link that the sixth topic's handler disabled, so that topic can be opened
        ' again from the menu.
        If l6.Enabled = False Then
            l6.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the page view shared by all six topics. Callers then set the heading and the text.
    ''' </summary>
    Private Sub NegRefresh()
        ' OK and the text box are repositioned on every call, so every page uses the same layout
        ' whatever the designer positions are.
        OK.Location = New Point(136, 224)
        txt.Location = New Point(48, 40)
        ' Undoes the centered alignment left by the 24 hour clock page.
        txt.TextAlign = HorizontalAlignment.Left
        l1.Visible = False
        lbl1.Visible = False
        l2.Visible = False
        lbl2.Visible = False
        l3.Visible = False
        lbl3.Visible = False
        l4.Visible = False
        lbl4.Visible = False
        l5.Visible = False
        lbl5.Visible = False
        ' The page controls are shown only after the topic links are hidden.
        OK.Visible = True
        txt.Visible = True
    End Sub

End Class
