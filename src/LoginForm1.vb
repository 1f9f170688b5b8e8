Imports System.Security.Principal
Public Class LoginForm1
    ''' <summary>
    ''' Usernom and Passwd are filled only on the INIT/Default path, holding the typed user name and
    ''' password exactly as entered.
    ''' </summary>
    Public Usernom As String
    Public Passwd As String

    ''' <summary>
    ''' A nonzero return means the logon succeeded, and the token handle comes back through phToken;
    ''' GetWindowsIdentity tests for a result above 0.
    ''' </summary>
    Private Declare Auto Function LogonUser Lib "advapi32.dll" ( _
 ByVal lpszUsername As String, _
 ByVal lpszDomain As String, _
 ByVal lpszPassword As String, _
 ByVal dwLogonType As Integer, _
 ByVal dwLogonProvider As Integer, _
 ByRef phToken As IntPtr) As Integer

    ''' <summary>
    ''' The value is passed as dwLogonType, and only Interactive is used in this form.
    ''' </summary>
    Private Enum Logon
        Interactive = 2
        NetworkCleartext = 8
    End Enum

    ''' <summary>
    ''' Members take implicit values counting up from 0, so [Default] is passed as 0.
    ''' </summary>
    Private Enum Provider
        [Default]
        WindowsNT35
        WindowsNT40
        Windows2000
    End Enum

    ''' <summary>
    ''' Writes a copy of the logon token at the given impersonation level into DuplicateTokenHandle;
    ''' GetWindowsIdentity ignores its return value.
    ''' </summary>
    Private Declare Auto Function DuplicateToken Lib "advapi32.dll" ( _
 ByVal ExistingTokenHandle As IntPtr, _
 ByVal ImpersonationLevel As Integer, _
 ByRef DuplicateTokenHandle As IntPtr) As Integer

    ''' <summary>
    ''' Shows the name of the Windows identity the current thread runs as, which is the impersonated
    ''' user while impersonation is active.
    ''' </summary>
    Private Sub DisplayIdentityInfo()
        Dim wi As WindowsIdentity
        wi = WindowsIdentity.GetCurrent
        MsgBox("This application is executing as " & wi.Name)
    End Sub

    ''' <summary>
    ''' Branches on two settings: with System_auth "INIT" the form opens Options, either after a
    ''' Windows logon check (ID_Select "System") or after storing the typed credentials (ID_Select
    ''' "Default"). With System_auth "System_auth" and ID_Select "Default" it rewrites System_auth
    ''' to "True" or "False" from Administrators membership, and any other System_auth value leaves
    ''' the form open.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim UserName As String = Me.UsernameTextBox.Text
        Dim Password As String = PasswordTextBox.Text
        ' The typed name is always checked within the current user's domain.
        Dim Domain As String = Environment.UserDomainName
        If My.Settings.System_auth = "INIT" Then
            If My.Settings.ID_Select = "System" Then
                Try
                    Dim wid As WindowsIdentity = _
                    GetWindowsIdentity(UserName, Domain, Password)
                    ' Nothing means LogonUser rejected the credentials, so Exit Sub leaves the
                    ' form open for another try.
                    If (wid Is Nothing) Then
                        MsgBox("Invalid Credentials")
                        Exit Sub
                    End If
                    Dim wic As WindowsImpersonationContext = wid.Impersonate()
                    Options.Show()
                    wic.Undo()
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Information, "Login Error")
                End Try
            ElseIf My.Settings.ID_Select = "Default" Then
                Usernom = UserName
                Passwd = Password
                Options.Show()
            End If
            ' Reached after success, after a caught exception and on the Default path, but not
            ' after invalid credentials.
            Me.Close()

        ElseIf My.Settings.System_auth = "System_auth" Then
            If My.Settings.ID_Select = "Default" Then
                Try
                    Dim wid As WindowsIdentity = _
                    GetWindowsIdentity(UserName, Domain, Password)
                    If (wid Is Nothing) Then
                        MsgBox("Invalid Credentials")
                        ' A failed logon records "False" and jumps to exiting, so the form still
                        ' closes.
                        My.Settings.System_auth = "False"
                        GoTo exiting
                    End If
                    Dim wic As WindowsImpersonationContext = wid.Impersonate()
                    ' The identity is read while impersonating, so the role check applies to the
                    ' logged-on user and not the process account.
                    Dim MyWindowsIdentity As WindowsIdentity = WindowsIdentity.GetCurrent
                    Dim MyWindowsPrincipal As WindowsPrincipal = New WindowsPrincipal(MyWindowsIdentity)

                    If MyWindowsPrincipal.IsInRole("BUILTIN\Administrators") Then
                        My.Settings.System_auth = "True"
                    Else
                        My.Settings.System_auth = "False"
                    End If
                    wic.Undo()
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Information, "System Authentication Error")
                End Try
            End If
' Normal completion and a failed logon both arrive here and close the form.
exiting:
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns an identity built from a duplicate of the logon token, or Nothing when LogonUser
    ''' returns 0.
    ''' </summary>
    Private Function GetWindowsIdentity _
        (ByVal UserName As String, _
        ByVal Domain As String, _
        ByVal Password As String _
        ) As WindowsIdentity
        Dim hToken As IntPtr
        Dim DupeToken As IntPtr


        If LogonUser(UserName, Domain, Password, _
            Logon.Interactive, Provider.Default, hToken) > 0 Then
            Call DuplicateToken(hToken, 2, DupeToken)
            GetWindowsIdentity = New WindowsIdentity(DupeToken)
        Else
            GetWindowsIdentity = Nothing
        End If
    End Function

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Cancel records the same "False" result as a failed System_auth check before closing.
        My.Settings.System_auth = "False"
        Me.Close()
    End Sub

End Class
