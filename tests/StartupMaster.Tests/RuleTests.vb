Imports System.IO

''' <summary>
''' The rules the main window's jobs rest on.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub TruePathDropsArgumentsAfterTheExtensionAndKeepsWhatItCannotResolve()
        Dim program As String = Path.Combine(Path.GetTempPath(), "TruePath.exe")
        ' The program file has to exist for its path to count as resolved, and an empty file is
        ' enough here.
        File.WriteAllText(program, String.Empty)
        Assert.Equal(program, FrmMain.Get_TruePath(program))
        ' Text after ".exe" is taken as arguments and dropped once the part before it exists.
        Assert.Equal(program, FrmMain.Get_TruePath(program & " -min"))
        ' A program that cannot be found comes back whole, arguments included.
        Assert.Equal("missing.exe -min", FrmMain.Get_TruePath("missing.exe -min"))
    End Sub

    <Fact>
    Public Sub SorterOrdersRowsByTheColumnInBothDirections()
        Dim first As New ListViewItem({"b", "apple"})
        Dim second As New ListViewItem({"a", "Banana"})
        ' The test expects "apple" before "Banana", which a plain ordinal comparison would not
        ' give, since capitals sort first there.
        Assert.True(New ListViewColumnSorter(1, SortOrder.Ascending).Compare(first, second) < 0)
        Assert.True(New ListViewColumnSorter(1, SortOrder.Descending).Compare(first, second) > 0)
        ' Column 0 holds "b" and "a", so it reverses the order seen on column 1.
        Assert.True(New ListViewColumnSorter(0, SortOrder.Ascending).Compare(first, second) > 0)
    End Sub

End Class
