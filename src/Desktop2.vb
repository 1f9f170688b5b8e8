' Exposes a Desktop to COM under fixed identifiers and adds a DesktopTop integer, relying
' otherwise on inherited state.
Imports System.Web
Imports System.Drawing.Image

<ComClass(Desktop2.ClassId, Desktop2.InterfaceId, Desktop2.EventsId)> _
Public Class Desktop2
    Inherits Desktop

    ''' <summary>
    ''' The ComClass attribute uses these three GUIDs as the COM class, interface and events
    ''' identities; they differ from each sibling desktop's set.
    ''' </summary>
    Public Const ClassId As String = "f7ced970-46fa-4dac-b174-d3b3cd2c1026"
    Public Const InterfaceId As String = "53564ac4-05e9-4ba4-957d-dc592df62124"
    Public Const EventsId As String = "714dea26-fe8d-4684-a073-b20e55c5526e"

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
