' Exposes a Desktop to COM under fixed identifiers and adds a DesktopTop integer, relying
' otherwise on inherited state.
Imports System.Web
Imports System.Drawing.Image

<ComClass(Desktop1.ClassId, Desktop1.InterfaceId, Desktop1.EventsId)> _
Public Class Desktop1
    Inherits Desktop

    ''' <summary>
    ''' The ComClass attribute uses these three GUIDs as the COM class, interface and events
    ''' identities; they differ from each sibling desktop's set.
    ''' </summary>
    Public Const ClassId As String = "6d2d7a29-722b-44bb-93b7-26b30c511e8d"
    Public Const InterfaceId As String = "0acbc74e-5a00-4d0a-9983-66425a6216a0"
    Public Const EventsId As String = "837f8b2b-b3b7-4029-b673-cdad65278160"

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
