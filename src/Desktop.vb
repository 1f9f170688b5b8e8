' Adds per-desktop state on top of Process_Manager: a program limit fixed at 3, a program counter,
' a background colour string, a desktop index, an error message, and two untyped lists for
' dynamically created controls and forms. Every property is a plain field wrapper, except
' MaximumPrograms, whose setter discards the value. This class never compares ProgramCount with
' MaximumPrograms.
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Image

Public Class Desktop
    Inherits Process_Manager

    'Dynamic Controls List
    Private _DynamicControls As New System.Collections.ArrayList
    'Dynamic Forms List
    Private _DynamicForms As New System.Collections.ArrayList
    'Maximum Programs allowed at once per Desktop
    Private _MaximumPrograms As Integer = 3
    'The current program count of this desktop
    Private _ProgramCount As Integer
    'Current Background Colour
    Private _BackgroundColour As String
    'Current Desktop
    Private _CurrentDesktop As Integer
    'Any Set Errors
    Private _SetError As String

#Region "Public Properties"
    Public Property CurrentDesktop() As Integer
        Get
            Return _CurrentDesktop
        End Get
        Set(ByVal value As Integer)
            _CurrentDesktop = value
        End Set
    End Property

    ''' <summary>
    ''' Reads always return the field's initial 3, because assignments are accepted without error
    ''' but never stored.
    ''' </summary>
    Public Property MaximumPrograms() As Integer
        Get
            Return _MaximumPrograms
        End Get
        Set(ByVal value As Integer)
            'Nothing - Cannot Exceed Original MaxPrograms
        End Set
    End Property

    ''' <summary>
    ''' Stores any integer unchecked, so a count of 5 or -1 is kept even though MaximumPrograms
    ''' reads 3.
    ''' </summary>
    Public Property ProgramCount() As Integer
        Get
            Return _ProgramCount
        End Get
        Set(ByVal value As Integer)
            _ProgramCount = value
        End Set
    End Property

    Public Property BackgroundColour() As String
        Get
            Return _BackgroundColour
        End Get
        Set(ByVal value As String)
            _BackgroundColour = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning replaces the whole list reference, so items added through an earlier reference no
    ''' longer show here, and assigning Nothing makes reads return Nothing.
    ''' </summary>
    Public Property DynamicControls() As System.Collections.ArrayList
        Get
            Return _DynamicControls
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            _DynamicControls = value
        End Set
    End Property

    ''' <summary>
    ''' Same replacement rule as DynamicControls: the setter swaps the list reference rather than
    ''' copying items into the existing list.
    ''' </summary>
    Public Property DynamicForms() As System.Collections.ArrayList
        Get
            Return _DynamicForms
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            _DynamicForms = value
        End Set
    End Property

    Public Property SetError() As String
        Get
            Return _SetError
        End Get
        Set(ByVal value As String)
            _SetError = value
        End Set
    End Property
#End Region

End Class
