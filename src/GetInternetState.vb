' Reads the connection flags from the WinINet InternetGetConnectedState call and checks them
' against ConnectionStates to report whether a LAN or modem link exists. The first such flag found
' is appended to Init.txt_INIT, and the resulting Boolean gives 1 or 0; a caught exception is
' shown in a message box and gives 11.
Imports System.Runtime.InteropServices
Public Module GetInternetState

    ' Declares your External Dll
    <DllImport("wininet", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
    Private Function InternetGetConnectedState(ByRef dwFlags As Integer, _
                                                    ByVal dwReserved As Integer) As Integer
    End Function

    Public Function main()
        Try

            Dim Flags As Integer
            Dim objConnection As Boolean = InternetGetConnectedState(Flags, 0)

            ' Retrieves all the flags


            For Each Status As ConnectionStates In [Enum].GetValues(GetType(ConnectionStates))
                ' A state matches only when all its bits are in Flags; GetValues returns values in
                ' ascending order, so Modem (1) is tested before LAN (2).
                If (Status And Flags) = Status Then
                    ' You just need to set the IF statement condition for your needs
                    ' You will note that i only specify for Local and Modem.
                    If Status.ToString() = "LAN" Then
                        objConnection = True
                        Init.txt_INIT.Text += Status.ToString() + vbCrLf
                        Exit For
                    ElseIf Status.ToString() = "Modem" Then
                        objConnection = True
                        Init.txt_INIT.Text += Status.ToString() + vbCrLf
                        Exit For
                    Else
                        ' Any other set flag forces False; if no listed flag is set at all, the
                        ' value converted from the API call's return stands.
                        objConnection = False
                    End If
                End If
            Next


            ' Result
            If objConnection = True Then
                Return 1
            ElseIf objConnection = False Then
                Return 0
            Else
                Return 11
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation, "Get Internet State Error")
            Return 11
        End Try
    End Function

    ' Declares the States
    Private Enum ConnectionStates
        LAN = &H2
        Modem = &H1
        Proxy = &H4
        Offline = &H20
        Configured = &H40
        RasInstalled = &H10
    End Enum
End Module
