' Loads the embedded Funktionen.xml resource into a typed function table once, at construction,
' and answers number-format questions from it. getNKSForFunction finds a function by exact name
' and turns its AnzahlNKSt field into a .NET numeric format string. An integer n gives "0."
' followed by |n| zeros, and zero gives "0". The codes "1E" to "5E" give scientific patterns with
' that many decimals.
Imports System.IO
Imports System.Reflection

Public Class ClsFunktionsUebersicht
    Private myFunktionen As DataTable
    Private Const TABELLE_FUNKUEBERSICHT As String = "Funktionen"

    Private Const SPALTE_FUNKNAME As String = "Funktionsname"
    Private Const SPALTE_MODULNR As String = "ModulNr"
    Private Const SPALTE_NKS As String = "AnzahlNKSt"
    Private Const SPALTE_FUNKBEZ_DE As String = "DEFunktionsbezeichnung"
    Private Const SPALTE_FUNKBEZ_EN As String = "ENFunktionsbezeichnung"
    Private Const SPALTE_GC_AUSG As String = "GasCalcAusg"

    Public Sub New()
        init()
    End Sub

    Private Sub init()
        myFunktionen = GetFunktionDataTable()
    End Sub

    Private Function GetFunktionDataTable() As DataTable
        Dim aStream As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream("GasCalc2.Source.Funktionen.xml")
        Dim aFunktionen As New Funktionen.FunktionDataTable
        aFunktionen.ReadXml(aStream)
        Return aFunktionen
    End Function

    Public Function getNKSForFunction(ByVal funktionsname As String) As String
        Dim sNachkommastellen As String = ""
        Dim anzahlNKST As Integer = 0
        ' Scans linearly and stops at the first row whose name is an equal String; the comparison
        ' is case-sensitive.
        For i = 0 To myFunktionen.Rows.Count - 1
            If funktionsname.Equals(myFunktionen.Rows(i)(SPALTE_FUNKNAME)) Then
                Try
                    anzahlNKST = Integer.Parse(myFunktionen.Rows(i)(SPALTE_NKS).ToString)
                    ' Zero means an integer format with no decimal point. Otherwise the loop below
                    ' builds the pattern, so 3 gives "0.000" and -2 gives "0.00" because of
                    ' Math.Abs.
                    If anzahlNKST = 0 Then Return "0"
                Catch ex As FormatException
                    If myFunktionen.Rows(i)(SPALTE_NKS).Equals("1E") Then
                        Return "0.0E+00"
                    ElseIf myFunktionen.Rows(i)(SPALTE_NKS).Equals("2E") Then
                        Return "0.00E+00"
                    ElseIf myFunktionen.Rows(i)(SPALTE_NKS).Equals("3E") Then
                        Return "0.000E+00"
                    ElseIf myFunktionen.Rows(i)(SPALTE_NKS).Equals("4E") Then
                        Return "0.0000E+00"
                    ElseIf myFunktionen.Rows(i)(SPALTE_NKS).Equals("5E") Then
                        Return "0.00000E+00"
                    ElseIf myFunktionen.Rows(i)(SPALTE_NKS).Equals("6E") Then
                        Return "E"
                    Else
                        MsgBox("AnzahlNKSt-Feld für " & funktionsname + " ist unkorrekt: es wird unformatiert angezeigt", MsgBoxStyle.Critical)
                    End If
                End Try
                Exit For
            End If
        Next
        ' Also reached when no row matches the name; anzahlNKST is then 0, so the result is "0.".
        sNachkommastellen = "0."
        For j = 1 To Math.Abs(anzahlNKST)
            sNachkommastellen += "0"
        Next
        Return sNachkommastellen
    End Function

End Class
