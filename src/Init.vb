''' <summary>
''' A form that runs a staged start-up sequence: loading starts Init_Timer, and each tick advances a
''' string step counter from "One" through "Ten", appending status text to txt_INIT. Process_Timer,
''' started at step One, services the shared Process_Manager.Processes list: it marks the "INIT"
''' check entry complete and passes open requests to Kernel. Init and that loop handshake through
''' the list. Init adds an "INIT-CHECK" entry, waits until it reads "INIT-COMPLETE", then removes
''' it. PID_State tracks the round: RED means no entry pending, Amber means waiting, Green means
''' answered. Once the window manager is shown, steps Nine and Ten repeat this round for as long as
''' the form's timer runs.
''' </summary>
Public Class Init
    ''' <summary>
    ''' Holds the current step name; it is Nothing until Form1_Load sets "One", and every tick
    ''' branches on it.
    ''' </summary>
    Dim counter As String = Nothing
    Public Process_Manager As New Process_Manager
    ''' <summary>
    ''' The single Process object reused for every INIT check, so each round adds this same
    ''' reference back to the list.
    ''' </summary>
    Public Process As New Process
    Public PID_State As String
    ''' <summary>
    ''' Counts ticks that still found the INIT entry in "INIT-CHECK"; step Five reports it as a
    ''' delay, and at step Ten reaching exactly 5 raises the exit prompt.
    ''' </summary>
    Public PID_Counter As Integer = 0
    Public Kernel As New Kernel

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init_Timer.Start()
        counter = "One"
    End Sub

    Private Sub INIT_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Init_Timer.Tick
        If counter = "One" Then
            txt_INIT.AppendText("Initialising System Process Manager" & vbNewLine)
            ' Process_Timer must be running before step Four adds the INIT entry, because nothing
            ' else moves that entry to "INIT-COMPLETE".
            Process_Timer.Start()
            PID_State = "RED"
            counter = "Two"
        ElseIf counter = "Two" Then
            Dim rnd_int As New Random()
            ' Next(0, 5) returns 0 to 4, so exactly one of the five cases below always matches.
            Dim display_message As Integer = rnd_int.Next(0, 5)
            Select Case display_message
                Case 0
                    txt_INIT.AppendText(":Help! I am stuck in the lab coding for pizza!" & vbNewLine)
                Case 1
                    txt_INIT.AppendText(":The wise man leaves younger Monday rather than Sunday." & vbNewLine)
                Case 2
                    txt_INIT.AppendText(":Death not ends it, only, lack of love." & vbNewLine)
                Case 3
                    txt_INIT.AppendText(":This is the end, my friend." & vbNewLine)
                Case 4
                    txt_INIT.AppendText(":You say; 'you're my friend', but don't you know we're on the Eve of Destruction!?" & vbNewLine)
            End Select
            counter = "Three"
        ElseIf counter = "Three" Then
            If My.Settings.LAN_Test = True Then
                txt_INIT.AppendText("Checking for Internet connectivity..." & vbNewLine)
                ' A result of 1 means available, 0 means not available, and 11 is reported as
                ' error 301; any other value prints nothing before moving on.
                Dim LAN_TEST_Result As Integer = GetInternetState.main()
                If LAN_TEST_Result = 1 Then
                    txt_INIT.AppendText("Internet Available." & vbNewLine)
                ElseIf LAN_TEST_Result = 0 Then
                    txt_INIT.AppendText("Internet Not Available." & vbNewLine)
                    If My.Settings.LAN_BOOT_RESET = True Then
                        txt_INIT.AppendText("Exiting" & vbNewLine)
                        Application.Exit()
                    ElseIf My.Settings.LAN_BOOT_RESET = False Then
                    Else
                        txt_INIT.AppendText("Error 701 occurred." & vbNewLine)
                        My.Settings.LAN_Test = False
                        My.Settings.LAN_BOOT_RESET = False
                    End If
                ElseIf LAN_TEST_Result = 11 Then
                    txt_INIT.AppendText("Error 301 Occurred." & vbNewLine)
                End If
            ElseIf My.Settings.LAN_Test = False Then
                txt_INIT.AppendText("Skipping Check for Internet connectivity" & vbNewLine)
            Else
                txt_INIT.AppendText("Error 801 occurred." & vbNewLine)
                My.Settings.LAN_Test = False
            End If
            ' Reached whatever the test outcome, unless Application.Exit was called above.
            counter = "Four"
        ElseIf counter = "Four" Then
            If PID_State = "RED" Then
                txt_INIT.AppendText("Checking System Process Manager" & vbNewLine)
                ' Registers the handshake entry; switching to Amber makes step Five poll for
                ' Process_Timer to change its State.
                Process.Desktop = 0
                Process.ObjectText = "INIT"
                Process.ProcessID = 0
                Process.State = "INIT-CHECK"
                Me.Process_Manager.Processes.Add(Process)
                counter = "Five"
                PID_State = "Amber"
            Else
                counter = "Five"
                PID_State = "RED"
                txt_INIT.AppendText("Error 401 Occurred." & vbNewLine)
            End If

        ElseIf counter = "Five" Then
            If PID_State = "Amber" Then
                ' Exit For follows the Remove so the enumeration does not carry on over the
                ' changed collection.
                For Each ProcessMessage As Process In Me.Process_Manager.Processes
                    If ProcessMessage.ObjectText = "INIT" Then
                        If ProcessMessage.State = "INIT-COMPLETE" Then
                            PID_State = "Green"
                            counter = "Six"
                            Me.Process_Manager.Processes.Remove(ProcessMessage)
                            Exit For
                        ElseIf ProcessMessage.State = "INIT-CHECK" Then
                            PID_State = "Amber"
                            ' One increment per tick still waiting, so the count tells how many
                            ' Init_Timer ticks the handshake took.
                            PID_Counter = PID_Counter + 1
                        Else
                            txt_INIT.AppendText("Error 601 Occurred.")
                            counter = "Six"
                        End If
                    End If
                Next
            End If
            ' Example: if Process_Timer answered before the first step Five tick, PID_Counter is 0
            ' and "Active" is printed; if two ticks saw "INIT-CHECK" first, it prints "Delayed for
            ' 2x" followed by Init_Timer.Interval.
            If PID_State = "Green" And PID_Counter = 0 Then
                txt_INIT.AppendText("System Process Manager Active." & vbNewLine)
                counter = "Six"
                PID_Counter = 0
                PID_State = "RED"
            ElseIf PID_State = "Green" And PID_Counter > 0 Then
                txt_INIT.AppendText("System Process Manager Delayed for " & PID_Counter.ToString & "x " & Init_Timer.Interval.ToString & "s of a second" & vbNewLine)
                counter = "Six"
                PID_Counter = 0
                PID_State = "RED"
            ElseIf PID_State = "Amber" Then
                ' Still waiting: one dot per tick, and counter stays "Five" so this step repeats.
                txt_INIT.AppendText(".")
            ElseIf PID_State = "RED" Or PID_State = "Amber" Or PID_State = "Green" Then
                'do nothing
            Else
                txt_INIT.AppendText("Error 501 Occurred" & vbNewLine)
                counter = "Six"
                PID_Counter = 0
                PID_State = "RED"
            End If
        ElseIf counter = "Six" Then
            txt_INIT.AppendText("Initialisation complete." & vbNewLine)
            counter = "Seven"
        ElseIf counter = "Seven" Then
            txt_INIT.AppendText("Loading Window Manager." & vbNewLine)
            counter = "Eight"
        ElseIf counter = "Eight" Then
            ' Hides the form rather than closing it, so Init_Timer keeps ticking and steps Nine
            ' and Ten keep running behind the window manager.
            Me.Visible = False
            My.Forms.Window_Manager.Show()
            counter = "Nine"
        ElseIf counter = "Nine" Then
            ' Starts a new check round by adding the same Process object again with State reset to
            ' "INIT-CHECK".
            If Me.PID_State = "RED" Then
                Me.Process.ObjectText = "INIT"
                Me.Process.Desktop = 0
                Me.Process.ProcessID = 0
                Me.Process.State = "INIT-CHECK"
                Me.Process_Manager.Processes.Add(Me.Process)
                counter = "Ten"
                PID_State = "Amber"
            Else
                counter = "Ten"
            End If
        ElseIf counter = "Ten" Then
            ' On "INIT-COMPLETE" the state becomes Green and then RED in the same tick. The next
            ' tick therefore takes the RED branch, which removes the entry and returns to step
            ' Nine. PID_Counter resets only when the entry completes.
            If PID_State = "Amber" Then
                For Each ProcessMessage As Process In Me.Process_Manager.Processes
                    If ProcessMessage.ObjectText = "INIT" Then
                        If ProcessMessage.State = "INIT-COMPLETE" Then
                            PID_State = "Green"
                            PID_Counter = 0
                        ElseIf ProcessMessage.State = "INIT-CHECK" Then
                            PID_Counter = PID_Counter + 1
                            PID_State = "Amber"
                        End If
                    End If
                Next ProcessMessage
                If PID_State = "Green" Then
                    PID_State = "RED"
                ElseIf PID_State = "Amber" Then
                    'do nothing.
                ElseIf PID_State = "RED" Or PID_State = "Amber" Or PID_State = "Green" Then
                    'do nothing
                End If
            ElseIf PID_State = "RED" Then
                ' Removes the first INIT entry and stops enumerating straight after the change to
                ' the list.
                For Each ProcessMessage As Process In Me.Process_Manager.Processes
                    If ProcessMessage.ObjectText = "INIT" Then
                        Me.Process_Manager.Processes.Remove(ProcessMessage)
                        Exit For
                    Else
                        'do nothing.
                    End If
                Next
                PID_Counter = 0
                counter = "Nine"
            End If
            ' Counts only while Amber ticks see "INIT-CHECK"; at exactly 5 the user is asked. Yes
            ' exits. No sets RED, so the next tick removes the entry, zeroes the counter and
            ' starts a fresh round at step Nine.
            If PID_Counter = 5 Then
                Dim yesno As MsgBoxResult = MsgBox("The Process Manager has not responded for 5 seconds - do you wish to exit?", MsgBoxStyle.YesNo, "System Unstable")
                If yesno = MsgBoxResult.Yes Then
                    Application.Exit()
                Else
                    PID_State = "RED"
                End If
            End If
        End If

    End Sub

    Private Sub Process_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Process_Timer.Tick
        ' Handles at most one open request per tick, returning right after removing it so
        ' enumeration does not continue over the modified list. An INIT "INIT-CHECK" entry seen
        ' earlier in the same pass is still flipped to complete.
        For Each ProcessMessage As Process In Me.Process_Manager.Processes
            If ProcessMessage.ObjectText = "INIT" AndAlso ProcessMessage.State = "INIT-CHECK" Then
                ProcessMessage.State = "INIT-COMPLETE"
            End If
            If ProcessMessage.State = "OPEN(FormName)" Then
                ' "OPEN(FormName)" passes the entry's Form name to Kernel, while "OPEN(Existing)"
                ' below passes its ObjectText instead.
                Kernel.OpenForm(ProcessMessage.Form.Name)
                Me.Process_Manager.Processes.Remove(ProcessMessage)
                Exit Sub
            ElseIf ProcessMessage.State = "OPEN(Existing)" Then
                Kernel.ExistingForm(ProcessMessage.ObjectText)
                Me.Process_Manager.Processes.Remove(ProcessMessage)
                Exit Sub
            End If
        Next
    End Sub
End Class
