''' <summary>
''' This is a subversion generated version file, please do not modify !
''' </summary>
Public Class SvnVersionInformation
    Public Const Revision As Long = 3142
    ''' <summary>
    ''' Parsed with the current culture when the class first initialises; keep this text identical
    ''' to CommitDateString.
    ''' </summary>
    Public Shared ReadOnly CommitDate As Date = DateTime.Parse("2014/05/19 15:46:47")
    Public Const CommitDateString As String = "2014/05/19 15:46:47"
    Public Const HasModifications As Boolean = False
End Class
