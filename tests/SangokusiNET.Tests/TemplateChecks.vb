Imports System.Xml

''' <summary>
''' Checks shared by 国法管理 (Laws) and 登用文作成支援 (AppoSentence), whose lists of titled texts
''' work alike: TextBox1 the title, TextBox2 the text, ListBox1 the titles, the file holding Item
''' elements of Title and Naiyou.
''' </summary>
Friend Module TemplateChecks

    ''' <summary>The parts of such a form that the checks use.</summary>
    Public Class Parts
        Public Title, Text As TextBox
        Public List As ListBox
        Public Add, Up, Down As Button
        Public CheckTitle As Func(Of Boolean)
        Public Update, Delete As Action
    End Class

    Private Function SavedTitles(ByVal path As String, ByVal items As String) As String()
        Dim doc As New XmlDocument
        doc.Load(path)
        Dim titles As New List(Of String)
        For Each item As XmlNode In doc.SelectNodes(items)
            titles.Add(item("Title").InnerText & "=" & item("Naiyou").InnerText)
        Next
        Return titles.ToArray()
    End Function

    Private Function ListTitles(ByVal list As ListBox) As String()
        Dim titles As New List(Of String)
        For Each title As Object In list.Items
            titles.Add(title.ToString())
        Next
        Return titles.ToArray()
    End Function

    ''' <summary>Adds A, B and C with the form's add button; each is saved and selected.</summary>
    Public Sub AddThree(ByVal frm As Parts, ByVal path As String, ByVal items As String)
        For Each title As String In {"A", "B", "C"}
            frm.Title.Text = title
            frm.Text.Text = title.ToLower() & " %% " & title.ToLower() & "%%"
            frm.Add.PerformClick()
            Assert.Equal(title, frm.List.SelectedItem.ToString())
        Next
        Assert.Equal({"A=a %% a%%", "B=b %% b%%", "C=c %% c%%"}, SavedTitles(path, items))
        Assert.Equal({"A", "B", "C"}, ListTitles(frm.List))
        Assert.Equal("c %% c%%", frm.Text.Text)
    End Sub

    ''' <summary>An empty title, or one of spaces and full-width spaces, is refused.</summary>
    Public Sub CheckTitleRules(ByVal frm As Parts)
        For Each blank As String In {"", "  ", "　 　"}
            frm.Title.Text = blank
            Assert.False(frm.CheckTitle(), "[" & blank & "]")
        Next
        frm.Title.Text = " 法 "
        Assert.True(frm.CheckTitle())
    End Sub

    ''' <summary>
    ''' After AddThree: ↑ and ↓ swap the selected entry with its neighbour in the file and the list;
    ''' the work behind 更新 and 削除 changes the selected entry in the file.
    ''' </summary>
    Public Sub MoveUpdateDelete(ByVal frm As Parts, ByVal path As String, ByVal items As String)
        frm.List.SelectedIndex = 1
        frm.Up.PerformClick()
        Assert.Equal({"B=b %% b%%", "A=a %% a%%", "C=c %% c%%"}, SavedTitles(path, items))
        Assert.Equal({"B", "A", "C"}, ListTitles(frm.List))
        Assert.Equal(0, frm.List.SelectedIndex)
        frm.Up.PerformClick()
        Assert.Equal({"B", "A", "C"}, ListTitles(frm.List))

        frm.List.SelectedIndex = 1
        frm.Down.PerformClick()
        Assert.Equal({"B=b %% b%%", "C=c %% c%%", "A=a %% a%%"}, SavedTitles(path, items))
        Assert.Equal({"B", "C", "A"}, ListTitles(frm.List))
        Assert.Equal("a %% a%%", frm.Text.Text)
        frm.Down.PerformClick()
        Assert.Equal({"B", "C", "A"}, ListTitles(frm.List))

        frm.List.SelectedIndex = 1
        frm.Title.Text = "C2"
        frm.Text.Text = "c2"
        frm.Update()
        Assert.Equal({"B=b %% b%%", "C2=c2", "A=a %% a%%"}, SavedTitles(path, items))
        frm.Delete()
        Assert.Equal({"B=b %% b%%", "A=a %% a%%"}, SavedTitles(path, items))
    End Sub

    ''' <summary>
    ''' The remaining bytes count Shift_JIS bytes (full-width 2, half-width 1) and 2 more for each
    ''' line break, from the limit; past the limit the labels turn red.
    ''' </summary>
    Public Sub RemainingBytes(ByVal box As TextBox, ByVal number As Label, ByVal title As Label, ByVal max As Integer)
        box.Text = "国法a" & vbCrLf & "b"
        Assert.Equal(CStr(max - 8 - 2), number.Text)
        Assert.Equal("残り入力可能バイト数", title.Text)
        box.Text = New String("あ"c, max \ 2) & "a"
        Assert.Equal("-1", number.Text)
        Assert.Equal("入力バイト数オーバー", title.Text)
        Assert.Equal(Color.Red, title.ForeColor)
        Assert.Equal(Color.Red, number.ForeColor)
        box.Text = ""
        Assert.Equal(CStr(max), number.Text)
        Assert.Equal(SystemColors.ControlText, number.ForeColor)
    End Sub
End Module
