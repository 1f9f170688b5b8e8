''' <summary>
''' Kernel is a COM-visible class that starts programs from the shared Init.Process_Manager list
''' onto one of four virtual desktops kept by Window_Manager, giving each program a 56x56 button
''' stacked in a column. OpenForm handles programs that have their own form: it shows the form,
''' files it in the current desktop's DynamicForms, and wires the button to Ping_Window (toggle
''' visibility) and the form's Closing event to Window_Closing (drop the button, restack the
''' column). ExistingForm handles outside processes; its button goes to Existing_Window_Alt, which
''' asks MaxWindow to bring that process's window forward or removes the button when no window is
''' found. Both start paths take the matching entry out of Init.Process_Manager.Processes and put it
''' in Window_Manager.Desktop.Processes, and each desktop's ProgramCount, DesktopTop and
''' DynamicControls have to move together across all these methods. OldTop and NewTop are instance
''' fields read and written only by Window_Closing's restacking pass.
''' </summary>
<ComClass(Kernel.ClassId, Kernel.InterfaceId, Kernel.EventsId)> Public Class Kernel

#Region "COM GUIDs"
    ''' <summary>
    ''' These three GUIDs are the class, interface and events identifiers that the ComClass
    ''' attribute on the class reads, so COM clients depend on them staying fixed.
    ''' </summary>
    Public Const ClassId As String = "88367781-104a-4881-a45f-a567476f3756"
    Public Const InterfaceId As String = "4a6cfb69-656a-445d-bbc3-c64ec9768c80"
    Public Const EventsId As String = "ec8c89c2-e684-4738-905c-f38dc5ca3ca0"
#End Region

    ''' <summary>
    ''' OldTop carries a vacated Top value from button to button while Window_Closing restacks a
    ''' column; it must be 0 when a close begins, because any nonzero value makes the first button
    ''' in the list move.
    ''' </summary>
    Dim NewTop As Integer
    Dim OldTop As Integer
    Private Const SW_MAXIMIZE As Int32 = 3
    Private Const SW_RESTORE As Int32 = 9
    ''' <summary>
    ''' Passed to ShowWindow in MaxWindow; in Win32 the command value 1 activates and displays the
    ''' window, restoring it if it was minimized or maximized.
    ''' </summary>
    Private Const SHOWNORMAL As Int32 = 1

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Takes a name such as "notepad.exe", keeps the part before the first dot ("notepad") as the
    ''' process name, and returns True only when a matching process with a titled main window was
    ''' found and brought forward. With no As clause the result is an Object holding a Boolean.
    ''' </summary>
    Public Function MaxWindow(ByVal FormName As String)
        Dim FormArray() As String = FormName.Split(".")
        Dim _WindowProc As System.Diagnostics.Process = Nothing
        ' When several processes share the name, every titled one overwrites _WindowProc, so the
        ' last one enumerated is the one shown.
        For Each _NewProc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName(FormArray(0))
            ' Background processes have an empty MainWindowTitle and are skipped, so only a
            ' process with a visible top-level window can be picked.
            If _NewProc.MainWindowTitle.Length > 0 Then _WindowProc = _NewProc
        Next

        Dim vMainWindowHandle As IntPtr = IntPtr.Zero
        If _WindowProc IsNot Nothing Then vMainWindowHandle = _WindowProc.MainWindowHandle
        ' A zero handle means nothing suitable was found; the False return makes
        ' Existing_Window_Alt drop that program's button.
        If Not IntPtr.Zero.Equals(vMainWindowHandle) Then
            Win32Helper.ShowWindow(vMainWindowHandle, SHOWNORMAL)
            ' ShowWindow alone restores the window; SetForegroundWindow then gives it focus, so
            ' the order is restore first, focus second.
            Win32Helper.SetForegroundWindow(vMainWindowHandle)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Launches the first entry in the process list whose ObjectText equals FormName, giving it a
    ''' button named "ExistingApp" and captioned with ObjectText. Every button made here shares that
    ''' Name, so the click handler pairs buttons with programs by Text, not Name; if nothing
    ''' matches, nothing happens.
    ''' </summary>
    Public Sub ExistingForm(ByVal FormName As String)
        For Each _newproc As Process In Init.Process_Manager.Processes
            If _newproc.ObjectText = FormName Then

                Dim _Btn As New Button
                _Btn.Name = "ExistingApp"
                _Btn.Size = New System.Drawing.Size(56, 56)

                ' Records which desktop the program lives on before the limit check, so even a
                ' rejected entry has its Desktop set.
                _newproc.Desktop = Window_Manager.Desktop.CurrentDesktop

                ' Only desktops 1 to 4 are handled; any other CurrentDesktop skips the count, the
                ' limit and the per-desktop list, and the button still gets added below with Top
                ' left at 0.
                Select Case (Window_Manager.Desktop.CurrentDesktop)
                    Case 1
                        Window_Manager.DesktopOne.ProgramCount += 1
                        ' The count is raised first and then compared: with MaximumPrograms 5 and
                        ' 5 already open, the count becomes 6, 6 > 5 rejects the launch and the
                        ' count drops back to 5. The check runs only while SetError is not already
                        ' "Exceeded Program Count".
                        If Window_Manager.DesktopOne.ProgramCount > Window_Manager.DesktopOne.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopOne.ProgramCount -= 1
                            ' A rejected entry is taken off the process list too, so it has to be
                            ' added again before another launch can find it.
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub
                        End If
                        ' Each new button sits 10 below DesktopTop, and DesktopTop moves down by
                        ' the button height plus 10. Starting from 0: Top 10, DesktopTop 66; the
                        ' next button gets Top 76 and DesktopTop 142.
                        _Btn.Top = Window_Manager.DesktopOne.DesktopTop + 10
                        Window_Manager.DesktopOne.DesktopTop = Window_Manager.DesktopOne.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopOne.DynamicControls.Add(_Btn)
                    Case 2
                        Window_Manager.DesktopTwo.ProgramCount += 1
                        If Window_Manager.DesktopTwo.ProgramCount > Window_Manager.DesktopTwo.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopTwo.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If
                        ' Same count, limit and stacking steps as desktop 1, applied to the second
                        ' desktop's fields.
                        _Btn.Top = Window_Manager.DesktopTwo.DesktopTop + 10
                        Window_Manager.DesktopTwo.DesktopTop = Window_Manager.DesktopTwo.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopTwo.DynamicControls.Add(_Btn)
                    Case 3
                        Window_Manager.DesktopThree.ProgramCount += 1
                        If Window_Manager.DesktopThree.ProgramCount > Window_Manager.DesktopThree.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopThree.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If
                        ' Desktop three stacks its buttons the same way, from its own DesktopTop.
                        _Btn.Top = Window_Manager.DesktopThree.DesktopTop + 10
                        Window_Manager.DesktopThree.DesktopTop = Window_Manager.DesktopThree.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopThree.DynamicControls.Add(_Btn)
                    Case 4
                        Window_Manager.DesktopFour.ProgramCount += 1
                        If Window_Manager.DesktopFour.ProgramCount > Window_Manager.DesktopFour.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopFour.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If
                        ' Desktop four stacks its buttons the same way, from its own DesktopTop.
                        _Btn.Top = Window_Manager.DesktopFour.DesktopTop + 10
                        Window_Manager.DesktopFour.DesktopTop = Window_Manager.DesktopFour.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopFour.DynamicControls.Add(_Btn)
                End Select
                ' Past the Select, the program joins the desktop-wide process list and the button
                ' joins both the form's Controls and the desktop-wide DynamicControls list that
                ' RandomName scans.
                Window_Manager.Desktop.Processes.Add(_newproc)
                _Btn.Left = 10
                _Btn.Text = _newproc.ObjectText
                Window_Manager.Controls.Add(_Btn)
                Window_Manager.Desktop.DynamicControls.Add(_Btn)
                ' Clicks go to Existing_Window_Alt, which looks the window up again by the
                ' button's Text each time instead of keeping a handle.
                AddHandler _Btn.Click, AddressOf Existing_Window_Alt

                ' The entry is removed from the list being enumerated, and the loop exits right
                ' after, so the changed list is not read again in this call.
                Init.Process_Manager.Processes.Remove(_newproc)
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Click handler for buttons made by ExistingForm. It reads the late-bound sender.Text and
    ''' hands it to MaxWindow; on success every button on the current desktop with that text turns
    ''' Azure, and on failure the first such button is removed from the desktop lists and the form
    ''' and the desktop's ProgramCount goes down by one. DesktopTop is not changed here, so other
    ''' buttons keep their places.
    ''' </summary>
    Public Sub Existing_Window_Alt(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim _Shown As Boolean
        ' The desktop used is the current one, not the Desktop value ExistingForm stored on the
        ' process.
        Select Case Window_Manager.Desktop.CurrentDesktop
            Case 1
                _Shown = MaxWindow(sender.Text)
                If _Shown = True Then
                    For Each _btns As Button In Window_Manager.DesktopOne.DynamicControls
                        If _btns.Text = sender.Text Then
                            _btns.BackColor = Color.Azure
                        End If
                    Next

                Else
                    For Each _btns As Button In Window_Manager.DesktopOne.DynamicControls
                        If _btns.Text = sender.Text Then
                            Window_Manager.DesktopOne.DynamicControls.Remove(_btns)
                            Window_Manager.DesktopOne.ProgramCount -= 1
                            Window_Manager.Controls.Remove(_btns)
                            Window_Manager.Desktop.DynamicControls.Remove(_btns)
                            ' Leaving right after the Remove calls stops the For Each before it
                            ' reads the list it just changed.
                            Exit Sub
                        End If
                    Next
                End If
            Case 2
                _Shown = MaxWindow(sender.Text)
                If _Shown = True Then
                    For Each _btns As Button In Window_Manager.DesktopTwo.DynamicControls
                        If _btns.Text = sender.Text Then
                            _btns.BackColor = Color.Azure
                        End If
                    Next
                Else
                    ' Same removal on desktop two when the window could not be found.
                    For Each _btns As Button In Window_Manager.DesktopTwo.DynamicControls
                        If _btns.Text = sender.Text Then
                            Window_Manager.DesktopTwo.DynamicControls.Remove(_btns)
                            Window_Manager.DesktopTwo.ProgramCount -= 1
                            Window_Manager.Controls.Remove(_btns)
                            Window_Manager.Desktop.DynamicControls.Remove(_btns)
                            Exit Sub
                        End If
                    Next
                End If
            Case 3
                _Shown = MaxWindow(sender.Text)
                If _Shown = True Then
                    For Each _btns As Button In Window_Manager.DesktopThree.DynamicControls
                        If _btns.Text = sender.Text Then
                            _btns.BackColor = Color.Azure
                        End If
                    Next
                Else
                    ' Same removal on desktop three when the window could not be found.
                    For Each _btns As Button In Window_Manager.DesktopThree.DynamicControls
                        If _btns.Text = sender.Text Then
                            Window_Manager.DesktopThree.DynamicControls.Remove(_btns)
                            Window_Manager.DesktopThree.ProgramCount -= 1
                            Window_Manager.Controls.Remove(_btns)
                            Window_Manager.Desktop.DynamicControls.Remove(_btns)
                            Exit Sub
                        End If
                    Next
                End If
            Case 4
                _Shown = MaxWindow(sender.Text)
                If _Shown = True Then
                    For Each _btns As Button In Window_Manager.DesktopFour.DynamicControls
                        If _btns.Text = sender.Text Then
                            _btns.BackColor = Color.Azure
                        End If
                    Next
                Else
                    ' Same removal on desktop four when the window could not be found.
                    For Each _btns As Button In Window_Manager.DesktopFour.DynamicControls
                        If _btns.Text = sender.Text Then
                            Window_Manager.DesktopFour.DynamicControls.Remove(_btns)
                            Window_Manager.DesktopFour.ProgramCount -= 1
                            Window_Manager.Controls.Remove(_btns)
                            Window_Manager.Desktop.DynamicControls.Remove(_btns)
                            Exit Sub
                        End If
                    Next
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Launches the first process-list entry whose Form.Name equals FormName. The button's Name is
    ''' set to the form's Name and its Text to the form's caption; Ping_Window and Window_Closing
    ''' rely on that shared Name to pair button and form, so two open forms with the same Name would
    ''' be matched together.
    ''' </summary>
    Public Sub OpenForm(ByVal FormName As String)

        For Each _newproc As Process In Init.Process_Manager.Processes

            If _newproc.Form.Name = FormName Then
                Dim _Btn As New Button
                _Btn.Name = _newproc.Form.Name
                _Btn.Size = New System.Drawing.Size(56, 56)
                _newproc.Desktop = Window_Manager.Desktop.CurrentDesktop
                Select Case (Window_Manager.Desktop.CurrentDesktop)
                    Case 1
                        Window_Manager.DesktopOne.ProgramCount += 1
                        ' Same limit rule as in ExistingForm: increment, compare with
                        ' MaximumPrograms, and on rejection undo the increment, drop the entry and
                        ' show a message.
                        If Window_Manager.DesktopOne.ProgramCount > Window_Manager.DesktopOne.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopOne.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If


                        ' Registering the form in DynamicForms is what lets Ping_Window find it
                        ' when the button is clicked.
                        Window_Manager.DesktopOne.DynamicForms.Add(_newproc.Form)
                        _Btn.Top = Window_Manager.DesktopOne.DesktopTop + 10
                        Window_Manager.DesktopOne.DesktopTop = Window_Manager.DesktopOne.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopOne.DynamicControls.Add(_Btn)
                    Case 2

                        Window_Manager.DesktopTwo.ProgramCount += 1
                        If Window_Manager.DesktopTwo.ProgramCount > Window_Manager.DesktopTwo.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopTwo.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If


                        ' Desktop two keeps its own DynamicForms list, which Ping_Window searches
                        ' when desktop two is current.
                        Window_Manager.DesktopTwo.DynamicForms.Add(_newproc.Form)
                        _Btn.Top = Window_Manager.DesktopTwo.DesktopTop + 10
                        Window_Manager.DesktopTwo.DesktopTop = Window_Manager.DesktopTwo.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopTwo.DynamicControls.Add(_Btn)
                    Case 3

                        Window_Manager.DesktopThree.ProgramCount += 1
                        If Window_Manager.DesktopThree.ProgramCount > Window_Manager.DesktopThree.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopThree.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If


                        ' Desktop three registers the form and stacks the button the same way as
                        ' desktop one.
                        Window_Manager.DesktopThree.DynamicForms.Add(_newproc.Form)
                        _Btn.Top = Window_Manager.DesktopThree.DesktopTop + 10
                        Window_Manager.DesktopThree.DesktopTop = Window_Manager.DesktopThree.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopThree.DynamicControls.Add(_Btn)
                    Case 4

                        Window_Manager.DesktopFour.ProgramCount += 1
                        If Window_Manager.DesktopFour.ProgramCount > Window_Manager.DesktopFour.MaximumPrograms And Not Window_Manager.Desktop.SetError = "Exceeded Program Count" Then
                            Window_Manager.Desktop.SetError = "Exceeded Program Count"
                            Window_Manager.DesktopFour.ProgramCount -= 1
                            Init.Process_Manager.Processes.Remove(_newproc)
                            MsgBox("Exceeded maximum programs allowed for a single desktop", MsgBoxStyle.Information, "System Information")
                            Window_Manager.Desktop.SetError = "Clear"
                            Exit Sub

                        End If


                        ' Desktop four registers the form and stacks the button the same way as
                        ' desktop one.
                        Window_Manager.DesktopFour.DynamicForms.Add(_newproc.Form)
                        _Btn.Top = Window_Manager.DesktopFour.DesktopTop + 10
                        Window_Manager.DesktopFour.DesktopTop = Window_Manager.DesktopFour.DesktopTop + _Btn.Height + 10
                        Window_Manager.DesktopFour.DynamicControls.Add(_Btn)
                End Select
                ' The process entry moves into Desktop.Processes here, where Window_Closing later
                ' looks it up by its Form to learn its desktop.
                Window_Manager.Desktop.Processes.Add(_newproc)
                _Btn.Left = 10
                _Btn.Text = _newproc.Form.Text
                Window_Manager.Controls.Add(_Btn)
                Window_Manager.Desktop.DynamicControls.Add(_Btn)
                ' The form is shown before the Closing handler is attached.
                _newproc.Form.Show()
                ' The form is shown, so its button is Azure, as Ping_Window and AlternateDesktop expect.
                _Btn.BackColor = Color.Azure
                ' Window_Closing cleans up the button, desktop lists and column layout when this
                ' form closes.
                AddHandler _newproc.Form.Closing, AddressOf Window_Closing
                ' Clicks toggle the form between shown and hidden through Ping_Window.
                AddHandler _Btn.Click, AddressOf Ping_Window

                ' The entry leaves the launch list and the loop ends at once, so the changed list
                ' is not enumerated further.
                Init.Process_Manager.Processes.Remove(_newproc)
                Exit For

            End If

        Next
    End Sub
    Private Sub Window_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Under Mono, Application.Exit disposes the desktop before it closes the programs' windows.
        If Application.OpenForms("Window_Manager") Is Nothing Then Exit Sub
        ' The program leaves the process list, so NoExistingText lets it open again. Its button
        ' leaves the desktop it was opened on, whichever desktop is current.
        Dim ClosedDesktop As Integer = Window_Manager.Desktop.CurrentDesktop
        ' Finds the process entry whose Form is the closing form; its stored Desktop replaces the
        ' current desktop and the entry is dropped. With no match, ClosedDesktop stays at the
        ' current desktop.
        For Each _proc As Process In Window_Manager.Desktop.Processes
            If _proc.Form Is sender Then
                ClosedDesktop = _proc.Desktop
                Window_Manager.Desktop.Processes.Remove(_proc)
                Exit For
            End If
        Next
        Select Case (ClosedDesktop)
            Case 1

                ' Restacking pass in list order: when the closing button is reached, OldTop takes
                ' its Top; each later button then takes the Top held in OldTop while OldTop keeps
                ' that button's old Top. With buttons at 10, 76 and 142 and the one at 76 closing,
                ' the last moves to 76 and OldTop ends at 142.
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopOne.DynamicControls
                    If OldTop > 0 Then
                        NewTop = _mybutton.Top
                        _mybutton.Top = OldTop
                        OldTop = NewTop
                    End If
                    ' The test comes after the move, so the closing button itself never moves, and
                    ' only buttons after it shift up.
                    If _mybutton.Name = sender.name Then OldTop = _mybutton.Top


                Next
                ' The old Top of the last button in the column, left in OldTop by the pass above, is
                ' the next free slot. DesktopTop is kept 10 less, as OpenForm adds 10.
                Window_Manager.DesktopOne.DesktopTop = OldTop - 10
                ' Reset so the next close starts with OldTop at 0; without it the first button of
                ' the next pass would be moved.
                OldTop = 0
                ' Second pass removes the closing button from every list, removes the form from
                ' DynamicForms and lowers ProgramCount. If no button matched in the first pass,
                ' OldTop was 0 and DesktopTop is now -10, so the next button goes at Top 0.
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopOne.DynamicControls
                    If _mybutton.Name = sender.name Then
                        Window_Manager.DesktopOne.DynamicControls.Remove(_mybutton)
                        Window_Manager.DesktopOne.DynamicForms.Remove(sender)
                        Window_Manager.DesktopOne.ProgramCount -= 1
                        Window_Manager.Controls.Remove(_mybutton)
                        Window_Manager.Desktop.DynamicControls.Remove(_mybutton)
                        Exit For
                    End If
                Next

            Case 2

                ' Desktop two repeats the same shift-up pass over its own buttons.
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopTwo.DynamicControls
                    If OldTop > 0 Then
                        NewTop = _mybutton.Top
                        _mybutton.Top = OldTop
                        OldTop = NewTop
                    End If
                    If _mybutton.Name = sender.name Then OldTop = _mybutton.Top
                Next
                ' Same rule as desktop one: the last slot's old Top minus 10 becomes the next free
                ' position.
                Window_Manager.DesktopTwo.DesktopTop = OldTop - 10
                OldTop = 0
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopTwo.DynamicControls
                    If _mybutton.Name = sender.name Then
                        Window_Manager.DesktopTwo.DynamicControls.Remove(_mybutton)
                        Window_Manager.DesktopTwo.DynamicForms.Remove(sender)
                        Window_Manager.DesktopTwo.ProgramCount -= 1
                        Window_Manager.Controls.Remove(_mybutton)
                        Window_Manager.Desktop.DynamicControls.Remove(_mybutton)
                        Exit For
                    End If
                Next
            Case 3

                ' Desktop three repeats the same shift-up pass over its own buttons.
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopThree.DynamicControls
                    If OldTop > 0 Then
                        NewTop = _mybutton.Top
                        _mybutton.Top = OldTop
                        OldTop = NewTop
                    End If
                    If _mybutton.Name = sender.name Then OldTop = _mybutton.Top
                Next
                ' Same free-slot rule as desktop one, for desktop three.
                Window_Manager.DesktopThree.DesktopTop = OldTop - 10
                OldTop = 0
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopThree.DynamicControls
                    If _mybutton.Name = sender.name Then
                        Window_Manager.DesktopThree.DynamicControls.Remove(_mybutton)
                        Window_Manager.DesktopThree.DynamicForms.Remove(sender)
                        Window_Manager.DesktopThree.ProgramCount -= 1
                        Window_Manager.Controls.Remove(_mybutton)
                        Window_Manager.Desktop.DynamicControls.Remove(_mybutton)
                        Exit For
                    End If
                Next
            Case 4

                ' Desktop four repeats the same shift-up pass over its own buttons.
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopFour.DynamicControls
                    If OldTop > 0 Then
                        NewTop = _mybutton.Top
                        _mybutton.Top = OldTop
                        OldTop = NewTop
                    End If
                    If _mybutton.Name = sender.name Then OldTop = _mybutton.Top
                Next
                ' Same free-slot rule as desktop one, for desktop four.
                Window_Manager.DesktopFour.DesktopTop = OldTop - 10
                OldTop = 0
                For Each _mybutton As System.Windows.Forms.Button In Window_Manager.DesktopFour.DynamicControls
                    If _mybutton.Name = sender.name Then
                        Window_Manager.DesktopFour.DynamicControls.Remove(_mybutton)
                        Window_Manager.DesktopFour.DynamicForms.Remove(sender)
                        Window_Manager.DesktopFour.ProgramCount -= 1
                        Window_Manager.Controls.Remove(_mybutton)
                        Window_Manager.Desktop.DynamicControls.Remove(_mybutton)
                        Exit For
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Draws a number from 0 to 999998 (Random.Next excludes the upper bound) and keeps drawing
    ''' until no button in Desktop.DynamicControls has that number as its Name; the Integer comes
    ''' back boxed as Object. A new Random is made on each call.
    ''' </summary>
    Public Function RandomName()
        Dim _Random As New Random()
RetryAnother:
        Dim _RandomNumber As Integer = _Random.Next(0, 999999)
        For Each _btn As System.Windows.Forms.Button In Window_Manager.Desktop.DynamicControls
            If _btn.Name = _RandomNumber.ToString Then
                ' Jumps back to draw again and rescan the whole list from its first button.
                GoTo RetryAnother
            End If
        Next
        Return _RandomNumber
    End Function
    ''' <summary>
    ''' Click handler for buttons made by OpenForm. It searches the current desktop's DynamicForms
    ''' for the form whose Name equals the button's Name and flips its visibility, keeping the
    ''' button color in step: Azure means shown, Brown means hidden.
    ''' </summary>
    Private Sub Ping_Window(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case (Window_Manager.Desktop.CurrentDesktop)
            Case 1
                For Each _frms As System.Windows.Forms.Form In Window_Manager.DesktopOne.DynamicForms
                    If _frms.Name = sender.name Then
                        ' A hidden form is shown and raised with BringToFront, and its button
                        ' turns Azure.
                        If _frms.Visible = False Then
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopOne.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Azure
                            Next
                            _frms.Visible = True
                            _frms.BringToFront()
                        ElseIf _frms.Visible = True Then
                            ' A visible form is hidden, not closed, so Window_Closing does not run
                            ' and its button stays in the column.
                            _frms.Visible = False
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopOne.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Brown
                            Next
                        End If
                    End If
                Next
            Case 2
                ' Desktop two toggles the same way, reading its own DynamicForms and buttons.
                For Each _frms As System.Windows.Forms.Form In Window_Manager.DesktopTwo.DynamicForms
                    If _frms.Name = sender.name Then
                        If _frms.Visible = False Then
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopTwo.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Azure
                            Next
                            _frms.Visible = True
                            _frms.BringToFront()
                        ElseIf _frms.Visible = True Then
                            _frms.Visible = False
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopTwo.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Brown
                            Next
                        End If
                    End If
                Next
            Case 3
                ' Desktop three toggles the same way, reading its own DynamicForms and buttons.
                For Each _frms As System.Windows.Forms.Form In Window_Manager.DesktopThree.DynamicForms
                    If _frms.Name = sender.name Then
                        If _frms.Visible = False Then
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopThree.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Azure
                            Next
                            _frms.Visible = True
                            _frms.BringToFront()
                        ElseIf _frms.Visible = True Then
                            _frms.Visible = False
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopThree.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Brown
                            Next
                        End If
                    End If
                Next
            Case 4
                ' Desktop four toggles the same way, reading its own DynamicForms and buttons.
                For Each _frms As System.Windows.Forms.Form In Window_Manager.DesktopFour.DynamicForms
                    If _frms.Name = sender.name Then
                        If _frms.Visible = False Then
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopFour.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Azure
                            Next
                            _frms.Visible = True
                            _frms.BringToFront()
                        ElseIf _frms.Visible = True Then
                            _frms.Visible = False
                            For Each _button As System.Windows.Forms.Button In Window_Manager.DesktopFour.DynamicControls
                                If _button.Name = sender.name Then _button.BackColor = Color.Brown
                            Next
                        End If
                    End If
                Next
        End Select
    End Sub
End Class
