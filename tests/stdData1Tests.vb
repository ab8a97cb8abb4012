<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks that Init fills the colName letter table and swaps in a new, empty sheet list, and that
''' ClearSheetList empties the list. Parallel runs are off assembly-wide, so two tests never touch
''' this shared state at once.
''' </summary>
Public Class stdData1Tests

    <Fact>
    Public Sub InitFillsColumnLettersAndGivesAFreshSheetList()
        Dim n As Integer
        Dim expected As String
        stdData1.Init()
        stdData1.m_sheetList.Add("old")
        Dim oldList As Collection = stdData1.m_sheetList

        stdData1.Init()

        ' Init swaps in a new Collection rather than emptying the old one.
        Assert.NotSame(oldList, stdData1.m_sheetList)
        Assert.Equal(0, stdData1.m_sheetList.Count)
        For n = 1 To 256
            If n <= 26 Then
                expected = Chr(64 + n)
            Else
                ' For example, n=27 gives Chr(65)&Chr(65)="AA", and n=256 gives 255\26=9, so "I",
                ' and 255 Mod 26=21, so "V", making "IV".
                expected = Chr(64 + (n - 1) \ 26) & Chr(65 + (n - 1) Mod 26)
            End If
            Assert.Equal(expected, stdData1.colName(n))
        Next
    End Sub

    <Fact>
    Public Sub ClearSheetListEmptiesAFilledList()
        stdData1.Init()
        stdData1.m_sheetList.Add("Sheet1")
        stdData1.m_sheetList.Add("Sheet2")
        stdData1.m_sheetList.Add("Sheet3")

        stdData1.ClearSheetList()

        Assert.Equal(0, stdData1.m_sheetList.Count)
    End Sub

End Class
