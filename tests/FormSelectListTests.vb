Imports System.Windows.Forms

''' <summary>
''' Drives the sheet selection dialog from a test: it fills the shared stdData1 sheet list, shows
''' the form modelessly so the test keeps running, and presses buttons by control name. It then
''' checks ListBox1, Label2, m_retCode and m_settedName.
''' </summary>
Public Class FormSelectListTests

    Private Shared Function Click(form As FormSelectList, name As String) As FormSelectList
        CType(form.Controls(name), Button).PerformClick()
        Return form
    End Function

    Private Shared Function Shown() As FormSelectList
        Dim form As New FormSelectList
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub DialogListsSheetsAndReturnsTheSelectedOne()
        ' The list must be filled before Shown, since the items are expected in ListBox1 right
        ' after Show.
        stdData1.Init()
        stdData1.m_sheetList.Add("Sheet1")
        stdData1.m_sheetList.Add("Sheet2")
        stdData1.m_sheetList.Add("Sheet3")

        Dim form As FormSelectList = Shown()
        Dim list As ListBox = CType(form.Controls("ListBox1"), ListBox)
        Assert.Equal({"Sheet1", "Sheet2", "Sheet3"}, list.Items.Cast(Of String)())
        list.SelectedIndex = 1
        ' Button1 only copies the picked item into Label2; Button2 then accepts it with code 1.
        Click(form, "Button1")
        Assert.Equal("Sheet2", form.Controls("Label2").Text)
        Click(form, "Button2")
        Assert.Equal(1L, form.m_retCode)
        Assert.Equal("Sheet2", form.m_settedName)

        ' Button3 cancels with code 2 and disposes the form.
        form = Click(Shown(), "Button3")
        Assert.Equal(2L, form.m_retCode)
        Assert.True(form.IsDisposed)

        ' Accepting with nothing picked still returns 1, with an empty name.
        form = Click(Shown(), "Button2")
        Assert.Equal(1L, form.m_retCode)
        Assert.Equal("", form.m_settedName)
    End Sub

End Class
