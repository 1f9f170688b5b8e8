Imports System.IO

Public Class ProgramWindowTests

    <Fact>
    Public Sub Start_Menu_lists_program_folders_and_Desktop_lists_desktop_files()
        ' Builds a temporary profile with two program folders and three desktop files, then points
        ' USERPROFILE and ALLUSERSPROFILE at it, so the listings hold only these entries.
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(root, "Start Menu", "Programs", "Games"))
        Directory.CreateDirectory(Path.Combine(root, "Start Menu", "Programs", "Office"))
        Directory.CreateDirectory(Path.Combine(root, "Desktop"))
        For Each name In {"a.txt", "b.txt", "c.txt"}
            File.WriteAllText(Path.Combine(root, "Desktop", name), name)
        Next
        Environment.SetEnvironmentVariable("USERPROFILE", root)
        Environment.SetEnvironmentVariable("ALLUSERSPROFILE", root)
        ' The variables are set before the browser opens and before its buttons are clicked.
        Fresh()
        Open(Forms.Window_Manager.StartMenuToolStripMenuItem)
        Dim browser = Forms.FileBrowser
        ' Reads the Text of the browser's controls named FileBrowser, sorted, because the
        ' listing's order is not asserted.
        Dim grid = Function() browser.Controls.Cast(Of Control).Where(Function(c) c.Name = "FileBrowser").Select(Function(c) c.Text).OrderBy(Function(t) t)

        ' Button1 lists the folders under Start Menu\Programs.
        browser.Button1.PerformClick()
        Assert.Equal({"Games", "Office"}, grid())

        ' Button2 lists the Desktop files. Three entries rather than five shows that this listing
        ' replaces the previous one.
        browser.Button2.PerformClick()
        Assert.Equal({"a.txt", "b.txt", "c.txt"}, grid())
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Run_Program_records_a_command_until_it_ends_and_refuses_what_can_not_run()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.RunProgramToolStripMenuItem)
        ' Puts the command in TextBox1, ticks Label1_Click inside Answering, then ticks
        ' Process_Timer so that a posted program reaches the column. Returns the titles of any
        ' boxes shown.
        Dim run = Function(command As String, answer As DialogResult)
                      Forms.RunApp.TextBox1.Text = command
                      Dim titles = Answering(answer, Sub() Tick(Forms.RunApp, "Label1_Click"))
                      Tick(Forms.Init, "Process_Timer_Tick")
                      Return titles
                  End Function

        ' A command that does not start raises CEK assistance.
        Assert.Equal({"CEK assistance"}, run("no-such-program-here", DialogResult.OK))
        ' Whether the box is answered OK or No, a failed command leaves Process_Manager empty and
        ' adds no button beyond RunApp's own.
        Assert.Equal({"CEK assistance"}, run("explorer", DialogResult.No))
        Assert.Empty(Forms.Init.Process_Manager.Processes)
        Assert.Equal({"RunApp"}, desktop.DesktopOne.DynamicControls.Cast(Of Button).Select(Function(b) b.Text))

        ' A command that starts hides RunApp and gets a button titled with the command in the
        ' first slot, at top 10.
        Assert.Empty(run("sleep 0.2", DialogResult.OK))
        Assert.False(Forms.RunApp.Visible)
        Dim button As Button = Assert.Single(desktop.DesktopOne.DynamicControls.Cast(Of Button))
        Assert.Equal("sleep 0.2", button.Text)
        Assert.Equal(10, button.Top)

        ' This tick drops the ended command's button from the column and from the form, so the
        ' next program takes the freed top slot at 10 again.
        Tick(desktop, "ExistingAppTimer_Tick")
        Assert.Empty(desktop.DesktopOne.DynamicControls)
        Assert.DoesNotContain(button, desktop.Controls.Cast(Of Control))
        Open(desktop.LockToolStripMenuItem)
        Assert.Equal(10, desktop.DesktopOne.DynamicControls(0).Top)
    End Sub

    <Fact>
    Public Sub An_ended_program_leaves_its_own_desktop_behind_a_running_one_and_a_click_drops_a_windowless_one()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Dim run = Sub(command As String)
                      Open(desktop.RunProgramToolStripMenuItem)
                      Forms.RunApp.TextBox1.Text = command
                      Tick(Forms.RunApp, "Label1_Click")
                      Tick(Forms.Init, "Process_Timer_Tick")
                  End Sub
        ' The command "sleep" ends at once, but this sleep keeps a process of that name running.
        Dim running = Diagnostics.Process.Start("sleep", "30")
        Try
            ' The plain "sleep" command opens on desktop one, and "sleep 0.2" opens on desktop
            ' two.
            run("sleep")
            Dim kept As Button = Assert.Single(desktop.DesktopOne.DynamicControls.Cast(Of Button))
            desktop.DesktopTwoToolStripMenuItem.PerformClick()
            run("sleep 0.2")
            Dim ended As Button = Assert.Single(desktop.DesktopTwo.DynamicControls.Cast(Of Button))
            desktop.DesktopOneToolStripMenuItem.PerformClick()

            ' Only desktop two's button goes, even with desktop one current, so the check covers
            ' every desktop's column.
            Tick(desktop, "ExistingAppTimer_Tick")
            Assert.Empty(desktop.DesktopTwo.DynamicControls)
            Assert.Equal(0, desktop.DesktopTwo.ProgramCount)
            Assert.DoesNotContain(ended, desktop.Controls.Cast(Of Control))
            Assert.Same(kept, Assert.Single(desktop.DesktopOne.DynamicControls.Cast(Of Button)))

            ' Mono gives no window handle, so the click finds no window to bring up.
            kept.PerformClick()
            ' The dropped button leaves DesktopOne, its ProgramCount and Desktop all empty.
            Assert.Empty(desktop.DesktopOne.DynamicControls)
            Assert.Equal(0, desktop.DesktopOne.ProgramCount)
            Assert.Empty(desktop.Desktop.DynamicControls)
            Assert.DoesNotContain(kept, desktop.Controls.Cast(Of Control))
        Finally
            running.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Logs in with the default credentials and returns the message boxes that the login showed.
    ''' </summary>
    Private Function Login(ByVal password As String) As List(Of String)
        Open(Forms.Window_Manager.LoginToolStripMenuItem)
        Forms.LoginForm1.UsernameTextBox.Text = "Admin"
        Forms.LoginForm1.PasswordTextBox.Text = password
        ' OK is clicked inside Answering because a wrong password raises a box; the list stays
        ' empty when the login succeeds.
        Return Answering(DialogResult.OK, Sub() Forms.LoginForm1.OK.PerformClick())
    End Function

    <Fact>
    Public Sub Login_with_the_default_credentials_opens_Options_and_a_wrong_password_does_not()
        Fresh()
        ' The stored password logs in and opens Options, whose Authority text starts with the
        ' administrator line.
        Assert.Empty(Login(IXLEVAN.My.MySettings.Default.password))
        Assert.True(Forms.Options.Visible)
        Assert.StartsWith("Administrator: Admin", Forms.Options.Authority.Text)
        Forms.Options.Close()

        ' A wrong password raises Security and does not open Options.
        Assert.Equal({"Security"}, Login(IXLEVAN.My.MySettings.Default.password & "wrong"))
        Assert.False(Forms.Options.Visible)
    End Sub

    <Fact>
    Public Sub Options_saves_links_its_Internet_boxes_resets_and_grows()
        Fresh()
        Login(IXLEVAN.My.MySettings.Default.password)
        Dim options = Forms.Options
        Dim settings = IXLEVAN.My.MySettings.Default

        ' Checking LAN_Test2 also checks LAN_Test, and unchecking LAN_Test clears LAN_Test2, so
        ' the two boxes move together.
        options.LAN_Test2.Checked = True
        Assert.True(options.LAN_Test.Checked)
        options.tb_Password.Text = "secret"
        ' Button4 saves the settings: it sets LAN_Test and LAN_BOOT_RESET, and the stored password
        ' does not contain the text typed.
        Answering(DialogResult.OK, Sub() options.Button4.PerformClick())
        Assert.True(settings.LAN_Test)
        Assert.True(settings.LAN_BOOT_RESET)
        Assert.DoesNotContain("secret", settings.password)

        options.LAN_Test.Checked = False
        Assert.False(options.LAN_Test2.Checked)

        options.LAN_Test2.Checked = True
        ' btn_Reset raises du Assistance, unchecks both Internet boxes and selects ID_Selector_A.
        Assert.Equal({"du Assistance"}, Answering(DialogResult.OK, Sub() options.btn_Reset.PerformClick()))
        Assert.False(options.LAN_Test.Checked)
        Assert.False(options.LAN_Test2.Checked)
        Assert.True(options.ID_Selector_A.Checked)

        ' Button1 starts Animation_Show. Ticking until that timer disables itself grows the window
        ' to 340, and Button2 with Animation_Hide brings it back to 200.
        options.Button1.PerformClick()
        While options.Animation_Show.Enabled
            Tick(options, "Animation_Show_Tick")
        End While
        Assert.Equal(340, options.Height)
        options.Button2.PerformClick()
        While options.Animation_Hide.Enabled
            Tick(options, "Animation_Hide_Tick")
        End While
        Assert.Equal(200, options.Height)

        ' The new password logs in, and a save that leaves the box as it was keeps it.
        Dim stored = settings.password
        options.Close()
        ' Login opens a new Options here, because Close disposed the earlier one.
        Assert.Empty(Login("secret"))
        Answering(DialogResult.OK, Sub() Forms.Options.Button4.PerformClick())
        Assert.Equal(stored, settings.password)
    End Sub

    <Fact>
    Public Sub Settings_saved_at_shutdown_are_there_on_the_next_start()
        Fresh()
        Dim settings = IXLEVAN.My.MySettings.Default
        ' OnShutdown is a non-public method of WindowsFormsApplicationBase, so it is invoked by
        ' reflection. The test expects it to save the settings, so that Reload reads the new
        ' password back.
        Dim shutDown = Sub() GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(IXLEVAN.My.MyProject.Application, Nothing)
        settings.password = "kept"
        Try
            shutDown()
            settings.Reload()
            Assert.Equal("kept", settings.password)
            Assert.Equal("Default", settings.ID_Select)
            Assert.Equal("INIT", settings.System_auth)
        Finally
            ' The Finally changes the password and saves again, so the value this test wrote does
            ' not carry into later Reload calls.
            settings.password = ""
            shutDown()
        End Try
    End Sub
End Class
