' Acts as the main window of a shell-style desktop that shares one screen among four virtual
' desktops. Each desktop object keeps its own buttons and forms, and a switch hides one set and
' shows another. Desktop.CurrentDesktop is the shared record of which desktop is active: Load sets
' it to 1, AlternateDesktop overwrites it, and the click handler reads it. Built-in programs start
' when a Process record is queued on Init.Process_Manager after a duplicate-title check. A timer
' removes buttons for external apps that no longer have a titled window. The exit item swaps the
' Winlogon Shell value and logs off.
Imports Microsoft.Win32

Public Class Window_Manager

    ''' <summary>
    ''' Values are the uFlags bits that ExitWindowsEx expects, so they can be combined with Or.
    ''' Logoff is 0, which means a plain logoff when no other bit is set.
    ''' </summary>
    Private Enum ExitWindowsFlags
        Logoff = 0
        Reboot = 2
        Force = 4
    End Enum

    ''' <summary>
    ''' Win32 ExitWindowsEx from user32. The second argument is reserved and is passed as 0 at the
    ''' call site.
    ''' </summary>
    Private Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Integer, ByVal dwReserved As Integer) As Integer

    ''' <summary>
    ''' Within ExistingAppTimer_Tick a local variable with the same name shadows this field, so the
    ''' compaction there works on the local copy.
    ''' </summary>
    Private ButtonTop_Counter As Integer = 0

    ''' <summary>
    ''' Desktop holds CurrentDesktop, the Processes list used for duplicate checks, and a
    ''' DynamicControls list with buttons from every desktop. DesktopOne through DesktopFour each
    ''' hold their own DynamicControls buttons, DynamicForms, DesktopTop and ProgramCount.
    ''' </summary>
    Public Desktop As New Desktop
    Public DesktopOne As New Desktop1
    Public DesktopTwo As New Desktop2
    Public DesktopThree As New Desktop3
    Public DesktopFour As New Desktop4

    ''' <summary>
    ''' Created hidden and without an icon. Load gives it the icon and the click handler, and
    ''' OnResize and TrayClick use its Visible flag to track whether the window is parked in the
    ''' tray.
    ''' </summary>
    Private TrayIcon As New NotifyIcon

    ''' <summary>
    ''' The check on TrayIcon.Visible means a resize only changes state while the window is not yet
    ''' in the tray. The icon appears only when the window is minimized, and only then does the
    ''' window leave the taskbar.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        If Not TrayIcon.Visible Then
            TrayIcon.Visible = Me.WindowState = FormWindowState.Minimized
            Me.ShowInTaskbar = Not TrayIcon.Visible
        End If
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    ''' Disposing the icon first removes it from the notification area at once. Application.Exit
    ''' then closes forms on every desktop, unless this close came from Application.Exit itself.
    ''' </summary>
    Private Sub Window_Manager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        TrayIcon.Dispose()
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    ''' <summary>
    ''' The icon is hidden first, so the resize raised when WindowState is set runs OnResize's body.
    ''' That body sees a Normal window, keeps the icon hidden and sets ShowInTaskbar to True, and
    ''' the last line here sets it again.
    ''' </summary>
    Private Sub TrayClick(ByVal sender As [Object], ByVal e As EventArgs)
        TrayIcon.Visible = False
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub

