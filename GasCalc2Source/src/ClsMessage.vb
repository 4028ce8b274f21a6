''' <summary>
''' Shows a localized message box for a numbered message and returns MsgBox's result, so callers can
''' test Yes or No for numbers 33, 103 and 104. The text comes from the keyword "Message_" plus the
''' number. It is split at "$" into a title (part 1) and a body (part 2), and the constructor's
''' string a is inserted between parts 2 and 3 when a part 3 exists.
''' </summary>
Public Class ClsMessage
    Private Nr As Integer
    Private a As String
    Private title As String
    Private messageText As String

    Public Sub New(ByVal messageNr As Integer, ByVal a As String)
        Me.Nr = messageNr
        Me.a = a
    End Sub

    Public Function Message() As Integer
        Dim msg As String
        Dim MB_style As MsgBoxStyle
        Try
            msg = ClsMultiLanguage.getItemNameFor("Message_" & Nr)
            makeMessageFromDBMessageString(msg)

            ' Numbers not listed here keep MB_style at its default 0, an OK-only box.
            Select Case Nr
                Case 33 : MB_style = MsgBoxStyle.YesNo
                Case 29 : MB_style = MsgBoxStyle.Critical
                Case 100 : MB_style = MsgBoxStyle.Critical
                Case 101 : MB_style = MsgBoxStyle.Information
                Case 102 : MB_style = MsgBoxStyle.Information
                Case 103 : MB_style = MsgBoxStyle.YesNo
                Case 104 : MB_style = MsgBoxStyle.YesNo
                Case 105 : MB_style = MsgBoxStyle.Information
                Case 106 : MB_style = MsgBoxStyle.Critical
            End Select
        Catch ex As Exception
            messageText = ex.StackTrace
            MB_style = MsgBoxStyle.Critical
        End Try
        Return MsgBox(messageText, MB_style, title)
    End Function

    Private Sub makeMessageFromDBMessageString(ByVal msg As String)
        title = Nothing
        messageText = Nothing
        Dim submssg() As String = msg.Split(New Char() {"$"c})
        title = submssg(1)
        ' For example "x$Warning$Value $ too high" with a = "5" gives the title "Warning" and the
        ' body "Value 5 too high"; parts after index 3 are ignored.
        If submssg.Length > 3 Then
            messageText += submssg(2) & a & submssg(3)
        Else
            messageText += submssg(2)
        End If
    End Sub


End Class
