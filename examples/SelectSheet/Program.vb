' A calling program's part: SelectSheet FULLPATH "SHEET1,SHEET2,..."
' Splits the path, lists the sheets of the CSV line in the dialog and prints the one picked.
Module Program

    <STAThread()>
    Sub Main(ByVal args() As String)
        Dim sheetName As Object
        Dim form As New FormSelectList

        stdData1.Init()
        stdFunction.SeparateFromFullPath(args(0), stdData1.m_dirName, stdData1.m_fileName, stdData1.m_extName)
        Console.WriteLine("folder: " & stdData1.m_dirName)
        Console.WriteLine("name: " & stdData1.m_fileName)
        Console.WriteLine("extension: " & stdData1.m_extName)
        For Each sheetName In stdFunction.GetParmListFromTextData(args(1))
            stdData1.m_sheetList.Add(sheetName)
        Next

        form.ShowDialog()
        If form.m_retCode = 1 Then
            Console.WriteLine(stdFunction.PackData(form.m_settedName))
        Else
            Console.WriteLine("cancelled")
        End If
    End Sub

End Module
