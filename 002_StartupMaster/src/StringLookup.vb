' Stand-in for the program's string table, which is not part of this source. It decodes
' nothing and holds no table: every id comes back as its own digits, so equal ids give equal
' texts, distinct ids distinct ones, and the code's comparisons keep their sense.
' The ids below go to calls that refuse bare digits, so they come back as the same digits in
' the form that call takes:
'   -684247786  "<digits>|*", the save dialog's Filter (FrmMain.Designer.vb, _saveFileDialog.Filter)
'   -684247682  "HKEY_CURRENT_USER\<digits>", the options key that OnFormLoad reads and
'               OnFormClosing writes (FrmMain.FormEvents.vb)
'   -684248007  the same form, the key OnFormClosing writes when it finds a match
'               (FrmMain.FormEvents.vb)
'   -684248133  the same form, the key OnFormClosing reads before the notice (FrmMain.FormEvents.vb)
'   -684259911  the same form, the key OnServicesClick reads (FrmMain.Views.vb)

''' <summary>
''' The program's texts by id. GetString and GetText are one lookup under two names.
''' </summary>
Friend Module StringLookup

    Friend Function GetString(ByVal id As Integer) As String
        Select Case id
            Case -684247786
                Return CStr(id) & "|*"
            Case -684247682, -684248007, -684248133, -684259911
                Return "HKEY_CURRENT_USER\" & CStr(id)
        End Select
        Return CStr(id)
    End Function

    Friend Function GetText(ByVal id As Integer) As String
        Return GetString(id)
    End Function

End Module
