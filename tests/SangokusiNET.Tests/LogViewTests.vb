''' <summary>近況ログ確認: the LogView form and update_map behind it.</summary>
Public Class LogViewTests

    <Fact>
    Public Sub ShowsTheMapLogAndTheHistoryOfMapCgi()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As LogView = env.Open(Of LogView)()
            Assert.Equal({"魏の曹操は許昌を攻略しました。", "1月:税金で各武将に給与が支払われました。(1年1月)"}, _
                         frm.TextBox1.Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
            Assert.Equal({"1年1月魏が建国されました。", "1年2月呉が建国されました。"}, _
                         frm.TextBox2.Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
            ' Reading map.cgi leaves no downloaded copy in dl.
            Assert.False(File.Exists("dl/map.txt"))
        End Using
    End Sub

    ''' <summary>A blank line, or one that ends at its ・, is written empty, and reading goes on.</summary>
    <Fact>
    Public Sub BlankMapLogLinesDoNotStopTheReading()
        Using env As New TestEnv
            env.StartMain()
            ' The map log runs from "<TD>MAP LOG" to "</TD>" and the history from "<TD>史記" to
            ' "</TD>"; the tags inside an entry are dropped, so "<font c><b>1年1月</b>B</font>"
            ' reads as 1年1月B.
            env.WritePage("map.cgi", String.Join(vbLf, {"<HTML>", "<TD>MAP LOG", "", "●・", "●・<font c>A</font>", "</TD>", _
                                                        "<TD>史記", "●・<font c><b>1年1月</b>B</font>", "</TD>", ""}))
            Dim frm As LogView = env.Open(Of LogView)()
            ' Split keeps empties here: the blank line and the bare ●・ give the two leading empty
            ' lines, A comes third, and the last empty string follows the final line break.
            Assert.Equal({"", "", "A", ""}, frm.TextBox1.Text.Split({vbCrLf, vbLf}, StringSplitOptions.None))
            Assert.Equal("1年1月B", frm.TextBox2.Text.Trim())
        End Using
    End Sub
End Class
