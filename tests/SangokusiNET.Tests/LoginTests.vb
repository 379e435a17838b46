''' <summary>ログイン状況確認: the Login form.</summary>
Public Class LoginTests

    <Fact>
    Public Sub ListsTheLoggedInPlayersWithTheirTimes()
        Using env As New TestEnv
            env.StartMain()
            ' Gives 曹操 an update time of 15; the four names below are the sample index.cgi's
            ' logged-in players, in page order.
            Time1Tests.EnterTimes("曹操=15")
            Dim frm As Login = env.Open(Of Login)()
            Assert.Equal("現在のon者(4名)：曹操さん(1)、許褚さん、周瑜さん、張三さん", frm.TextBox1.Text)
            Assert.Equal("現在のon者4名", frm.Label1.Text)

            frm.ComboBox1.SelectedIndex = 1
            ' Index 1 of ComboBox1 is 魏; Button3 narrows the grid and the text to its players, and
            ' the grid is compared sorted, since row order is not what is checked.
            frm.Button3.PerformClick()
            Dim shown As DataView = CType(frm.DataGrid1.DataSource, DataView)
            Assert.Equal({"曹操", "許褚"}.OrderBy(Function(n) n), TestEnv.Cells(shown, "名前").OrderBy(Function(n) n))
            Assert.Equal("15", shown(Array.IndexOf(TestEnv.Cells(shown, "名前"), "曹操"))("更新時間"))
            Assert.Equal("魏のon者(2名)：曹操さん(1)、許褚さん", frm.TextBox1.Text)
            ' Unchecking CheckBox1 drops the "(1)" after 曹操, leaving each name plus さん joined by 、
            ' in grid order.
            frm.CheckBox1.Checked = False
            Assert.Equal("魏のon者(2名)：" & String.Join("、", TestEnv.Cells(shown, "名前").Select(Function(n) n & "さん")), frm.TextBox1.Text)
        End Using
    End Sub

    ''' <summary>With nobody logged in, Login.xml still holds its columns, and the list is empty.</summary>
    <Fact>
    Public Sub NobodyLoggedInGivesAnEmptyList()
        Using env As New TestEnv
            ' The page must be written before StartMain, whose first load reads it.
            env.WritePage("index.cgi", TestEnv.LoginPage())
            env.StartMain()
            Dim frm As Login = env.Open(Of Login)()
            ' Even with no rows, both the text and the label state 0名.
            Assert.Equal(0, frm.DataGrid1.RowCount)
            Assert.Equal("現在のon者(0名)：", frm.TextBox1.Text)
            Assert.Equal("現在のon者0名", frm.Label1.Text)
        End Using
    End Sub
End Class
