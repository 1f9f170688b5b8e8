Public Class BootTests

    <Fact>
    Public Sub Boot_prints_its_steps_and_hands_over_to_the_desktop()
        Fresh(showDesktop:=False)
        Dim init = Forms.Init
        init.Show()
        For steps As Integer = 1 To 8
            Tick(init, "INIT_Tick")
            Tick(init, "Process_Timer_Tick")
        Next
        init.Init_Timer.Stop()
        init.Process_Timer.Stop()

        Assert.Contains("System Process Manager Active.", init.txt_INIT.Text)
        Assert.Contains("Initialisation complete.", init.txt_INIT.Text)
        Assert.False(init.Visible)
        Assert.True(Forms.Window_Manager.Visible)
    End Sub
End Class