#Region "Switching Desktop"

    ''' <summary>
    ''' Works in two passes: first it hides the old desktop's buttons and forms, then it shows the
    ''' new desktop's items. When both numbers are equal, neither pass changes anything, but the
    ''' number is still stored at the end. A number outside 1 to 4 matches no case, and an
    ''' out-of-range CurrentDesktop is stored anyway. Example: a switch from 2 to 3 hides every
    ''' button and form of DesktopTwo, then shows DesktopThree.
    ''' </summary>
    Public Sub AlternateDesktop(ByVal CurrentDesktop As Integer, ByVal OldDesktop As Integer)
        Select Case OldDesktop
            Case Is = 1
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopOne.DynamicControls
                        Button.Visible = False
                    Next Button
                    For Each Me_Form As Form In DesktopOne.DynamicForms
                        Me_Form.Visible = False
                    Next Me_Form
                End If
            Case Is = 2
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopTwo.DynamicControls
                        Button.Visible = False
                    Next Button
                    For Each Me_Form As Form In DesktopTwo.DynamicForms
                        Me_Form.Visible = False
                    Next Me_Form
                End If
            Case Is = 3
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopThree.DynamicControls
                        Button.Visible = False
                    Next Button
                    For Each Me_Form As Form In DesktopThree.DynamicForms
                        Me_Form.Visible = False
                    Next Me_Form
                End If
            Case Is = 4
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopFour.DynamicControls
                        Button.Visible = False
                    Next Button
                    For Each Me_Form As Form In DesktopFour.DynamicForms
                        Me_Form.Visible = False
                    Next Me_Form
                End If
        End Select

        ' Every button of the new desktop becomes visible. Its forms are shown only if at least
        ' one of its buttons has the Azure back color, which marks an open program. With two Azure
        ' buttons the form loop runs twice with the same result, and with none the forms stay
        ' hidden.
        Select Case CurrentDesktop
            Case Is = 1
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopOne.DynamicControls
                        Button.Visible = True
                    Next Button
                    For Each Button As Button In DesktopOne.DynamicControls
                        If Button.BackColor = Color.Azure Then
                            For Each Me_Form As Form In DesktopOne.DynamicForms
                                Me_Form.Visible = True
                            Next Me_Form
                        End If
                    Next Button
                End If
            Case Is = 2
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopTwo.DynamicControls
                        Button.Visible = True
                    Next Button
                    For Each Button As Button In DesktopTwo.DynamicControls
                        If Button.BackColor = Color.Azure Then
                            For Each Me_Form As Form In DesktopTwo.DynamicForms
                                Me_Form.Visible = True
                            Next Me_Form
                        End If
                    Next Button
                End If
            Case Is = 3
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopThree.DynamicControls
                        Button.Visible = True
                    Next Button
                    For Each Button As Button In DesktopThree.DynamicControls
                        If Button.BackColor = Color.Azure Then
                            For Each Me_Form As Form In DesktopThree.DynamicForms
                                Me_Form.Visible = True
                            Next Me_Form
                        End If
                    Next Button
                End If
            Case Is = 4
                If Not CurrentDesktop = OldDesktop Then
                    For Each Button As Button In DesktopFour.DynamicControls
                        Button.Visible = True
                    Next Button
                    For Each Button As Button In DesktopFour.DynamicControls
                        If Button.BackColor = Color.Azure Then
                            For Each Me_Form As Form In DesktopFour.DynamicForms
                                Me_Form.Visible = True
                            Next Me_Form
                        End If
                    Next Button
                End If
        End Select
        ' Stored after both passes, because the menu handlers pass this value back as OldDesktop
        ' on the next switch.
        Desktop.CurrentDesktop = CurrentDesktop
    End Sub
#End Region

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Clicking the form background raises the active desktop's forms above the window. This
    ''' happens only when that desktop has an Azure button whose text is "Ping", and then all its
    ''' forms come forward, not just one. A CurrentDesktop outside 1 to 4 does nothing.
    ''' </summary>
    Private Sub Window_Manager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click

        Select Case Desktop.CurrentDesktop
            Case Is = 1
                For Each L As Button In DesktopOne.DynamicControls
                    If L.Text = "Ping" AndAlso L.BackColor = Color.Azure Then
                        For Each Me_Form As Form In DesktopOne.DynamicForms
                            Me_Form.BringToFront()
                        Next
                    End If
                Next
            Case Is = 2
                For Each L As Button In DesktopTwo.DynamicControls
                    If L.Text = "Ping" AndAlso L.BackColor = Color.Azure Then
                        For Each Me_Form As Form In DesktopTwo.DynamicForms
                            Me_Form.BringToFront()
                        Next
                    End If
                Next
            Case Is = 3
                For Each L As Button In DesktopThree.DynamicControls
                    If L.Text = "Ping" AndAlso L.BackColor = Color.Azure Then
                        For Each Me_Form As Form In DesktopThree.DynamicForms
                            Me_Form.BringToFront()
                        Next
                    End If
                Next
            Case Is = 4
                For Each L As Button In DesktopFour.DynamicControls
                    If L.Text = "Ping" AndAlso L.BackColor = Color.Azure Then
                        For Each Me_Form As Form In DesktopFour.DynamicForms
                            Me_Form.BringToFront()
                        Next
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Registers the tray click handler so the window can come back from the tray. It sets
    ''' CurrentDesktop to 1, so the first menu switch has a valid OldDesktop to hide.
    ''' </summary>
    Private Sub Window_Manager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Adding Icons
        TrayIcon.Icon = My.Resources.Computer
        Me.Icon = My.Resources.Computer

        AddHandler TrayIcon.Click, AddressOf TrayClick

        Me.ShowInTaskbar = True

        'Putting Me On Desktop 1
        Desktop.CurrentDesktop = 1

        Me.Focus()
    End Sub

    ''' <summary>
    ''' Each desktop item passes the active desktop as the old one. Choosing the desktop that is
    ''' already active changes nothing visible.
    ''' </summary>
    Private Sub DesktopOneToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DesktopOneToolStripMenuItem.Click
        AlternateDesktop(1, Desktop.CurrentDesktop)
    End Sub

    Private Sub DesktopTwoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DesktopTwoToolStripMenuItem.Click
        AlternateDesktop(2, Desktop.CurrentDesktop)
    End Sub

    Private Sub DesktopThreeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DesktopThreeToolStripMenuItem.Click
        AlternateDesktop(3, Desktop.CurrentDesktop)
    End Sub


    Private Sub DesktopFourToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DesktopFourToolStripMenuItem.Click
        AlternateDesktop(4, Desktop.CurrentDesktop)
    End Sub

    ''' <summary>
    ''' Credits is shown through its default form instance, so repeated clicks reuse the same form.
    ''' </summary>
    Private Sub CreditsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreditsToolStripMenuItem.Click
        Credits.Show()
    End Sub

    ''' <summary>
    ''' Walks Desktop.Processes and compares the given text with each process's Form.Text. At the
    ''' first match it shows the desktop that holds that program and returns False; with no match,
    ''' or an empty list, it returns True. Callers pass ObjectText, so a duplicate is found only
    ''' when a form's title equals that string. The function has no As clause, so the Boolean comes
    ''' back as Object.
    ''' </summary>
    Public Function NoExistingText(ByVal Text As String)
        'Prevents multiple same forms to be open
        For Each Item As Process In Desktop.Processes
            If Text = Item.Form.Text Then
                MsgBox("Program on Desktop " & Item.Desktop, MsgBoxStyle.Information, "Duplicate Error")
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Needs write access to HKLM, so without admin rights OpenSubKey throws. If the Winlogon key
    ''' is absent, regKey is Nothing and reading it throws. Either way the error is shown and the
    ''' desktop stays, with no logoff.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Assigned only inside the Try, so code after the Catch runs only when the open and the
        ' read both succeeded.
        Dim regKey As Microsoft.Win32.RegistryKey

        Dim ShellValue As String
        Try
            ' True opens the key writable, which the SetValue calls below need.
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\WinLogon", True)
            ' GetValue returns Object, and here it is converted implicitly to String. A missing
            ' Shell value gives Nothing, which takes the altered branch.
            ShellValue = regKey.GetValue("Shell")
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Registry Error")
            Exit Sub
        End Try

        ' Exact, case-sensitive match. Any other value, including a missing one, counts as
        ' altered: ixlevan.exe is written back and the logoff still happens.
        If ShellValue = "ixlevan.exe" Then
            ' A matching value is replaced by explorer.exe, so the next logon starts the standard
            ' Windows shell instead of this program.
            regKey.SetValue("Shell", "explorer.exe")
        Else
            MsgBox("Registry has been altered", MsgBoxStyle.Critical, "Error #901")
            regKey.SetValue("Shell", "ixlevan.exe")
        End If
        ' The key is closed before the logoff call, so the write is committed while the process is
        ' still running normally.
        regKey.Close()

        ' Only the Logoff bit is set, without Force. The call asks for a logoff and returns, so
        ' Me.Close still runs, and FormClosing then disposes the tray icon and calls
        ' Application.Exit.
        ExitWindowsEx(ExitWindowsFlags.Logoff, 0)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Each wallpaper item sets one embedded resource image as the form background. Nothing is
    ''' saved, so the choice lasts only for this session.
    ''' </summary>
    Private Sub BlushToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BlushToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.blush
    End Sub

    Private Sub BritneySpearsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BritneySpearsToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.britney_spear
    End Sub

    Private Sub BugzToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BugzToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.bugz
    End Sub

    Private Sub DiazToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DiazToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.cdiaz
    End Sub

    Private Sub FishToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FishToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.fish
    End Sub

    Private Sub HelloKitty1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelloKitty1ToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.hellokitty1
    End Sub

    Private Sub HelloKitty2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelloKitty2ToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.hellokitty2
    End Sub

    Private Sub HelloKitty3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelloKitty3ToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.hellokitty3
    End Sub

    Private Sub IronMaidenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IronMaidenToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.Iron_Maiden
    End Sub

    Private Sub IronJawedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IronJawedToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.iron_jawed_angels
    End Sub

    Private Sub MarioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MarioToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.mario
    End Sub

    Private Sub OSRToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OSRToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.osr
    End Sub

    Private Sub SkullToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SkullToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.skull
    End Sub

    Private Sub SoSheWillBeLovedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SoSheWillBeLovedToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.So_She_Will_Be_Loved
    End Sub

    Private Sub SwimmerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SwimmerToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.swimmer
    End Sub

    Private Sub UberSoldierToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UberSoldierToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.ubersoldier
    End Sub

    Private Sub USAToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles USAToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.USA
    End Sub

    Private Sub VistaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VistaToolStripMenuItem.Click
        Me.BackgroundImage = My.Resources.vista
    End Sub

