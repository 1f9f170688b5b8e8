Public Class DesktopTests

    <Fact>
    Public Sub Closing_the_desktop_calls_Application_Exit_once()
        Fresh(showDesktop:=False)
        ' Shown first, so Application.Exit raises its FormClosing before the desktop's.
        Dim firstOpen As New Form
        Dim exits As Integer = 0
        AddHandler firstOpen.FormClosing, Sub(sender, e)
                                              exits += 1
                                              If exits > 1 Then Throw New InvalidOperationException("Application.Exit called again")
                                          End Sub
        firstOpen.Show()
        Forms.Window_Manager.Show()

        Forms.Window_Manager.Close()
        firstOpen.Dispose()

        Assert.Equal(1, exits)
    End Sub
End Class
