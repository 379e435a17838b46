Imports System.Xml

''' <summary>更新表作成: the Time2 form.</summary>
Public Class Time2Tests

    ''' <summary>
    ''' Each character stands on the line of its time's lowest digit, with its 人望 where it has one;
    ''' a line that passes the limit breaks before the next entry; the line's last separator goes;
    ''' a character with no digit is left out.
    ''' </summary>
    <Fact>
    Public Sub MakesTheTitleAndTenDigitLines()
        Using env As New TestEnv
            ' The ranking page gives 魏 five characters, so ComboBox1 starts on 魏; 許褚 is given no
            ' time later, so the table leaves it out.
            env.WritePage("ranking.cgi", TestEnv.RankingPage("魏=曹操(1) 夏侯惇(2) 許褚(3) 典韋(4) 張遼(5)", "無所属国=王五 "))
            env.StartMain()
            ' The third field 高 is the 人望 that shows as 曹操(高).
            Time1Tests.EnterTimes("曹操=15=高", "夏侯惇=30", "典韋=11", "張遼=21")
            Dim frm As Time2 = env.Open(Of Time2)()
            Assert.Equal("魏", frm.ComboBox1.Text)
            frm.TextBox3.Text = "["
            frm.TextBox4.Text = "]"
            frm.TextBox2.Text = "10"
            frm.Button2.PerformClick()
            Assert.Equal("魏更新表" & vbCrLf & "[0]夏侯惇" & vbCrLf & "[1]曹操(高)、典韋、" & vbCrLf & "    張遼" & vbCrLf & _
                         String.Concat(Enumerable.Range(2, 8).Select(Function(d) "[" & d & "]" & vbCrLf)), frm.TextBox1.Text)

            frm.CheckBox1.Checked = False
            frm.CheckBox2.Checked = False
            frm.CheckBox3.Checked = False
            ' With all three boxes off, the title, the 人望 and the line break are gone, and the
            ' bracket characters stay.
            frm.Button2.PerformClick()
            Assert.StartsWith("[0]夏侯惇" & vbCrLf & "[1]曹操、典韋、張遼" & vbCrLf, frm.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DesignSettingsAreKeptInTheIni()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Time2 = env.Open(Of Time2)()
            frm.TextBox3.Text = "["
            frm.TextBox4.Text = ""
            frm.TextBox7.Text = "/"
            frm.CheckBox1.Checked = False
            frm.TextBox2.Text = "25"
            ' Button1 writes the settings to PATH_SanNetINI, which is then read directly.
            frm.Button1.PerformClick()

            Dim ini As New XmlDocument
            ini.Load(PATH_SanNetINI)
            Assert.Equal("[", ini.SelectSingleNode("/SanNetINI/DesignINI/時間前文字").InnerText)
            ' An unchecked CheckBox1 is stored as "×" under タイトル.
            Assert.Equal("×", ini.SelectSingleNode("/SanNetINI/DesignINI/タイトル").InnerText)
            frm = env.Open(Of Time2)()
            Assert.Equal({"[", "", "/", "25"}, {frm.TextBox3.Text, frm.TextBox4.Text, frm.TextBox7.Text, frm.TextBox2.Text})
            Assert.False(frm.CheckBox1.Checked)
            ' CheckBox3 was never changed, so it reopens checked.
            Assert.True(frm.CheckBox3.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SaveFileWritesTheTableInShiftJis()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Time2 = env.Open(Of Time2)()
            frm.Button2.PerformClick()
            frm.saveFile(Path.Combine(env.Folder, "魏更新表.txt"))
            Dim expected As Byte() = Text.Encoding.GetEncoding("Shift_JIS").GetBytes(frm.TextBox1.Text)
            ' The file must match the Shift_JIS bytes of TextBox1 exactly, so nothing else, not
            ' even a byte-order mark, may be written.
            Assert.Equal(expected, File.ReadAllBytes(Path.Combine(env.Folder, "魏更新表.txt")))
            Assert.StartsWith("魏更新表", frm.TextBox1.Text)
        End Using
    End Sub
End Class