#Region "System"
    ''' <summary>
    ''' Builds a Process record with a label, the state string "OPEN(FormName)" and the default
    ''' LoginForm1 instance. Only after NoExistingText passes does it give the form a name from
    ''' Init.Kernel.RandomName and add the record to Init.Process_Manager.Processes. The form is
    ''' never shown directly here.
    ''' </summary>
    Private Sub LoginToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoginToolStripMenuItem.Click
        Dim newProcess As New Process
        newProcess.ObjectText = "Login"
        newProcess.State = "OPEN(FormName)"
        newProcess.Form = LoginForm1

        If NoExistingText(newProcess.ObjectText) Then
            newProcess.Form.Name = Init.Kernel.RandomName
            Init.Process_Manager.Processes.Add(newProcess)
        End If
    End Sub

    ''' <summary>
    ''' Same launch pattern as Login, using the Lock form and the label "Lock". A matching form
    ''' title blocks a second instance.
    ''' </summary>
    Private Sub LockToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LockToolStripMenuItem.Click
        Dim newProcess As New Process
        newProcess.ObjectText = "Lock"
        newProcess.State = "OPEN(FormName)"
        newProcess.Form = Lock

        If NoExistingText(newProcess.ObjectText) Then
            newProcess.Form.Name = Init.Kernel.RandomName
            Init.Process_Manager.Processes.Add(newProcess)
        End If
    End Sub

    ''' <summary>
    ''' Only removes the window border. WindowState and size are left unchanged.
    ''' </summary>
    Private Sub MaxToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MaxToolStripMenuItem.Click
        Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    ''' <summary>
    ''' Same launch pattern, queuing the FileBrowser form under the label "FileBrowser".
    ''' </summary>
    Private Sub StartMenuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StartMenuToolStripMenuItem.Click
        Dim newProcess As New Process
        newProcess.ObjectText = "FileBrowser"
        newProcess.State = "OPEN(FormName)"
        newProcess.Form = FileBrowser

        If NoExistingText(newProcess.ObjectText) Then
            newProcess.Form.Name = Init.Kernel.RandomName
            Init.Process_Manager.Processes.Add(newProcess)
        End If
    End Sub

    ''' <summary>
    ''' End stops the program at once, without raising FormClosing. The tray icon is therefore not
    ''' disposed, the registry is not touched and there is no logoff.
    ''' </summary>
    Private Sub CloseCEKDesktopToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseCEKDesktopToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Same launch pattern for the RunApp form.
    ''' </summary>
    Private Sub RunProgramToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunProgramToolStripMenuItem.Click
        Dim newProcess As New Process
        newProcess.ObjectText = "RunApp"
        newProcess.State = "OPEN(FormName)"
        newProcess.Form = RunApp

        If NoExistingText(newProcess.ObjectText) Then
            newProcess.Form.Name = Init.Kernel.RandomName
            Init.Process_Manager.Processes.Add(newProcess)
        End If

        ' The timer starts whether or not the record was added. Calling Start on a timer that is
        ' already running keeps it running.
        ExistingAppTimer.Start()
    End Sub

    Private Sub ExistingAppTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ExistingAppTimer.Tick
        'This sub will detect closed apps ran by the CEK
        Dim ButtonTop_Counter As Integer = 0
        Dim word() As String = Nothing
        Dim Exist As Boolean = False
        For Each btn As Button In Desktop.DynamicControls

            ' Only the text before the first dot is used as the process name, so a button labeled
            ' "notepad.exe" is looked up as "notepad". Text without a dot is used whole.
            word = btn.Text.Split(".")

            Exist = False
            ' A process counts as alive only if its main window has a title. An app that runs with
            ' no titled window is treated as closed, and its button is removed.
            For Each ProcessItem As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName(word(0))
                If ProcessItem.MainWindowTitle.Length > 0 Then
                    ' A button whose process is still running stays, and the next button is
                    ' checked.
                    Exist = True
                    Exit For
                End If
            Next

            ' Only buttons named "ExistingApp" are cleaned up. The compaction and removal below
            ' act on the list of the desktop that owns btn, whichever desktop is current.
            If Not Exist And btn.Name = "ExistingApp" Then

                Dim ButtonTop_Temp As Integer
                ' Select Case True picks the first desktop whose list holds btn. If no desktop
                ' holds it, nothing is compacted: btn is only taken off the form and stays in
                ' Desktop.DynamicControls, so later ticks check it again.
                Select Case True
                    Case DesktopOne.DynamicControls.Contains(btn)
                        ' Shifts every button after btn up by one slot. Example: tops 30, 60, 90
                        ' with btn at 30 leaves the others at 30 and 60, and the counter ends at
                        ' 90, the next free slot. DesktopTop is kept 10 less, as ExistingForm adds
                        ' 10.
                        For Each B As Button In DesktopOne.DynamicControls
                            ' The counter starts at 0, so buttons before btn keep their tops, and
                            ' shifting starts only once the counter holds btn's top. If btn's top
                            ' is 0, nothing shifts.
                            If ButtonTop_Counter > 0 Then
                                'swap tops ...
                                ButtonTop_Temp = B.Top
                                B.Top = ButtonTop_Counter
                                ButtonTop_Counter = ButtonTop_Temp
                            End If

                            If B Is btn Then
                                ButtonTop_Counter = B.Top
                            End If

                        Next
                        DesktopOne.DesktopTop = Math.Max(ButtonTop_Counter - 10, 0)
                        ButtonTop_Counter = 0
                        For Each B As Button In DesktopOne.DynamicControls
                            If B Is btn Then
                                DesktopOne.DynamicControls.Remove(B)
                                ' ProgramCount is decremented once for each button removed, so it
                                ' keeps pace with the list.
                                DesktopOne.ProgramCount -= 1
                                Me.Controls.Remove(B)
                                ' The outer loop walks Desktop.DynamicControls, which this line
                                ' changes. The Exit Sub below makes sure that loop never moves on
                                ' after the change.
                                Desktop.DynamicControls.Remove(B)
                                ' Leaving right after the removal keeps the loop from going on
                                ' over a changed collection. Only btn is removed per tick.
                                Exit For
                            End If
                        Next
                    ' Same compaction and removal as the first branch, applied to DesktopTwo's
                    ' list and counters.
                    Case DesktopTwo.DynamicControls.Contains(btn)
                        For Each B As Button In DesktopTwo.DynamicControls
                            If ButtonTop_Counter > 0 Then
                                'swap tops ...
                                ButtonTop_Temp = B.Top
                                B.Top = ButtonTop_Counter
                                ButtonTop_Counter = ButtonTop_Temp
                            End If

                            If B Is btn Then
                                ButtonTop_Counter = B.Top
                            End If
                        Next

                        DesktopTwo.DesktopTop = Math.Max(ButtonTop_Counter - 10, 0)
                        ButtonTop_Counter = 0

                        For Each B As Button In DesktopTwo.DynamicControls
                            If B Is btn Then
                                DesktopTwo.DynamicControls.Remove(B)
                                DesktopTwo.ProgramCount -= 1
                                Me.Controls.Remove(B)
                                Desktop.DynamicControls.Remove(B)
                                Exit For
                            End If
                        Next
                    ' Same steps, applied to DesktopThree.
                    Case DesktopThree.DynamicControls.Contains(btn)
                        For Each B As Button In DesktopThree.DynamicControls
                            If ButtonTop_Counter > 0 Then
                                'swap tops ...
                                ButtonTop_Temp = B.Top
                                B.Top = ButtonTop_Counter
                                ButtonTop_Counter = ButtonTop_Temp
                            End If

                            If B Is btn Then
                                ButtonTop_Counter = B.Top
                            End If
                        Next

                        DesktopThree.DesktopTop = Math.Max(ButtonTop_Counter - 10, 0)
                        ButtonTop_Counter = 0

                        For Each B As Button In DesktopThree.DynamicControls
                            If B Is btn Then
                                DesktopThree.DynamicControls.Remove(B)
                                DesktopThree.ProgramCount -= 1
                                Me.Controls.Remove(B)
                                Desktop.DynamicControls.Remove(B)
                                Exit For
                            End If
                        Next
                    ' Same steps, applied to DesktopFour.
                    Case DesktopFour.DynamicControls.Contains(btn)
                        For Each B As Button In DesktopFour.DynamicControls
                            If ButtonTop_Counter > 0 Then
                                'swap tops ...
                                ButtonTop_Temp = B.Top
                                B.Top = ButtonTop_Counter
                                ButtonTop_Counter = ButtonTop_Temp
                            End If

                            If B Is btn Then
                                ButtonTop_Counter = B.Top
                            End If
                        Next

                        DesktopFour.DesktopTop = Math.Max(ButtonTop_Counter - 10, 0)
                        ButtonTop_Counter = 0

                        For Each B As Button In DesktopFour.DynamicControls
                            If B Is btn Then
                                DesktopFour.DynamicControls.Remove(B)
                                DesktopFour.ProgramCount -= 1
                                Me.Controls.Remove(B)
                                Desktop.DynamicControls.Remove(B)
                                Exit For
                            End If
                        Next
                End Select


                ' btn is already gone from Controls when a desktop's list held it. Exit Sub limits
                ' each tick to one removal.
                Me.Controls.Remove(btn)
                Exit Sub

            End If
        Next

    End Sub

#End Region

#Region "Twitter"

    ''' <summary>
    ''' Same launch pattern, queuing the Twitter_Auth form under the label "Twitter_Auth".
    ''' NoExistingText blocks a second copy.
    ''' </summary>
    Private Sub TwitterAuthToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TwitterAuthToolStripMenuItem.Click
        Dim newProcess As New Process
        newProcess.ObjectText = "Twitter_Auth"
        newProcess.State = "OPEN(FormName)"
        newProcess.Form = Twitter_Auth

        If NoExistingText(newProcess.ObjectText) Then
            newProcess.Form.Name = Init.Kernel.RandomName
            Init.Process_Manager.Processes.Add(newProcess)
        End If
    End Sub

#End Region
End Class
