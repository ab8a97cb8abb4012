' A dialog that fills a list box from stdData1.m_sheetList, lets the user copy one entry into
' Label2 and hands the result back through public fields. m_retCode is 1 after Button2 and 2 after
' Button3 or any other close. m_settedName is set only by Button2, so the caller reads both fields
' after the form has closed.
Option Strict On
Option Explicit On 

Partial Public Class FormSelectList

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化の後で InitializeComponent() 呼び出しの後に 初期化のコードをこの下に記述します

    End Sub

    Public m_retCode As Long ' 1=正常終了
    Public m_settedName As String

    Private Sub FormSelectList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Setting 2 here means closing the window by any route other than Button2 reports no
        ' choice.
        m_retCode = 2
        ListBox1.Items.Clear()
        ' The loop starts at 1 because Collection items are indexed from 1.
        For i = 1 To stdData1.m_sheetList.Count
            ListBox1.Items.Add(stdData1.m_sheetList.Item(i))
        Next
        Label2.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim buf As String
        ' With no selection buf stays Nothing, so the label is cleared.
        If (ListBox1.SelectedIndex >= 0) Then
            buf = CStr(ListBox1.Items(ListBox1.SelectedIndex))
        End If
        Label2.Text = buf
        ToolTip1.SetToolTip(Label2, buf)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_retCode = 1
        ' The name comes from the label, not the list, so it is empty unless Button1 was pressed
        ' first.
        m_settedName = Label2.Text
        Me.Close()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        m_retCode = 2
        Me.Close()
    End Sub

End Class
