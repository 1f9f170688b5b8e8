Public Class ProgramTests

    <Fact>
    Public Sub A_program_whose_window_closed_opens_again()
        Fresh()
        Dim desktop = Forms.Window_Manager
        Open(desktop.LockToolStripMenuItem)
        Forms.Lock.Button1.PerformClick()
        Assert.Equal(0, desktop.DesktopOne.DynamicControls.Count)

        Assert.Empty(Answering(DialogResult.OK, Sub() Open(desktop.LockToolStripMenuItem)))
        Assert.True(Forms.Lock.Visible)
        Dim button As Button = Assert.Single(desktop.DesktopOne.DynamicControls.Cast(Of Button))
        Assert.Equal(Forms.Lock.Name, button.Name)
        Assert.Contains(button, desktop.Controls.Cast(Of Control))
    End Sub
End Class
