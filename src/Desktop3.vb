' Exposes a Desktop to COM under fixed identifiers and adds a DesktopTop integer, relying
' otherwise on inherited state.
Imports System.Web
Imports System.Drawing.Image

<ComClass(Desktop3.ClassId, Desktop3.InterfaceId, Desktop3.EventsId)> _
Public Class Desktop3
    Inherits Desktop

    ''' <summary>
    ''' The ComClass attribute uses these three GUIDs as the COM class, interface and events
    ''' identities; they differ from each sibling desktop's set.
    ''' </summary>
    Public Const ClassId As String = "2eb52a53-eb61-4576-839d-e2cc0a94a892"
    Public Const InterfaceId As String = "27557a97-9a24-4fcd-ab2c-dee3b42876ff"
    Public Const EventsId As String = "50e8805f-85d7-4444-b808-3122b4a44447"
    Private _DesktopTop As Integer
    Public Property DesktopTop() As Integer
        Get
            Return _DesktopTop
        End Get
        Set(ByVal value As Integer)
            _DesktopTop = value
        End Set
    End Property


End Class
