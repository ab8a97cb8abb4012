''' <summary>
''' Checks the stdFunction helpers behind the CSV handling: path splitting, splitting a line into
''' fields, and quoting a value for output.
''' </summary>
Public Class stdFunctionTests

    ''' <summary>
    ''' The last dot of the name starts the extension, and the folder drops its final backslash. A
    ''' dot that sits only in the folder, as in C:\d.x\f, gives no extension.
    ''' </summary>
    <Theory>
    <InlineData("C:\dir\file.txt", "C:\dir", "file", "txt")>
    <InlineData("C:\dir\a.b.txt", "C:\dir", "a.b", "txt")>
    <InlineData("C:\dir\file.", "C:\dir", "file", "")>
    <InlineData("C:file.txt", "C:", "file", "txt")>
    <InlineData("\file.txt", "", "file", "txt")>
    <InlineData("C:\dir\file", "C:\dir", "file", "")>
    <InlineData("C:\d.x\f", "C:\d.x", "f", "")>
    Public Sub SeparateFromFullPathSplitsFolderNameAndExtension(fullpath As String, dirname As String, fname As String, extname As String)
        Dim d As String = Nothing, f As String = Nothing, x As String = Nothing

        stdFunction.SeparateFromFullPath(fullpath, d, f, x)

        Assert.Equal({dirname, fname, extname}, {d, f, x})
    End Sub

    ''' <summary>
    ''' Quoted commas stay inside a field, and doubled quotes become one quote. Empty input and a
    ''' trailing comma add no field, and edge spaces and tabs are trimmed.
    ''' </summary>
    <Theory>
    <InlineData("a,""b,c"",d", "a|b,c|d")>
    <InlineData("", "")>
    <InlineData("a,b,", "a|b")>
    <InlineData("a,""b""", "a|b")>
    <InlineData(" a,\tb", "a|b")>
    <InlineData("""say """"hi"""", ok"",x", "say ""hi"", ok|x")>
    Public Sub GetParmListFromTextDataSplitsOnCommasOutsideQuotes(buf As String, expected As String)
        Dim fields As New List(Of String)
        ' VB literals have no escapes, so the text \t is turned into a real tab here.
        For Each field As Object In stdFunction.GetParmListFromTextData(buf.Replace("\t", vbTab))
            fields.Add(CStr(field))
        Next

        Assert.Equal(expected, String.Join("|", fields))
    End Sub

    ''' <summary>
    ''' Quotes are always doubled, but the value is wrapped in quotes only when it holds a comma or
    ''' a line break.
    ''' </summary>
    <Theory>
    <InlineData("plain", "plain")>
    <InlineData("say ""hi""", "say """"hi""""")>
    <InlineData("say ""hi"", ok", """say """"hi"""", ok""")>
    <InlineData("two\nlines", """two\nlines""")>
    Public Sub PackDataDoublesQuotesAndWrapsOnlyForCommaOrNewLine(sdata As String, expected As String)
        ' \n becomes vbCrLf on both sides before the comparison.
        Assert.Equal(expected.Replace("\n", vbCrLf), stdFunction.PackData(sdata.Replace("\n", vbCrLf)))
    End Sub

End Class
