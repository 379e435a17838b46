''' <summary>更新時間確認: the Time1 form.</summary>
Public Class Time1Tests

    ''' <summary>Stores update times by name, as 更新時間入力 does.</summary>
    Friend Shared Sub EnterTimes(ByVal ParamArray entries As String())
        ' Each entry is "name=time" or "name=time=third"; a missing third part becomes empty and
        ' the fourth column is always empty, while an entry without "=" throws at parts(1).
        For Each entry As String In entries
            Dim parts As String() = entry.Split("="c)
            DS_CharaInfo.Tables(0).Rows.Add(parts(0), parts(1), If(parts.Length > 2, parts(2), ""), "")
        Next
        ' Called once after every row is added; the tests open their forms only after this, so the
        ' forms see the entered times.
        save_charaInfo()
    End Sub

    <Fact>
    Public Sub ListsTheCountrysCharactersAndSavesAnEditedTime()
        Using env As New TestEnv
            env.StartMain()
            EnterTimes("曹操=15")
            Dim frm As Time1 = env.Open(Of Time1)()
            ' Before any country is chosen, the grid holds all seven characters the environment
            ' provides.
            Assert.Equal(7, frm.DataGrid1.RowCount)
            frm.ComboBox1.SelectedIndex = 1
            frm.Button3.PerformClick()
            Dim shown As DataView = CType(frm.DataGrid1.DataSource, DataView)
            ' Sorted first, so only which names are shown is checked, not their order in the view.
            Assert.Equal({"夏侯惇", "曹操", "許褚"}, TestEnv.Cells(shown, "名前").OrderBy(Function(n) n).ToArray())
            Assert.Equal("魏の所属武将数：3名", frm.Label1.Text)
            ' An index found in the view is used on the grid's rows, which relies on the grid
            ' keeping the view's order.
            Dim row As Integer = Array.IndexOf(TestEnv.Cells(shown, "名前"), "曹操")
            Assert.Equal("15", frm.DataGrid1.Rows(row).Cells("更新時間").Value)

            row = Array.IndexOf(TestEnv.Cells(shown, "名前"), "許褚")
            frm.DataGrid1.Rows(row).Cells("更新時間").Value = "25"
            ' No save is requested before the file is read back; closing the form is what writes
            ' the edited time.
            frm.Close()

            ' Read back from PATH_CharaInfo itself, so the check covers the file rather than the
            ' table in memory.
            Dim saved As DataTable = XMLFuncs.XMLtoDS(PATH_CharaInfo, "").Tables(0)
            Assert.Equal("25", saved.Rows(Array.IndexOf(TestEnv.Cells(saved, "名前"), "許褚"))("更新時間"))
            frm = env.Open(Of Time1)()
            shown = CType(frm.DataGrid1.DataSource, DataView)
            Assert.Equal("25", shown(Array.IndexOf(TestEnv.Cells(shown, "名前"), "許褚"))("更新時間"))
        End Using
    End Sub

    ''' <summary>
    ''' 検索 groups the names by the lowest digit in their time, full-width digits alike, those with
    ''' none last and unnumbered; without 更新時間を含める the names stay in the grid's order.
    ''' </summary>
    <Fact>
    Public Sub SearchGroupsTheCopyTextByTheLowestDigit()
        Using env As New TestEnv
            env.StartMain()
            ' Lowest digits: 15 gives 1, 30 gives 0, full-width ５ gives 5, 42 gives 2 and 9 gives
            ' 9; 孫権 and 李四 get no time, so they come last without a number.
            EnterTimes("曹操=15", "夏侯惇=30", "許褚=５分", "周瑜=42", "張三=9")
            Dim frm As Time1 = env.Open(Of Time1)()
            frm.Button3.PerformClick()
            Assert.Equal("全ての武将(7名)：夏侯惇さん(0)、曹操さん(1)、周瑜さん(2)、許褚さん(5)、張三さん(9)、孫権さん、李四さん", frm.TextBox1.Text)
            Assert.Equal("三国志NET武将数：7名", frm.Label1.Text)
            ' With CheckBox1 off, the numbers and the grouping both go.
            frm.CheckBox1.Checked = False
            frm.Button3.PerformClick()
            Assert.Equal("全ての武将(7名)：曹操さん、夏侯惇さん、許褚さん、孫権さん、周瑜さん、張三さん、李四さん", frm.TextBox1.Text)
        End Using
    End Sub
End Class
