''' <summary>
''' Builds empty DataSet frames for a calculation to fill. One frame is a component table with one
''' row per gas component, holding its ID, a localized name from ClsMultiLanguage, a chemical symbol
''' and a zero mass. A second frame is the same table for 21 components with one more Double column.
''' A third is a wide table with temperature, pressure, ID and one Double column per symbol.
''' Components are numbered from 1, so Symbols(0) is a blank that keeps component ID i equal to
''' array index i. Two private helpers rebuild a DataSet from "$"-separated key strings in the first
''' column of its first table.
''' </summary>
Public Class ClsDB
    Private selectedCalcName As String
    Private Const FUNCTABLE As String = "Funktionen"
    ''' <summary>
    ''' Holds 59 entries, the highest index being 58, so any component count above 58 makes
    ''' Symbols(i) go out of range.
    ''' </summary>
    Private Symbols() As String = {"", "CH4", "N2", "CO2", "C2H6", "C3H8", "n-C4H10", "i-C4H10", "n-C5H12", "i-C5H12", "n-C6H14", "n-C7H16", "n-C8H18", "n-C9H20", "n-C10H22",
                                    "He", "Ar", "H2", "O2", "CO", "H2O", "H2S", "neo-C5H12", "i-C6H14",
                                    "3-C6H14", "2,2-C6H14", "2,3-C6H14", "C2H4", "C3H6", "1-C4H8", "cis-2-C4H8", "tra-2-C4H8", "i-C4H8", "1-C5H10",
                                    "C3H4", "1,2-C4H6", "1,3-C4H6", "C2H2", "C5H10", "5-C6H12", "C7H14", "c-C6H12", "6-C7H14", "C8H16", "C6H6", "C7H8",
                                    "C8H10", "o-C8H10", "CH3(OH)", "CH3SH", "NH3", "HCN", "COS", "CS2",
                                    "Ne", "SO2", "N2O", "Kr", "Xe"}

    Public Sub New(ByRef selectedCalcName As String)
        Me.selectedCalcName = selectedCalcName
    End Sub

    Public Function wGetFrameworkForOutputGAN(numberOfGasComponents As Integer) As DataSet

        Dim ds = New DataSet
        Dim t As DataTable

        t = New DataTable("GanBezeichnungen")
        ds.Tables.Add(t)                                     ' Erstelle Spalten (Namen der Spalten anhand Datentyp zuordnen)
        t.Columns.Add("ID", GetType(Int32))
        t.Columns.Add("Lang", GetType(String))
        t.Columns.Add("Symbol", GetType(String))
        t.Columns.Add("Mass", GetType(Double))
        ' Row i gets ID i and the text that getItemNameFor(Integer) finds for ID i in the current
        ' language, or its "DataBaseError" text if no row has that ID. A count of 0 or less leaves
        ' the table with columns and no rows.
        For i = 1 To numberOfGasComponents
            t.Rows.Add(i, ClsMultiLanguage.getItemNameFor(i), Symbols(i), 0D)   'Erstelle Rows (Belegung der Row mit Daten für das Kalkulationsmodul)
        Next

        Return ds
    End Function

    Public Function wGetFrameworkForResultGergFlash() As DataSet

        Dim ds = wGetFrameworkForOutputGAN(numberOfGasComponents:=21)
        ' The column is added after the rows exist, so it holds DBNull in each of the 21 rows.
        ds.Tables(0).Columns.Add("qwe", GetType(Double))
        Return ds
    End Function

    Public Function wGetFrameworkForResultGegrPhaseBigArray(rowsCount As Integer) As DataSet
        Dim ds = New DataSet
        Dim t As DataTable

        t = New DataTable("MyGanBezeichnungen")
        ds.Tables.Add(t) ' Erstelle Spalten (Namen der Spalten anhand Datentyp zuordnen)
        t.Columns.Add("T", GetType(Double))
        t.Columns.Add("P", GetType(Double))
        t.Columns.Add("ID", GetType(Int32))
        ' Gives T, P, ID and then the symbols CH4 through H2S, 24 columns in all.
        For i = 1 To 21
            t.Columns.Add(Symbols(i), GetType(Double))
        Next
        ' The rows are added empty, so each of their cells starts as DBNull.
        For i = 1 To rowsCount
            t.Rows.Add()   'Erstelle Rows (Belegung der Row mit Daten für das Kalkulationsmodul)
        Next

        Return ds
    End Function

    ''' <summary>
    ''' Splits each row's first field at "$" and keeps the parts at the indexes in choiceAray, in
    ''' that order. For example "x$Methan$Methane" with choiceAray {2, 1} gives the row ("Methane",
    ''' "Methan"). An index past the last part throws. The new columns have no names, so they get
    ''' default ones.
    ''' </summary>
    Private Function makeNewDataSetFromMultiLanguageTableQuery(ByRef ds As DataSet, choiceAray() As Int32) As DataSet
        Dim resultTable As New DataTable(ds.Tables(0).TableName)
        Dim rowStrings(choiceAray.Length - 1) As String
        For j = 0 To choiceAray.Length - 1
            resultTable.Columns.Add(New DataColumn())
        Next

        For i = 0 To ds.Tables(0).Rows.Count - 1
            Dim keySubStrings() As String = CStr(ds.Tables(0).Rows(i)(0)).Split(New Char() {"$"c})

            For k = 0 To choiceAray.Length - 1
                rowStrings(k) = keySubStrings(choiceAray(k))
            Next
            resultTable.Rows.Add(rowStrings)
        Next

        ' ds is ByRef, so the caller's variable now points at the new single-table DataSet as
        ' well.
        ds = New DataSet
        ds.Tables.Add(resultTable)
        Return ds
    End Function

    ''' <summary>
    ''' Pairs part 1 of each key string with the first field of the row at the same index in the
    ''' second table, so that table needs at least as many rows as the first.
    ''' </summary>
    Private Function makeNewDataSetFromMultiLanguageTableQueryForPrintJob(ByRef ds As DataSet) As DataSet
        Dim resultTable As New DataTable(ds.Tables(0).TableName)
        For j = 1 To 2
            resultTable.Columns.Add(New DataColumn())
        Next

        For i = 0 To ds.Tables(0).Rows.Count - 1
            Dim keySubStrings() As String = CStr(ds.Tables(0).Rows(i)(0)).Split(New Char() {"$"c})
            Dim CommonName As String = keySubStrings(1)
            Dim newRow As Object() = New Object(1) {CommonName, ds.Tables(1).Rows(i)(0)}
            resultTable.Rows.Add(newRow)
        Next


        ds = New DataSet
        ds.Tables.Add(resultTable)
        Return ds
    End Function

End Class
