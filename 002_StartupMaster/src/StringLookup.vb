' Stand-in for the program's string table, which is not part of this source. It decodes
' nothing and holds no table: every id comes back as its own digits, so equal ids give equal
' texts, distinct ids distinct ones, and the code's comparisons keep their sense.

''' <summary>
''' The program's texts by id. GetString and GetText are one lookup under two names.
''' </summary>
Friend Module StringLookup

    Friend Function GetString(ByVal id As Integer) As String
        Return CStr(id)
    End Function

    Friend Function GetText(ByVal id As Integer) As String
        Return GetString(id)
    End Function

End Module
