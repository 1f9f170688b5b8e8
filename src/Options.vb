Imports System.Windows.Forms


Imports System.Security.Principal
Imports System.Runtime.InteropServices


Imports System.Net.Sockets
Imports System.Web

Public Class Options

#Region "Load Form"
    ''' <summary>
    ''' Fills the form from My.Settings in two steps: first the identity section for the stored
    ''' ID_Select mode, then the two LAN boxes. In "Default" mode the form opens only if LoginForm1
    ''' holds the name "Admin" and a password that PasswordMatches accepts against the stored value.
    ''' Otherwise the form closes before any box is set. A mode other than "System" or "Default"
    ''' leaves the identity controls as designed.
    ''' </summary>
    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Settings.ID_Select = "System" Then

            Dim Sysid As System.Security.Principal.WindowsIdentity
            Dim SysPrincipal As System.Security.Principal.WindowsPrincipal
            Dim SysidParts() As String
            Dim AppDomainText As String
            Sysid = WindowsIdentity.GetCurrent()
            SysPrincipal = New WindowsPrincipal(Sysid)
            If (SysPrincipal.IsInRole("BUILTIN\Administrators")) Then

                ' The name has the form "part0\part1". Part 0, before the backslash, is shown as
                ' Computer and part 1 as the user. The role test above changes only the label
                ' prefix.
                SysidParts = Sysid.Name.Split("\"c)
                AppDomainText = AppDomain.CurrentDomain.ToString
                Authority.Text = "Administrator: " & SysidParts(1) & vbNewLine & "Computer: " & SysidParts(0) & vbNewLine & "Domain: " & AppDomainText

                Sysid.Dispose()

            Else


                SysidParts = Sysid.Name.Split("\"c)
                AppDomainText = AppDomain.CurrentDomain.ToString
                Authority.Text = "User: " & SysidParts(1) & vbNewLine & "Computer: " & SysidParts(0) & vbNewLine & "Domain: " & AppDomainText

            End If

            ID_Selector_A.Checked = True
            ID_Selector_B.Checked = False
            ' The box gets the stored value, which is a hash once one has been saved, so that
            ' Button4 can tell an untouched box from a newly typed password.
            tb_Password.Text = My.Settings.password
            lbl_Passwd.Visible = False
            tb_Password.Visible = False

        ElseIf My.Settings.ID_Select = "Default" Then

            If LoginForm1.Usernom = "Admin" And PasswordMatches(LoginForm1.Passwd, My.Settings.password) Then
                Authority.Text = "Administrator: Admin" & vbNewLine & "Authentication Type: Default"
            Else
                MsgBox("Invalid Credentials.", vbExclamation, "Security")
                Close()
                Exit Sub
            End If

            ID_Selector_A.Checked = False
            ID_Selector_B.Checked = True
            tb_Password.Text = My.Settings.password

        End If

        If My.Settings.LAN_Test = True Then
            LAN_Test.Checked = True
        ElseIf My.Settings.LAN_Test = False Then
            LAN_Test.Checked = False
        Else
            MsgBox("Error 201 in Options.", vbInformation, "Error 201")
            LAN_Test.Checked = False
        End If

        If My.Settings.LAN_BOOT_RESET = True Then
            LAN_Test2.Checked = True
            ' A true LAN_BOOT_RESET also checks LAN_Test, whatever LAN_Test was stored as. This
            ' keeps the rule that the second box needs the first.
            LAN_Test.Checked = True
        ElseIf My.Settings.LAN_BOOT_RESET = False Then
            LAN_Test2.Checked = False
        Else
            MsgBox("Error 202 in Options.", vbInformation, "Error 201")
            LAN_Test2.Checked = False
        End If

    End Sub
#End Region

#Region "Load Animator"
    ''' <summary>
    ''' Step in pixels, shared by both animation timers. Each tick raises it, and each timer resets
    ''' it to 1 when it stops, so the next run again starts slowly.
    ''' </summary>
    Dim Animate_Speed As Integer = 1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Animation_Show.Start()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Animation_Hide.Start()

    End Sub

    Private Sub Animation_Show_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Animation_Show.Tick

        ' Growth per tick is 1, 3, 5 and so on, so after n ticks the form is n squared taller.
        ' From 200, 11 ticks reach 321 and the 12th reaches 344. The next tick clamps the height
        ' to 340 and stops.
        If Me.Height < 340 Then

            Me.Height = Me.Height + Animate_Speed
            Animate_Speed = Animate_Speed + 2
            ' Lets pending window messages, such as the repaint for the new height, be handled
            ' within the tick.
            Application.DoEvents()

        Else

            Animation_Show.Stop()
            Me.Height = 340
            Animate_Speed = 1

        End If

    End Sub

    Private Sub Animation_Hide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Animation_Hide.Tick

        ' Shrink per tick is 1, 5, 9 and so on, so n ticks remove 2n²−n. From 340, 8 ticks reach
        ' 220 and the 9th reaches 187. The next tick clamps the height to 200 and stops.
        If Me.Height > 200 Then

            Me.Height = Me.Height - Animate_Speed
            Animate_Speed = Animate_Speed + 4
            Application.DoEvents()

        Else

            Animation_Hide.Stop()
            Me.Height = 200
            Animate_Speed = 1

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        Close()

    End Sub
#End Region

#Region "Reset to Factory Default"

    ''' <summary>
    ''' Sets only the controls, and nothing reaches My.Settings until Button4 saves, as the message
    ''' says. Checking ID_Selector_A selects System mode, so saving this from Default mode goes
    ''' through the administrator login in Button4.
    ''' </summary>
    Private Sub btn_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Reset.Click

        LAN_Test.Checked = False
        LAN_Test2.Checked = False
        ID_Selector_A.Checked = True

        MsgBox("Please save the Reset settings now.", vbInformation, "du Assistance")


    End Sub
