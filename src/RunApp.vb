''' <summary>
''' Clicking Label1 runs the command typed in TextBox1 with Shell, waiting up to 1000 ms. If the
''' text before the first dot is "explorer" in any case, as in "Explorer.exe", it asks for
''' confirmation first. It then adds a Process record to the shared list only when
''' Window_Manager.NoExistingText returns True, and closes the window. Any exception is shown in a
''' message box and leaves the window open.
''' </summary>
Public Class RunApp
    Private Desktop As New Desktop


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim strArr As String() = TextBox1.Text.Split(New Char() {"."c})
        If String.Compare("explorer", strArr(0), True) = 0 Then
            If MsgBox("Are you sure you want to run explorer?", MsgBoxStyle.YesNo, "CEK assistance") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If


        Try
            Shell(TextBox1.Text, AppWinStyle.NormalFocus, True, 1000)
            Dim tmpproc As New Process
            tmpproc.ObjectText = TextBox1.Text
            tmpproc.Desktop = Desktop.CurrentDesktop
            tmpproc.State = "OPEN(Existing)"
            If Window_Manager.NoExistingText(tmpproc.ObjectText) Then
                tmpproc.Form.Name = Init.Kernel.RandomName
                Init.Process_Manager.Processes.Add(tmpproc)
            End If

            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "CEK assistance")
        End Try
    End Sub
End Class
