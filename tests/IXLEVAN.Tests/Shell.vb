Imports System.Reflection
Imports IXLEVAN.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches the program's default form instances, runs the private Tick and Click handlers that its
''' timers and buttons run, and answers the message boxes that it shows.
''' </summary>
Friend Module Shell

    Public ReadOnly Property Forms() As MyProject.MyForms
        Get
            Return MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Disposes every default form, so the next use makes a new one, and puts the settings back to
    ''' what is stored. With showDesktop, the desktop opens as Init's step Eight opens it.
    ''' </summary>
    Public Sub Fresh(Optional ByVal showDesktop As Boolean = True)
        Forms.Init = Nothing
        Forms.Window_Manager = Nothing
        Forms.Lock = Nothing
        Forms.FileBrowser = Nothing
        Forms.LoginForm1 = Nothing
        Forms.Options = Nothing
        Forms.RunApp = Nothing
        Forms.Twitter_Auth = Nothing
        Forms.Credits = Nothing
        MySettings.Default.Reload()
        If showDesktop Then Forms.Window_Manager.Show()
    End Sub

    ''' <summary>
    ''' After Fresh(showDesktop:=False), shows Init and runs its eight boot steps, each an Init_Timer
    ''' tick then a Process_Timer tick, with the real timers stopped.
    ''' </summary>
    Public Function Boot() As Init
        Dim init = Forms.Init
        init.Show()
        For steps As Integer = 1 To 8
            init.Init_Timer.Stop()
            Tick(init, "INIT_Tick")
            init.Process_Timer.Stop()
            Tick(init, "Process_Timer_Tick")
        Next
        Return init
    End Function

    ''' <summary>
    ''' Clicks a menu item that posts a program, then ticks Process_Timer, which hands it to Kernel.
    ''' </summary>
    Public Sub Open(ByVal item As ToolStripMenuItem)
        item.PerformClick()
        Tick(Forms.Init, "Process_Timer_Tick")
    End Sub

    Public Sub Tick(ByVal target As Object, ByVal handler As String)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {target, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers each message box that it opens, and returns their titles.
    ''' </summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim titles As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If box.GetType().Name = "MessageBoxForm" Then
                                           titles.Add(box.Text)
                                           box.DialogResult = answer
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return titles
    End Function
End Module
