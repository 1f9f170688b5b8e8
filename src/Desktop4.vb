' Exposes a Desktop to COM under fixed identifiers and adds a DesktopTop integer, relying
' otherwise on inherited state.
Imports System.Web
Imports System.Drawing.Image

<ComClass(Desktop4.ClassId, Desktop4.InterfaceId, Desktop4.EventsId)> _
Public Class Desktop4
    Inherits Desktop

    ''' <summary>
    ''' The ComClass attribute uses these three GUIDs as the COM class, interface and events
    ''' identities; they differ from each sibling desktop's set.
    ''' </summary>
    Public Const ClassId As String = "78937d0f-154c-4557-a764-ca8c1458eefb"
    Public Const InterfaceId As String = "4761a33d-753e-470b-8553-1ba9d563e623"
    Public Const EventsId As String = "7eac3611-342c-4487-b90c-daf06bbeb8af"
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
