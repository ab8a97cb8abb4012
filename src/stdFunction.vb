' String helpers for splitting a Windows path and for reading and writing comma-separated text
' lines. SeparateFromFullPath cuts the extension off first and then splits what is left at the
' last backslash. GetParmListFromTextData splits a line at commas outside double quotes and passes
' each field through myTrim and myQtrim. These remove leading blanks and the enclosing quotes and
' turn doubled quotes back into one. PackData does the reverse for one field, so its output reads
' back as the same field.
Option Explicit On 

Public Module stdFunction

    Public Sub SeparateFromFullPath(ByVal fullpath As String, ByRef dirname As String, ByRef fname As String, ByRef extname As String)
        ' 入力 - フルパス
        ' 出力 - パス名,ファイル名,拡張子(.を含まず)
        Dim i As Integer
        Dim n As Integer
        Dim j As Integer

        n = Len(fullpath)
        dirname = ""
        fname = ""
        extname = ""

        '終端の拡張子を探す
        j = 0
        ' Only the last dot of the file name counts, so "a.b.txt" gives "a.b" and "txt", and a dot
        ' in a folder name gives no extension.
        For i = n To 1 Step -1
            If Mid(fullpath, i, 1) = "." Then
                j = i
                Exit For
            ElseIf Mid(fullpath, i, 1) = "\" Then
                Exit For
            End If
        Next
        If j = 0 Then
            '拡張子なし
        Else
            ' A trailing dot, as in "a.", leaves extname empty but is still cut off the name.
            If j <> n Then
                extname = Mid(fullpath, j + 1, n - j)
            End If
            n = j - 1
            fullpath = Mid(fullpath, 1, n)
        End If

        ' 次に\を探す
        j = 0
        ' For "C:\dir\a.txt" the dot is at 9, so extname is "txt" and n becomes 8. The backslash
        ' is at 7, giving fname "a" and dirname "C:\dir".
        For i = n To 1 Step -1
            If Mid(fullpath, i, 1) = "\" Then
                j = i
                Exit For
            End If
        Next
        If j = 0 Then
            '\が存在しない場合
            If n > 2 Then
                ' A drive prefix with no backslash, as in "C:name", gives dirname "C:" and fname
                ' "name".
                If Mid(fullpath, 2, 1) = ":" Then
                    dirname = Mid(fullpath, 1, 2)
                    fname = Mid(fullpath, 3)
                Else
                    dirname = ""
                    fname = fullpath
                End If
            ElseIf n > 1 Then
                If Mid(fullpath, 2, 1) = ":" Then
                    dirname = Mid(fullpath, 1, 2)
                    fname = ""
                Else
                    dirname = ""
                    fname = fullpath
                End If
            Else
                dirname = ""
                fname = fullpath
            End If
        Else
            '\が存在する場合
            If j <> n Then
                fname = Mid(fullpath, j + 1, n - j)
            Else
                fname = ""
            End If
            If j = 1 Then
                '先頭が\の場合は、ルートディレクトリを示す
                dirname = ""
            Else
                ' dirname leaves out the backslash that separates it from the file name.
                dirname = Mid(fullpath, 1, j - 1)
            End If
        End If
    End Sub

    Public Function myQtrim(ByVal s As Object) As String
        Dim n As Integer
        n = Len(s)
        ' One pair of quotes is stripped only when the string is at least two characters long and
        ' both ends are quotes. A lone quote character is returned unchanged.
        If n > 1 AndAlso Mid(CStr(s), 1, 1) = """" And Mid(CStr(s), n, 1) = """" Then
            Return (Mid(CStr(s), 2, n - 2))
        Else
            Return (CStr(s))
        End If
    End Function


    ''' <summary>
    ''' Leading spaces, tabs and null characters are skipped. Trailing ones are kept. A string made
    ''' only of these gives "". A doubled quote, as PackData writes it, becomes one quote.
    ''' </summary>
    Private Function myTrim(ByVal strbuf As Object) As String
        Dim i As Integer
        Dim n As Long

        n = Len(strbuf)
        For i = 1 To n
            If Mid(CStr(strbuf), i, 1) = " " Then
                '空白の時はスキップ
            ElseIf Mid(CStr(strbuf), i, 1) = vbTab Then
                ' tabの時はスキップ
            ElseIf Mid(CStr(strbuf), i, 1) = vbNullChar Then
                ' nullの時スキップ
            Else
                Exit For
            End If
        Next
        If (i > n) Then
            myTrim = ""
        Else
            myTrim = myQtrim(Mid(CStr(strbuf), i)).Replace("""""", """")
        End If
    End Function

    Public Function GetParmListFromTextData(ByVal buf As String) As Collection
        Dim i, j As Integer
        Dim stmp As String
        Dim n As Integer
        Dim ParmList As New Collection

        n = Len(buf)
        ' j holds the position of the last separating comma, or 0 before the first one, so each
        ' field starts at j + 1.
        j = 0 ' ","がでてきたところ
        Dim kakko As Boolean = False
        For i = 1 To n
            If Mid(buf, i, 1) = "," Then
                If kakko Then
                    ' A comma inside quotes belongs to the field.
                Else
                    j = j + 1
                    ' For "a,,b" the second comma gives j = i, which adds an empty field. The
                    ' result is "a", "", "b".
                    If j = i Then
                        stmp = ""
                    Else
                        stmp = Mid(buf, j, i - j)
                    End If
                    ParmList.Add(myTrim(stmp))
                    j = i
                End If
            ElseIf Mid(buf, i, 1) = """" Then
                If kakko Then
                    ' A closing quote as the last character ends the final field here. Setting j
                    ' to n stops the tail from being added again after the loop.
                    If (i = n) Then
                        stmp = Mid(buf, j + 1, (i - j))
                        ParmList.Add(myTrim(stmp))
                        j = n
                        Exit For
                    End If
                    ' A doubled quote inside quotes is stepped over by advancing i, so quoting
                    ' stays on.
                    If Mid(buf, i + 1, 1) = """" Then
                        i = i + 1
                    Else
                        kakko = False
                    End If
                Else
                    kakko = True
                End If
            Else
            End If
        Next
        ' An empty line gives an empty collection. A line ending in a comma adds no empty field at
        ' the end.
        If j <> n Then
            stmp = Mid(buf, j + 1)
            ParmList.Add(myTrim(stmp))
        End If
        Return (ParmList)
    End Function

    Public Function PackData(ByVal sdata As String) As String
        Dim i, n As Integer
        Dim buf As String
        Dim KakkoFLG As Boolean
        Dim ret As String

        n = Len(sdata)
        buf = ""
        '  " を "" に変換
        For i = 1 To n
            If Mid(sdata, i, 1) = """" Then
                buf = buf + """"""
            Else
                buf = buf + Mid(sdata, i, 1)
            End If
        Next
        ' Enclosing quotes are added only for a comma or CRLF. So a"b becomes a""b with no
        ' enclosing quotes, while x,"y becomes "x,""y".
        KakkoFLG = (InStr(1, buf, ",") > 0) Or (InStr(1, buf, vbCrLf) > 0)
        If KakkoFLG Then
            ret = """" + buf + """"
        Else
            ret = buf
        End If
        Return (ret)
    End Function

End Module
