''' <summary>
''' Checks the Window_Manager desktop: closing it, switching between its desktops, and its
''' background, credits, maximise, exit and tray items. A program reaches a desktop column only
''' after Init's Process_Timer ticks, so tests that need programs call Open rather than only
''' clicking the item.
''' </summary>
Public Class DesktopTests

    <Fact>
    Public Sub Closing_the_desktop_calls_Application_Exit_once_and_closes_its_programs()
        Fresh(showDesktop:=False)
        ' Shown first, so Application.Exit raises its FormClosing before the desktop's.
        Dim firstOpen As New Form
        Dim exits As Integer = 0
        AddHandler firstOpen.FormClosing, Sub(sender, e)
                                              exits += 1
                                              If exits > 1 Then Throw New InvalidOperationException("Application.Exit called again")
                                          End Sub
        firstOpen.Show()
        Dim desktop = Forms.Window_Manager
        desktop.Show()
        ' FileBrowser is opened here so that its disposal can be checked once the desktop closes.
        Open(desktop.StartMenuToolStripMenuItem)

        desktop.Close()
        ' Takes the quit message that Application.Exit posted, so later message boxes still wait.
        Application.DoEvents()

        ' Application.Exit runs once, the open program is disposed, and m_Window_Manager still
        ' holds the same desktop instance rather than being cleared.
        Assert.Equal(1, exits)
        Assert.True(Forms.m_FileBrowser.IsDisposed)
        Assert.Same(desktop, Forms.m_Window_Manager)
    End Sub

    <Fact>
    Public Sub Switching_desktops_hides_a_program_and_shows_it_again_once_another_has_closed()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.LockToolStripMenuItem)
        ' Twitter_Auth is opened and closed at once, so only Lock's button stays in DesktopOne's
        ' column.
        Open(desktop.TwitterAuthToolStripMenuItem)
        Dim closed = Forms.Twitter_Auth
        closed.Close()
        Assert.DoesNotContain(closed, desktop.DesktopOne.DynamicForms.Cast(Of Form))
        Dim button As Button = desktop.DesktopOne.DynamicControls(0)

        ' Switching to desktop two hides desktop one's buttons and windows, and switching back
        ' shows them again.
        desktop.DesktopTwoToolStripMenuItem.PerformClick()
        Assert.False(button.Visible)
        Assert.False(Forms.Lock.Visible)

        desktop.DesktopOneToolStripMenuItem.PerformClick()
        Assert.True(button.Visible)
        Assert.True(Forms.Lock.Visible)

        ' A program closed while another desktop is current leaves its own desktop's column.
        desktop.DesktopTwoToolStripMenuItem.PerformClick()
        Forms.Lock.Close()
        ' The column's list, its ProgramCount and the form's controls are all checked.
        ' DesktopTwo's DesktopTop stays 0 because nothing opened there.
        Assert.Empty(desktop.DesktopOne.DynamicControls)
        Assert.Equal(0, desktop.DesktopOne.ProgramCount)
        Assert.DoesNotContain(button, desktop.Controls.Cast(Of Control))
        Assert.Equal(0, desktop.DesktopTwo.DesktopTop)
    End Sub

    <Fact>
    Public Sub A_background_item_sets_the_desktop_background()
        Fresh()
        Dim before = Forms.Window_Manager.BackgroundImage
        ' NotSame against the earlier image shows that the item sets a new Bitmap rather than
        ' keeping the old one.
        Forms.Window_Manager.FishToolStripMenuItem.PerformClick()
        Assert.IsType(Of Bitmap)(Forms.Window_Manager.BackgroundImage)
        Assert.NotSame(before, Forms.Window_Manager.BackgroundImage)
    End Sub

    <Fact>
    Public Sub Credits_item_shows_the_credits()
        Fresh()
        Forms.Window_Manager.CreditsToolStripMenuItem.PerformClick()
        Assert.True(Forms.Credits.Visible)
    End Sub

    <Fact>
    Public Sub Max_takes_the_border_away()
        Fresh()
        Forms.Window_Manager.MaxToolStripMenuItem.PerformClick()
        Assert.Equal(FormBorderStyle.None, Forms.Window_Manager.FormBorderStyle)
    End Sub

    <Fact>
    Public Sub Restore_Windows_and_Logoff_without_the_Winlogon_key_shows_the_error_and_keeps_the_desktop()
        Fresh()
        ' With no Winlogon key present, the item shows one Registry Error box and leaves the
        ' desktop visible.
        Assert.Equal({"Registry Error"}, Answering(DialogResult.OK, Sub() Forms.Window_Manager.ExitToolStripMenuItem.PerformClick()))
        Assert.True(Forms.Window_Manager.Visible)
    End Sub

    <Fact>
    Public Sub Only_minimizing_takes_the_desktop_off_the_taskbar_into_the_tray_and_a_tray_click_restores_it()
        Fresh(showDesktop:=False)
        Dim desktop = Forms.Window_Manager
        Dim hidden = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' TrayIcon is a non-public field, so it is read by reflection.
        Dim tray = CType(GetType(Window_Manager).GetField("TrayIcon", hidden).GetValue(desktop), NotifyIcon)
        ' Xvfb has no window manager to iconify a shown window, so the resize that minimizing
        ' brings is raised here on a window not yet shown.
        Dim resize = Sub() GetType(Form).GetMethod("OnResize", hidden).Invoke(desktop, New Object() {EventArgs.Empty})
        ' A resize while WindowState is Normal leaves the tray icon hidden and the desktop on the
        ' taskbar.
        resize()
        Assert.False(tray.Visible)
        Assert.True(desktop.ShowInTaskbar)

        desktop.WindowState = FormWindowState.Minimized
        resize()
        Assert.True(tray.Visible)
        Assert.False(desktop.ShowInTaskbar)

        ' TrayClick hides the icon, restores the Normal state and puts the desktop back on the
        ' taskbar.
        Tick(desktop, "TrayClick")
        Assert.False(tray.Visible)
        Assert.Equal(FormWindowState.Normal, desktop.WindowState)
        Assert.True(desktop.ShowInTaskbar)
    End Sub
End Class
