' Holds one process-wide translation table built from embedded MultiLanguage.xml. It gains one
' added row per function in Funktionen.xml, keyed by the function name, with its ID raised by
' 1000000. Lookups by keyword or by ID return the column named by the current language identifier.
' Setting LanguageIdentifier reloads both resources and raises the shared PropertyChanged event
' with sender Nothing. The shared constructor records every keyword once, and each successful
' lookup removes its keyword, so Unused keeps the keywords not yet asked for in this run.
Imports System.IO
Imports System.Reflection

Public NotInheritable Class ClsMultiLanguage
    Private Shared myMultiLanguage As DataTable
    ''' <summary>
    ''' Used directly as a column name in Item(langIdent), so it must name a language column of the
    ''' table.
    ''' </summary>
    Private Shared langIdent As String = "EN"
    Private Shared Unused As List(Of String) = New List(Of String)

    Shared Sub New()
        initLanguageVars()
        For Each row As Multilanguage.MultilanguageRow In myMultiLanguage.Rows
            Unused.Add(row.KeyWord)
        Next
    End Sub

    Private Sub New()

    End Sub

    Public Shared Property LanguageIdentifier() As String
        Get
            Return langIdent
        End Get
        Set(value As String)
            ' The table is rebuilt before the event fires, so handlers that look up strings
            ' already get the new language.
            langIdent = value
            initLanguageVars()
            RaiseEvent PropertyChanged(Nothing, New System.ComponentModel.PropertyChangedEventArgs("LanguageIdentifier"))
        End Set
    End Property

    Private Shared Sub initLanguageVars()
        myMultiLanguage = GetMultiLanguageDataTable()
        addFunctionStringsToLanguageTable()
    End Sub

    Private Shared Sub addFunctionStringsToLanguageTable()
        Dim funkDT As DataTable = GetFunktionDataTable()
        For Each row As Funktionen.FunktionRow In funkDT.Rows
            Dim newRow As Multilanguage.MultilanguageRow = myMultiLanguage.NewRow
            ' A function with ID 7 is stored as 1000007, so integer lookups for functions must use
            ' the raised number.
            newRow.ID = 1000000 + row.ID
            newRow.KeyWord = row.Funktionsname
            newRow.DE = row.DEStringGasCalc
            newRow.EN = row.ENStringGasCalc
            myMultiLanguage.Rows.Add(newRow)
        Next
    End Sub

    Private Shared Function GetFunktionDataTable() As DataTable
        Dim aFunktionen As New Funktionen.FunktionDataTable      'init datatable
        Using aStream As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream("GasCalc2.Source.Funktionen.xml")
            aFunktionen.ReadXml(aStream)
        End Using
        Return aFunktionen
    End Function

    Private Shared Function GetMultiLanguageDataTable() As DataTable
        Dim aMultilanguage As New Multilanguage.MultilanguageDataTable      'init datatable
        Using aStream As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream("GasCalc2.Source.MultiLanguage.xml")
            aMultilanguage.ReadXml(aStream)
        End Using
        Return aMultilanguage
    End Function

    ''' <summary>
    ''' The first row with a matching keyword wins. Function rows are added after the base rows, so
    ''' a base entry with the same keyword hides the function entry. A missing keyword returns an
    ''' error text rather than throwing.
    ''' </summary>
    Public Shared Function getItemNameFor(ByVal keyWordString As String) As String
        For Each datensatz As Multilanguage.MultilanguageRow In myMultiLanguage.Rows
            If keyWordString = datensatz.KeyWord Then
                If Unused.Contains(datensatz.KeyWord) Then
                    Unused.Remove(datensatz.KeyWord) 'remove from unused List
                End If
                Return datensatz.Item(langIdent)
            End If
        Next
        Return "DataBaseError: Item " + keyWordString + " is not exist"
    End Function

    Public Shared Function getItemNameFor(ByVal functionID As Integer) As String
        For Each datensatz As Multilanguage.MultilanguageRow In myMultiLanguage.Rows
            If functionID = datensatz.ID Then
                If Unused.Contains(datensatz.KeyWord) Then
                    Unused.Remove(datensatz.KeyWord) 'remove from unused List
                End If
                Return datensatz.Item(langIdent)
            End If
        Next
        Return "DataBaseError: Function-ID Number " & functionID & " is not exist"
    End Function

    ''' <summary>
    ''' Returns the name of each column from index 2 to the last and leaves out columns 0 and 1. For
    ''' example, five columns give the names at indexes 2, 3 and 4.
    ''' </summary>
    Public Shared Function getLanguageList() As String()
        Dim langList As New List(Of String)
        For lCounter = 1 To myMultiLanguage.Columns.Count - 2
            langList.Add(myMultiLanguage.Columns(lCounter + 1).ToString)
        Next
        Return langList.ToArray
    End Function

    Public Shared Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler

End Class
