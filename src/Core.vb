' Records a launched program as command text, an integer ID, a desktop number, a state string and
' an attached Form. Process_Manager keeps a list of these records. Because it inherits Process, it
' also carries all of those fields itself.
Imports System.Windows.Forms
Imports System.Collections.ArrayList



Public Class Process
    Private _ObjectText As String
    Public Property ObjectText() As String
        Get
            Return _ObjectText
        End Get
        Set(ByVal Value As String)
            _ObjectText = Value
        End Set
    End Property

    Private _ProcessID As Integer
    Public Property ProcessID() As Integer
        Get
            Return _ProcessID
        End Get
        Set(ByVal Value As Integer)
            _ProcessID = Value
        End Set
    End Property

    Private _Desktop As Integer
    Public Property Desktop() As Integer
        Get
            Return _Desktop
        End Get
        Set(ByVal Value As Integer)
            _Desktop = Value
        End Set
    End Property

    Private _State As String
    Public Property State() As String
        Get
            Return _State
        End Get
        Set(ByVal Value As String)
            _State = Value
        End Set
    End Property

    ''' <summary>
    ''' Each Process creates its own new Form when it is constructed, so Form is not Nothing unless
    ''' a caller assigns Nothing.
    ''' </summary>
    Private _Form As New Form
    Public Property Form() As Form
        Get
            Return _Form
        End Get
        Set(ByVal Value As Form)
            _Form = Value
        End Set
    End Property
End Class

Public Class Process_Manager
    Inherits Process

    ''' <summary>
    ''' The list starts empty and is untyped, so items read from it must be cast back to their type,
    ''' for example Process.
    ''' </summary>
    Private _Processes As New ArrayList
    Public Property Processes() As ArrayList
        Get
            Return _Processes
        End Get
        Set(ByVal Value As ArrayList)
            _Processes = Value
        End Set
    End Property
End Class
