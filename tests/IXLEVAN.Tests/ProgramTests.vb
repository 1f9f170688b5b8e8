''' <summary>
''' Follows a program from menu click to desktop column. The click posts an OPEN(FormName) process
''' to Init's Process_Manager, and a Process_Timer tick takes it off the list and shows the form
''' with a taskbar button. Buttons are 56 pixels square, stacked from top 10 in steps of 66. The
''' tests check button toggling, closing the column up, the three-program limit per desktop,
''' duplicate refusal and reopening Lock.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub A_menu_item_posts_its_program_and_a_Process_Timer_tick_opens_it_in_the_column()
        Fresh()
        Dim desktop = Forms.Window_Manager
        desktop.LockToolStripMenuItem.PerformClick()
        ' Before the tick, the posted process waits in the list; the tick below empties the list.
        Dim posted As Process = Assert.Single(Forms.Init.Process_Manager.Processes.Cast(Of Process))
        Assert.Equal("OPEN(FormName)", posted.State)

        Tick(Forms.Init, "Process_Timer_Tick")
        ' The second program takes the next slot: 10 + 66 = 76.
        Open(desktop.TwitterAuthToolStripMenuItem)

        Assert.Empty(Forms.Init.Process_Manager.Processes)
        Assert.True(Forms.Lock.Visible)
        Dim buttons = desktop.DesktopOne.DynamicControls.Cast(Of Button).ToList()
        Assert.Equal(New Size(56, 56), buttons(0).Size)
        Assert.Equal({10, 76}, buttons.Select(Function(b) b.Top))
        Assert.Equal({"Lock", "Twitter_Auth"}, buttons.Select(Function(b) b.Text))
        Assert.True(Forms.Twitter_Auth.Visible)
    End Sub

    <Fact>
    Public Sub A_taskbar_button_hides_and_shows_its_window()
        Fresh()
        Open(Forms.Window_Manager.LockToolStripMenuItem)
        Dim button As Button = Forms.Window_Manager.DesktopOne.DynamicControls(0)

        ' The first click hides the window and turns the button Brown; the second click shows it
        ' again in Azure.
        button.PerformClick()
        Assert.False(Forms.Lock.Visible)
        Assert.Equal(Color.Brown, button.BackColor)

        button.PerformClick()
        Assert.True(Forms.Lock.Visible)
        Assert.Equal(Color.Azure, button.BackColor)
    End Sub

    <Fact>
    Public Sub Closing_a_window_closes_the_column_up_and_frees_its_last_slot()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.LockToolStripMenuItem)
        Open(desktop.TwitterAuthToolStripMenuItem)
        Open(desktop.StartMenuToolStripMenuItem)
        Dim last As Button = desktop.DesktopOne.DynamicControls(2)

        ' Closing the middle program moves FileBrowser's button up from 142 to 76 and lowers
        ' ProgramCount from 3 to 2, so a program opened next takes 142 again.
        Forms.Twitter_Auth.Close()

        Assert.Equal(76, last.Top)
        Assert.Equal(2, desktop.DesktopOne.ProgramCount)
        Assert.Equal({"Lock", "FileBrowser"}, desktop.DesktopOne.DynamicControls.Cast(Of Button).Select(Function(b) b.Text))

        Open(desktop.TwitterAuthToolStripMenuItem)
        Assert.Equal(142, desktop.DesktopOne.DynamicControls(2).Top)
    End Sub

    <Fact>
    Public Sub A_fourth_program_on_one_desktop_is_refused_and_opens_on_another()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.LockToolStripMenuItem)
        Open(desktop.TwitterAuthToolStripMenuItem)
        Open(desktop.StartMenuToolStripMenuItem)

        ' With three programs already on desktop one, a fourth raises System Information, adds no
        ' button and leaves RunApp hidden.
        Assert.Equal({"System Information"}, Answering(DialogResult.OK, Sub() Open(desktop.RunProgramToolStripMenuItem)))
        Assert.Equal(3, desktop.DesktopOne.DynamicControls.Count)
        Assert.False(Forms.RunApp.Visible)

        ' On desktop two, which is empty, the same item opens RunApp with no box.
        desktop.DesktopTwoToolStripMenuItem.PerformClick()
        Assert.Empty(Answering(DialogResult.OK, Sub() Open(desktop.RunProgramToolStripMenuItem)))
        Assert.Equal("RunApp", Assert.Single(desktop.DesktopTwo.DynamicControls.Cast(Of Button)).Text)
        Assert.True(Forms.RunApp.Visible)
    End Sub

    <Fact>
    Public Sub A_program_already_open_answers_Duplicate_Error()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.TwitterAuthToolStripMenuItem)

        ' Opening Twitter_Auth while it is already open raises Duplicate Error and keeps a single
        ' button.
        Assert.Equal({"Duplicate Error"}, Answering(DialogResult.OK, Sub() Open(desktop.TwitterAuthToolStripMenuItem)))
        Assert.Single(desktop.DesktopOne.DynamicControls)
    End Sub

    <Fact>
    Public Sub The_lock_button_closes_Lock_and_Lock_then_opens_again()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.LockToolStripMenuItem)
        Dim first = Forms.Lock
        ' Lock's Button1 closes and disposes Lock, which removes its button. A later Open makes a
        ' new Lock with a button named after it and added to the form's controls.
        first.Button1.PerformClick()
        Assert.True(first.IsDisposed)
        Assert.Empty(desktop.DesktopOne.DynamicControls)

        Assert.Empty(Answering(DialogResult.OK, Sub() Open(desktop.LockToolStripMenuItem)))
        Assert.True(Forms.Lock.Visible)
        Dim button As Button = Assert.Single(desktop.DesktopOne.DynamicControls.Cast(Of Button))
        Assert.Equal(Forms.Lock.Name, button.Name)
        Assert.Contains(button, desktop.Controls.Cast(Of Control))
    End Sub
End Class
