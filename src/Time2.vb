Imports System.IO

''' <summary>
''' Builds a plain-text update schedule for the country picked in ComboBox1. Button2 filters the
''' shared DS_Chara table to that country's rows, sorts each member into one of ten lines by a digit
''' found in its 更新時間 value, and writes the joined lines to TextBox1. Button3 can then save that
''' text as a Shift_JIS file. Decoration strings, the title flag, the line-length limit and the
''' reputation flag come from the DesignINI node of the settings XML on load and are written back on
''' close. The design text boxes also feed a live preview in the sample label.
''' </summary>
Public Class Time2

    ''' <summary>
    ''' The last built schedule; it is cleared at the start of every build, so nothing carries over
    ''' between builds.
    ''' </summary>
    Dim strFull As String = ""
    ''' <summary>
    ''' Stays Nothing until the first build. VB string comparison treats Nothing as equal to "", so
    ''' the save dialog uses the default file name until a schedule has been built.
    ''' </summary>
    Dim strTitle As String
    ''' <summary>
    ''' Mirrors CheckBox3 through its CheckedChanged handler and decides whether reputation is
    ''' written next to each name.
    ''' </summary>
    Dim flgJinbo As Boolean = False

    Private Sub Time2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckDesignINI()
        Load_DesignINI()
        Update_ListCountry()
        ComboBox1.DataSource = ListCountry
        input_chara()
        ' Setting CheckBox2 from the settings only raises CheckedChanged when the value changes
        ' from its unchecked default, so the enabled state is set here as well.
        If CheckBox2.Checked Then
            TextBox2.Enabled = True
            Label2.Enabled = True
        Else
            TextBox2.Enabled = False
            Label2.Enabled = False
        End If

        ' GroupBox1 sits at x=384, so a width of 385 hides the design panel until CheckBox4 widens
        ' the form to 615.
        CheckBox4.Checked = False
        GroupBox1.Enabled = False
        Me.Width = 385
        ' The change from unchecked raises CheckBox5_CheckedChanged, which fills the preview label
        ' at startup.
        CheckBox5.Checked = True
    End Sub

    Private Sub Time2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every close saves the settings, including a close through Button1.
        save_Design()
    End Sub

    ''' <summary>
    ''' Reads the first DesignINI element. Each named child must exist: if one is missing,
    ''' SelectSingleNode returns Nothing and reading InnerText throws. The settings file is used
    ''' through PATH_SanNetINI, and the code expects it to hold this element.
    ''' </summary>
    Public Sub Load_DesignINI()
        Dim strBuff1 As String
        Dim doc As New System.Xml.XmlDocument()
        doc.Load(PATH_SanNetINI)
        Dim xNodeList1 As System.Xml.XmlNodeList
        xNodeList1 = doc.SelectNodes("/SanNetINI/DesignINI")

        strBuff1 = xNodeList1.Item(0).SelectSingleNode("時間前文字").InnerText
        TextBox3.Text = strBuff1
        strBuff1 = xNodeList1.Item(0).SelectSingleNode("時間後文字").InnerText
        TextBox4.Text = strBuff1
        strBuff1 = xNodeList1.Item(0).SelectSingleNode("人望前文字").InnerText
        TextBox5.Text = strBuff1
        strBuff1 = xNodeList1.Item(0).SelectSingleNode("人望後文字").InnerText
        TextBox6.Text = strBuff1
        strBuff1 = xNodeList1.Item(0).SelectSingleNode("区切り文字").InnerText
        TextBox7.Text = strBuff1

        strBuff1 = xNodeList1.Item(0).SelectSingleNode("タイトル").InnerText
        ' Flags are stored as "○". Any other text, such as "×" or an empty value, leaves the box
        ' unchecked.
        If strBuff1 = "○" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        strBuff1 = xNodeList1.Item(0).SelectSingleNode("文字数制限").InnerText
        If strBuff1 = "○" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        strBuff1 = xNodeList1.Item(0).SelectSingleNode("文字数").InnerText
        TextBox2.Text = strBuff1

        strBuff1 = xNodeList1.Item(0).SelectSingleNode("人望").InnerText
        ' Setting CheckBox3 raises its handler, which keeps flgJinbo in step. If the value stays
        ' unchecked, flgJinbo keeps its False default, which also matches.
        If strBuff1 = "○" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Reloads the file and rewrites only these nodes, so the rest of the settings file keeps its
    ''' content. Flags are written as ○/×, which Load_DesignINI reads back.
    ''' </summary>
    Public Sub save_Design()
        Dim doc As New System.Xml.XmlDocument()
        doc.Load(PATH_SanNetINI)
        Dim xNodeList1 As System.Xml.XmlNodeList
        xNodeList1 = doc.SelectNodes("/SanNetINI/DesignINI")

        xNodeList1.Item(0).SelectSingleNode("時間前文字").InnerText = TextBox3.Text
        xNodeList1.Item(0).SelectSingleNode("時間後文字").InnerText = TextBox4.Text
        xNodeList1.Item(0).SelectSingleNode("人望前文字").InnerText = TextBox5.Text
        xNodeList1.Item(0).SelectSingleNode("人望後文字").InnerText = TextBox6.Text
        xNodeList1.Item(0).SelectSingleNode("区切り文字").InnerText = TextBox7.Text

        If CheckBox1.Checked = True Then
            xNodeList1.Item(0).SelectSingleNode("タイトル").InnerText = "○"
        Else
            xNodeList1.Item(0).SelectSingleNode("タイトル").InnerText = "×"
        End If

        If CheckBox2.Checked = True Then
            xNodeList1.Item(0).SelectSingleNode("文字数制限").InnerText = "○"
        Else
            xNodeList1.Item(0).SelectSingleNode("文字数制限").InnerText = "×"
        End If
        ' Saved as typed, even if it is not numeric. Button2 checks the value only when it builds
        ' a schedule.
        xNodeList1.Item(0).SelectSingleNode("文字数").InnerText = TextBox2.Text


        If CheckBox3.Checked = True Then
            xNodeList1.Item(0).SelectSingleNode("人望").InnerText = "○"
        Else
            xNodeList1.Item(0).SelectSingleNode("人望").InnerText = "×"
        End If

        doc.Save(PATH_SanNetINI)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dv As DataView
        Dim intNum1, intNum2 As Short
        ' Counts the lines already begun for each digit. It starts at 1 and multiplies the
        ' character limit to give the next wrap threshold.
        Dim intCount(9) As Short
        Dim strbuff(9) As String
        Dim flgNum As Boolean = False
        Dim intMojiNum As Short

        strFull = ""
        '文字数が指定されている場合の処理
        If CheckBox2.Checked Then
            ' The value is checked only when the limit is on. Otherwise intMojiNum stays 0, but
            ' the wrap test is also skipped in that case.
            If t3.Common.Utils.CheckNum(TextBox2.Text) Then
                intMojiNum = t3.Common.Utils.MoveStrToInt(TextBox2.Text)
                flgNum = True
            Else
                MessageBox.Show("およその文字数には数字しか入力しないで下さい。")
                TextBox2.Focus()
                Exit Sub
            End If
        End If


        strTitle = ComboBox1.Text & "更新表"

        'バッファの用意
        For intNum1 = 0 To 9
            ' Each bucket line starts as prefix + digit + suffix; for example, "[" and "] " give
            ' "[3] ". All ten lines are always produced, even when a line gets no members.
            strbuff(intNum1) = TextBox3.Text & intNum1 & TextBox4.Text
            intCount(intNum1) = 1
        Next


        'データビューを取得
        dv = New DataView(DS_Chara.Tables(0), "所属国='" & ComboBox1.Text & "'", "", DataViewRowState.CurrentRows)

        'バッファへ書き込み
        For intNum1 = 0 To dv.Count - 1

            ' Tests digits in the order 0 to 9 against the whole value, not by position. For
            ' example, "15" goes to bucket 1 and "50" goes to bucket 0. Full-width digits count
            ' the same as ASCII digits. A value with no digit gives 10.
            If dv(intNum1)("更新時間").ToString.IndexOf("0") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("０") <> -1 Then
                intNum2 = 0
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("1") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("１") <> -1 Then
                intNum2 = 1
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("2") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("２") <> -1 Then
                intNum2 = 2
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("3") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("３") <> -1 Then
                intNum2 = 3
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("4") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("４") <> -1 Then
                intNum2 = 4
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("5") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("５") <> -1 Then
                intNum2 = 5
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("6") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("６") <> -1 Then
                intNum2 = 6
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("7") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("７") <> -1 Then
                intNum2 = 7
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("8") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("８") <> -1 Then
                intNum2 = 8
            ElseIf dv(intNum1)("更新時間").ToString.IndexOf("9") <> -1 Or dv(intNum1)("更新時間").ToString.IndexOf("９") <> -1 Then
                intNum2 = 9
            Else '0～9まで見つからなければ「10」を代入
                intNum2 = 10
            End If

            ' Rows with no digit in their update time are left out of the schedule.
            If intNum2 <> 10 Then
                If CheckBox2.Checked Then

                    ' The test runs before the next entry is added, so a line can pass the limit
                    ' by one entry. With a limit of 20, the first break comes once the buffer is
                    ' longer than 20 characters and the next once it is longer than 40. The length
                    ' covers the whole buffer, including earlier breaks and indents.
                    If strbuff(intNum2).Length > intMojiNum * intCount(intNum2) Then
                        strbuff(intNum2) = strbuff(intNum2) & vbCrLf & "    "
                        intCount(intNum2) = intCount(intNum2) + 1
                    End If
                End If

                If flgJinbo Then
                    ' Reputation and its decorations are added only for a non-null, non-empty
                    ' value. Other members get just their name.
                    If Not IsDBNull(dv(intNum1)("人望")) AndAlso dv(intNum1)("人望") <> "" Then
                        strbuff(intNum2) = strbuff(intNum2) & dv(intNum1)("名前") & TextBox5.Text
                        strbuff(intNum2) = strbuff(intNum2) & dv(intNum1)("人望") & TextBox6.Text
                        strbuff(intNum2) = strbuff(intNum2) & TextBox7.Text
                    Else
                        strbuff(intNum2) = strbuff(intNum2) & dv(intNum1)("名前")
                        strbuff(intNum2) = strbuff(intNum2) & TextBox7.Text
                    End If
                Else
                    strbuff(intNum2) = strbuff(intNum2) & dv(intNum1)("名前")
                    strbuff(intNum2) = strbuff(intNum2) & TextBox7.Text
                End If
            End If
        Next

        '行末の区切り文字を取る


        For intNum1 = 0 To 9
            ' Checks whether the buffer ends with the separator and, if so, removes that one
            ' trailing copy. A line with no members, such as "[3] ", does not end with the
            ' separator and is left as it is.
            If strbuff(intNum1).LastIndexOf(TextBox7.Text) = strbuff(intNum1).Length - TextBox7.TextLength Then
                strbuff(intNum1) = strbuff(intNum1).Substring(0, strbuff(intNum1).Length - TextBox7.TextLength)
            End If
        Next

        If CheckBox1.Checked Then
            strFull = strTitle & vbCrLf
        End If

        ' Each line ends with CRLF, so the text always ends with a line break.
        For intNum1 = 0 To 9
            strFull = strFull & strbuff(intNum1) & vbCrLf
        Next

        TextBox1.Text = strFull

        TextBox1.Focus()

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            TextBox2.Enabled = True
            Label2.Enabled = True
        Else
            TextBox2.Enabled = False
            Label2.Enabled = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            flgJinbo = True
        Else
            flgJinbo = False
        End If
    End Sub

    ''' <summary>
    ''' Changing CheckBox5 only changes the preview. The built schedule follows CheckBox3 through
    ''' flgJinbo.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        sample_image()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        sample_image()
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        sample_image()
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        sample_image()
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        sample_image()
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        sample_image()
    End Sub

    Public Sub sample_image()
        If CheckBox5.Checked Then
            ' The placeholders "m", "name" and "n" stand in for the update digit, a name and a
            ' reputation. Two entries are shown so the separator appears between them.
            sample.Text = TextBox3.Text & "m" & TextBox4.Text & "name" & TextBox5.Text & "n" & TextBox6.Text & TextBox7.Text & "name" & TextBox5.Text & "n" & TextBox6.Text
        Else
            sample.Text = TextBox3.Text & "m" & TextBox4.Text & "name" & TextBox7.Text & "name"
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked Then
            GroupBox1.Enabled = True
            Me.Width = 615
        Else
            GroupBox1.Enabled = False
            Me.Width = 385
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim result As DialogResult
        With SaveFileDialog1
            .AddExtension = True
            .RestoreDirectory = True
            .OverwritePrompt = True
            .Filter = "テキストファイル（*.txt）|*.txt|すべてのファイル（*.*）|*.*"
            ' This is a relative path. RestoreDirectory puts the working directory back after the
            ' dialog closes.
            .InitialDirectory = "userdata"
        End With

        If strTitle = "" Then
            SaveFileDialog1.FileName = "更新表.txt"
        Else
            SaveFileDialog1.FileName = strTitle & ".txt"
        End If

        result = SaveFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            ' Writes the current contents of TextBox1 rather than strFull, so hand edits made
            ' after building are saved.
            saveFile(Path.GetFullPath(SaveFileDialog1.FileName))
        End If
    End Sub

    Public Sub saveFile(ByVal saveFilePath As String)

        ' Overwrites any existing file. Characters that Shift_JIS cannot represent are replaced by
        ' the encoding's default fallback.
        Dim sw As New StreamWriter(saveFilePath, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
        sw.Write(TextBox1.Text)
        sw.Close()

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Adds Ctrl+A select-all to the multiline output box.
        If e.Control AndAlso e.KeyValue = Keys.A Then
            TextBox1.SelectAll()
        End If

    End Sub

End Class
