Imports System.Windows.Forms

Public Class ProgressStatus
    Inherits StatusBar
    ''######################################################################################################
    ''# Die Klasse dient als Wrapper für die Standard StatusBar. Sie erlaubt eine ProgresseBar im StatusBar
    ''######################################################################################################
    Public progressBar As New ProgressBar
    ''' <summary>
    ''' Index of the panel that hosts the progress bar; -1 means no panel has been chosen yet.
    ''' </summary>
    Private _progressBarPanelIndex As Integer = -1

    Public Sub New()
        Me.progressBar.Hide()
        Me.Controls.Add(progressBar)
    End Sub

    ''' <summary>
    ''' Legt das StatusPanel fest, in dem die ProgressBar dargestellt werden soll 
    ''' </summary>
    ''' <value>Int32</value>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    Public Property setProgressBar() As Integer
        Get
            Return Me._progressBarPanelIndex
        End Get
        Set(ByVal value As Integer)
            Me._progressBarPanelIndex = value
            ' An owner-drawn panel makes the status bar raise DrawItem, which places the progress
            ' bar; an index outside Panels throws here.
            Me.Panels.Item(Me._progressBarPanelIndex).Style = StatusBarPanelStyle.OwnerDraw
        End Set
    End Property

    ''' <summary>
    ''' Wird ausgelöst, wenn sich das Panel Style auf "Own Draw" ändert
    ''' </summary>
    ''' <param name="sender">Handle auf ProgressStatus</param>
    ''' <param name="sbdevent">Enthält Handle auf ProgressBar sowie die Area des Statusbar-Panels </param>
    ''' <remarks></remarks>
    Private Sub Reposition(ByVal sender As Object, _
                           ByVal sbdevent As StatusBarDrawItemEventArgs) _
    Handles MyBase.DrawItem
        ' Runs on every repaint of an owner-drawn panel, so the bar follows panel resizes.
        Me.progressBar.Location = New Drawing.Point(sbdevent.Bounds.X, sbdevent.Bounds.Y)
        Me.progressBar.Size = New Drawing.Size(sbdevent.Bounds.Width, sbdevent.Bounds.Height)
        Me.progressBar.Show()
    End Sub

End Class
