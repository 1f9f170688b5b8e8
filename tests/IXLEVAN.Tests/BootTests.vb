''' <summary>
''' Runs Init's boot by ticking its handlers by reflection with the real timers stopped, so each
''' step happens only when a test asks for it. Boot always follows Fresh(showDesktop:=False), so the
''' desktop stays hidden until the last boot step shows it. Any step that can raise a message box
''' runs inside Answering, so the test does not block on the box.
''' </summary>
Public Class BootTests

    <Fact>
    Public Sub Boot_prints_its_steps_and_hands_over_to_the_desktop()
        Fresh(showDesktop:=False)
        Dim init = Boot()

        Assert.Contains("System Process Manager Active.", init.txt_INIT.Text)
        Assert.Contains("Initialisation complete.", init.txt_INIT.Text)
        Assert.False(init.Visible)
        Assert.True(Forms.Window_Manager.Visible)
    End Sub

    <Fact>
    Public Sub Heartbeat_goes_round_while_answered_and_asks_after_five_silent_ticks()
        Fresh(showDesktop:=False)
        Dim init = Boot()
        ' While every INIT tick is paired with a Process_Timer tick, the heartbeat is answered, so
        ' no box appears and Process_Manager holds at most one entry.
        Dim answered = Answering(DialogResult.Yes, Sub()
                                                        For ticks As Integer = 1 To 12
                                                            Tick(init, "INIT_Tick")
                                                            Tick(init, "Process_Timer_Tick")
                                                        Next
                                                    End Sub)
        Assert.Empty(answered)
        Assert.True(init.Process_Manager.Processes.Count <= 1)

        ' Six INIT ticks with no Process_Timer tick leave the heartbeat unanswered past five
        ' ticks, which raises one System Unstable box. Answered No, the next tick empties the list
        ' and the one after posts a single INIT-CHECK.
        Dim silent = Answering(DialogResult.No, Sub()
                                                    For ticks As Integer = 1 To 6
                                                        Tick(init, "INIT_Tick")
                                                    Next
                                                End Sub)
        Assert.Equal({"System Unstable"}, silent)
        Tick(init, "INIT_Tick")
        Assert.Empty(init.Process_Manager.Processes)
        Tick(init, "INIT_Tick")
        Assert.Equal("INIT-CHECK", Assert.Single(init.Process_Manager.Processes.Cast(Of Process)).State)
    End Sub

    <Fact>
    Public Sub Boot_with_the_Internet_test_on_checks_and_still_reaches_the_desktop()
        Fresh(showDesktop:=False)
        ' This is set after Fresh, because Fresh reloads the stored settings and would drop it.
        ' Boot runs inside Answering because the check raises a box.
        IXLEVAN.My.MySettings.Default.LAN_Test = True
        Dim init As Init = Nothing
        Dim titles = Answering(DialogResult.OK, Sub()
                                                    init = Boot()
                                                End Sub)

        Assert.Contains("Checking for Internet connectivity...", init.txt_INIT.Text)
        Assert.Contains("Error 301 Occurred.", init.txt_INIT.Text)
        Assert.Equal({"Get Internet State Error"}, titles)
        Assert.True(Forms.Window_Manager.Visible)
    End Sub
End Class
