''' <summary>
''' Turns native error codes into display text. The code-to-message table is loaded once, lazily,
''' from an embedded XML resource. MessageToCell lets the wrapper getters return either their number
''' or that text through the same Object value.
''' </summary>
<System.Security.Permissions.FileIOPermission(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True), System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)>
Friend NotInheritable Class ErrorMessage

#Region "Konstruktor"
    ''' <summary>
    ''' The private constructor leaves only the shared members usable.
    ''' </summary>
    Private Sub New()
    End Sub
#End Region '### Konstruktor

#Region "Members"
    Private Shared _Fehlermeldungen As Dictionary(Of Long, String)
    Private Shared _FehlermeldungenSync As New Object()
#End Region '### Members



#Region "Properties"
    ''' <summary>
    ''' The outer test skips the lock once the table is loaded. A duplicate ErrNo makes Add throw,
    ''' which leaves the field Nothing, so the next access retries.
    ''' </summary>
    Private Shared ReadOnly Property Fehlermeldungen() As Dictionary(Of Long, String)
        Get
            If _Fehlermeldungen Is Nothing Then
                SyncLock _FehlermeldungenSync
                    If _Fehlermeldungen Is Nothing Then
                        Dim s = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("GasCalc.Fehlermeldungen.xml")
                        Dim tbl As New Fehlermeldungen.FehlermeldungDataTable
                        tbl.ReadXml(s)
                        s.Dispose()
                        Dim dict As New Dictionary(Of Long, String)
                        For Each msg As Fehlermeldungen.FehlermeldungRow In tbl
                            dict.Add(msg.ErrNo, msg.Message)
                        Next
                        ' The barrier keeps other threads from seeing the dictionary before it is
                        ' fully filled.
                        Threading.Thread.MemoryBarrier()
                        _Fehlermeldungen = dict
                    End If
                End SyncLock
            End If
            Return _Fehlermeldungen
        End Get
    End Property
#End Region '### Properties

#Region "Functions"

    Public Shared ReadOnly Property Message(ByVal iErr As Integer) As String
        Get
            ' iErr widens to the Long key; code 8 yields "[Err 8: " plus its text, and an unknown
            ' code yields the 999999 text naming that code.
            If ErrorMessage.Fehlermeldungen.ContainsKey(iErr) Then
                Return String.Format(Globalization.CultureInfo.InvariantCulture, "[Err {0}: {1}]", iErr, ErrorMessage.Fehlermeldungen(iErr))
            Else
                Return String.Format(Globalization.CultureInfo.InvariantCulture, "[Err 999999: Error description for ErrNo {0} does not exist]", iErr)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns Object: ergebnis when iErr is 0 or negative, otherwise the message; (1.5, 0) gives
    ''' 1.5 and (1.5, 9) gives the text for code 9.
    ''' </summary>
    Public Shared Function MessageToCell(ByVal ergebnis As Double, ByVal iErr As Short)
        If iErr >= 1 Then Return ErrorMessage.Message(iErr) Else Return ergebnis
    End Function

    Public Shared ReadOnly Property Message_short(ByVal iErr As Short) As String
        Get
            ' iErr 8 gives #GC-Err[8].
            Return "#GC-Err[" & iErr & "]"
        End Get
    End Property


#End Region

End Class
