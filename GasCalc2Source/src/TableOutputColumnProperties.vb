' Holds the title, format string, width and alignment of one DataGridView output column, and each
' constructor fills in the settings it is not given.
Imports System.Windows.Forms

Public Structure TableOutputColumnProperties
    ''' <summary>
    ''' As a structure, the implicit parameterless form leaves Title Nothing, Format Nothing, Width
    ''' 0 and Alignment NotSet, rather than the defaults used below.
    ''' </summary>
    Public Title As String
    Public Format As String
    Public Width As Int32
    Public Alignment As DataGridViewContentAlignment

    Public Sub New(ByVal title As String)
        Me.Title = title
        ' When no width is passed, Width is set to -1, and Format is set to an empty string.
        Me.Width = -1
        Me.Format = ""
        ' Every constructor except the four-argument one sets MiddleLeft.
        Me.Alignment = DataGridViewContentAlignment.MiddleLeft
    End Sub

    Public Sub New(ByVal title As String, ByVal width As Int32)
        Me.Title = title
        Me.Width = width
        Me.Format = ""
        Me.Alignment = DataGridViewContentAlignment.MiddleLeft
    End Sub


    Public Sub New(ByVal title As String, ByVal width As Int32, ByVal format As String)
        Me.Title = title
        Me.Width = width
        Me.Format = format
        Me.Alignment = DataGridViewContentAlignment.MiddleLeft
    End Sub

    Public Sub New(ByVal title As String, ByVal width As Int32, ByVal format As String, ByVal alignment As DataGridViewContentAlignment)
        Me.Title = title
        Me.Width = width
        Me.Format = format
        Me.Alignment = alignment
    End Sub
End Structure