#End Region

#Region "Store Prefrences"

    ''' <summary>
    ''' Saves the form to My.Settings in three steps: the identity mode, the two LAN boxes, then the
    ''' password for Default mode. Moving from Default to System needs a login through LoginForm1,
    ''' while moving back to Default needs none.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If ID_Selector_A.Checked = True And My.Settings.ID_Select = "Default" Then

            ' Marker value that the wait loop below holds on until other code replaces it with a
            ' result.
            My.Settings.System_auth = "System_auth"

            If MsgBox("Login as an Systems Administrator to change to System Authentication.", MsgBoxStyle.OkCancel, "du Request") = MsgBoxResult.Ok Then
                LoginForm1.Show()
            Else

                ' On Cancel, Default mode is kept and the handler leaves before the LAN boxes and
                ' the password are saved.
                My.Settings.ID_Select = "Default"
                ID_Selector_B.Checked = True
                My.Settings.System_auth = "INIT"
                Exit Sub

            End If

            ' The handler does not return until System_auth changes, and DoEvents keeps LoginForm1
            ' working meanwhile. The values "True" and "False" are the results read next.
            While My.Settings.System_auth = "System_auth"
                Application.DoEvents()
            End While

            If My.Settings.System_auth = "True" Then

                ' Falls through, so the LAN boxes are saved and the password box is hidden below.
                My.Settings.ID_Select = "System"
                My.Settings.System_auth = "INIT"

            ElseIf My.Settings.System_auth = "False" Then

                My.Settings.ID_Select = "Default"
                ID_Selector_B.Checked = True
                My.Settings.System_auth = "INIT"
                ' As with Cancel, a failed login skips the rest of the save.
                Exit Sub

            Else

                MsgBox("Error 105 occurred in Options.", MsgBoxStyle.Exclamation, "Error 105")
                My.Settings.ID_Select = "Default"
                ID_Selector_B.Checked = True
            End If

        ElseIf ID_Selector_B.Checked = True And My.Settings.ID_Select = "System" Then

            My.Settings.ID_Select = "Default"

        ElseIf Not (ID_Selector_B.Checked = True And ID_Selector_A.Checked = False) And Not (ID_Selector_B.Checked = False And ID_Selector_A.Checked = True) Then
            MsgBox("Error 100 occurred in Options.", MsgBoxStyle.Exclamation, "Error 100")
            My.Settings.ID_Select = "Default"
            ID_Selector_B.Checked = True
        ElseIf My.Settings.ID_Select <> "System" And My.Settings.ID_Select <> "Default" Then

            MsgBox("Error 104 occurred in Options.", MsgBoxStyle.Exclamation, "Error 104")
            My.Settings.ID_Select = "Default"
            ID_Selector_B.Checked = True

        End If

        If LAN_Test.Checked = True Then

            My.Settings.LAN_Test = True

        ElseIf LAN_Test.Checked = False Then

            My.Settings.LAN_Test = False

        Else

            MsgBox("Error 101 occurred in Options.", MsgBoxStyle.Exclamation, "Error 101")
            LAN_Test.Checked = False
        End If

        If LAN_Test2.Checked = True Then

            My.Settings.LAN_BOOT_RESET = True

        ElseIf LAN_Test2.Checked = False Then

            My.Settings.LAN_BOOT_RESET = False

        Else

            MsgBox("Error 102 occurred in Options.", MsgBoxStyle.Exclamation, "Error 102")
            LAN_Test2.Checked = False
        End If


        If My.Settings.ID_Select = "System" Then

            tb_Password.Visible = False
            lbl_Passwd.Visible = False

        ElseIf My.Settings.ID_Select = "Default" Then

            tb_Password.Visible = True
            lbl_Passwd.Visible = True
            ' The box holds the stored hash until a new password is typed, and an unchanged hash
            ' is kept. Any other text, or a password stored before hashing, is hashed.
            If tb_Password.Text <> My.Settings.password Or Not My.Settings.password.StartsWith(HashPrefix) Then
                My.Settings.password = HashPassword(tb_Password.Text)
            End If

        Else
            MsgBox("Error 103 occurred.", vbInformation, "Error 103")
            My.Settings.ID_Select = "Default"
        End If

        MsgBox("Options Stored")

    End Sub

    ''' <summary>
    ''' The default password is stored as "PBKDF2$salt$hash": a random salt and the PBKDF2 hash of
    ''' the password, both Base64. A value without the prefix is a password stored before hashing,
    ''' such as the empty default, and is compared as it is stored.
    ''' </summary>
    Private Const HashPrefix As String = "PBKDF2$"

    ''' <summary>
    ''' Derives 32 bytes with PBKDF2 (Rfc2898DeriveBytes, 10000 iterations) and joins the prefix,
    ''' the Base64 salt, "$" and the Base64 hash. Base64 contains no "$", so the stored text splits
    ''' into exactly three parts. The same password and salt give the same string, which
    ''' PasswordMatches relies on.
    ''' </summary>
    Private Shared Function HashPassword(ByVal Password As String, Optional ByVal Salt() As Byte = Nothing) As String
        ' With no salt given, a new random one of 16 bytes is made.
        Using Hasher As System.Security.Cryptography.Rfc2898DeriveBytes = If(Salt Is Nothing,
                New System.Security.Cryptography.Rfc2898DeriveBytes(Password, 16, 10000),
                New System.Security.Cryptography.Rfc2898DeriveBytes(Password, Salt, 10000))
            Return HashPrefix & Convert.ToBase64String(Hasher.Salt) & "$" & Convert.ToBase64String(Hasher.GetBytes(32))
        End Using
    End Function

    Private Shared Function PasswordMatches(ByVal Password As String, ByVal Stored As String) As Boolean
        If Not Stored.StartsWith(HashPrefix) Then Return Password = Stored
        ' Split("$") of "PBKDF2$salt$hash" gives the prefix, the salt and the hash. The salt at
        ' index 1 is reused to rehash the typed password, and the whole strings are then compared.
        Return HashPassword(Password, Convert.FromBase64String(Stored.Split("$"c)(1))) = Stored
    End Function
#End Region

#Region "Wan Options"
    ''' <summary>
    ''' With the handler below, keeps LAN_Test2 checked only while LAN_Test is checked: checking
    ''' LAN_Test2 checks LAN_Test, and unchecking LAN_Test unchecks LAN_Test2. Each change fires the
    ''' other handler once, and its condition is then false, so the two do not loop.
    ''' </summary>
    Private Sub LAN_Test2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LAN_Test2.CheckedChanged

        If LAN_Test2.Checked = True And LAN_Test.Checked = False Then
            LAN_Test.Checked = True
        End If

    End Sub

    Private Sub LAN_Test_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LAN_Test.CheckedChanged

        If LAN_Test.Checked = False And LAN_Test2.Checked = True Then
            LAN_Test2.Checked = False
        End If

    End Sub
#End Region

End Class
