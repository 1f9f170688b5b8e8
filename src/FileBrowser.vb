Imports System.Diagnostics.Process
''' <summary>
''' Each side button clears the generated grid and refills the window with one button per entry, all
''' named FileBrowser.
''' </summary>
Public Class FileBrowser
    Private Desktop As New Desktop

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' All buttons named FileBrowser come off the form and the list and are disposed first, so a
        ' new grid replaces the one shown instead of stacking on it.
        For Each btn As Button In Desktop.DynamicControls.ToArray()
            If btn.Name = "FileBrowser" Then
                Me.Controls.Remove(btn)
                btn.Dispose()
                Desktop.DynamicControls.Remove(btn)
            End If
        Next


        Dim uproflocation As String = Environment.GetEnvironmentVariable("USERPROFILE") & "\Desktop"
        Dim allpathlocation As String = Environment.GetEnvironmentVariable("ALLUSERSPROFILE") & "\Start Menu"
        ' GetDirectories throws if this Programs folder is missing, ending the click with no new
        ' grid.
        Dim objDirectories As New IO.DirectoryInfo(allpathlocation & "\Programs")
        Dim objDirectory As IO.DirectoryInfo
        '### Filebrowser Interface system  ###
        Dim X4Desktop As Integer = 140
        Dim Y4Desktop As Integer = 17
        'INIT AMBIANCE FILEBROWSER FOR STARTMENU FILES IN DESKTOP
        For Each objDirectory In objDirectories.GetDirectories

            Dim Button As New Button
            Button.BackgroundImage = My.Resources.Anonymous_Architetto____Dossier
            Button.BackgroundImageLayout = ImageLayout.Zoom
            Button.Text = objDirectory.Name
            Button.Name = "FileBrowser"
            ' Rows sit at y 17, 167, 317 and 467; when y would reach 617 it wraps to 17 and x moves
            ' from 140 to 290. AutoScroll reaches rows past the 376 high client area.
            Button.Location = New Point(X4Desktop, Y4Desktop)
            Button.Size = New Size(120, 100)
            Me.Controls.Add(Button)
            Y4Desktop += 150
            If Y4Desktop >= 550 Then
                Y4Desktop = 17
                X4Desktop += 150
            End If
            Desktop.DynamicControls.Add(Button)
        Next
        '### End Filebrowser Interface system end  ###

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For Each btn As Button In Desktop.DynamicControls.ToArray()
            If btn.Name = "FileBrowser" Then
                Me.Controls.Remove(btn)
                btn.Dispose()
                Desktop.DynamicControls.Remove(btn)
            End If
        Next


        Dim uproflocation As String = Environment.GetEnvironmentVariable("USERPROFILE") & "\Desktop"
        Dim allpathlocation As String = Environment.GetEnvironmentVariable("ALLUSERSPROFILE") & "\Start Menu"
        Dim objDirectories As New IO.DirectoryInfo(uproflocation)
        Dim objFile As IO.FileInfo

        '### Filebrowser Interface system  ###
        Dim X4Desktop As Integer = 140
        Dim Y4Desktop As Integer = 17
        'INIT AMBIANCE FILEBROWSER FOR DESKTOP FILES
        For Each objFile In objDirectories.GetFiles

            Dim Button As New Button
            Button.BackgroundImage = My.Resources.Anonymous_Architetto____Dossier
            Button.Text = objFile.Name
            Button.Name = "FileBrowser"
            Button.Location = New Point(X4Desktop, Y4Desktop)
            Button.Size = New Size(120, 100)
            Me.Controls.Add(Button)
            Y4Desktop += 150
            If Y4Desktop >= 550 Then
                Y4Desktop = 17
                X4Desktop += 150
            End If
            Desktop.DynamicControls.Add(Button)
        Next
        '### End Filebrowser Interface system end  ###
    End Sub
End Class
