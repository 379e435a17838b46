Public Class Login
    ''' <summary>
    ''' Plain copy text: a header with the country and the head count, then every listed name
    ''' followed by さん and separated by 、. List_Sort rebuilds it, and CheckBox1 decides whether
    ''' TextBox1 shows it.
    ''' </summary>
    Public strForCopy As String = ""        'ログインメンバーを文字列にしたもの。コピペ用
    ''' <summary>
    ''' Same header as strForCopy, but the names are grouped by the digit bucket that List_Sort
    ''' works out from 更新時間, each name tagged with its bucket number.
    ''' </summary>
    Public strForCopyWithTime As String = ""        'ログインメンバーを文字列にしたもの。コピペ用
    ''' <summary>
    ''' CheckBox1 starts unchecked, so setting it here raises CheckedChanged. TextBox1 briefly shows
    ''' the still-empty timed string until update_list fills it.
    ''' </summary>
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'CheckBox1のステータスを変更することにより更新時間を含んだコピペも自動的に更新される
        CheckBox1.Checked = True
        'CheckBox1とCheckBox2のステータスは現時点で独立しているため、相互に自動に変更されない

        'キャラリストの更新
        '（キャラリストにはon、off、不在の人が全員はいっている）
        Update_ListCountry()
        ' List_Sort treats the entry "全て" as no country filter.
        ComboBox1.DataSource = ListCountryALL
        '全キャラの一覧を出す
        update_list()
    End Sub

    ''' <summary>
    ''' List_Sort reads DS_Login.Tables(0), so it only runs when update_Login left at least one
    ''' table.
    ''' </summary>
    Public Sub update_list()
        '最新情報の再読み込み、ログイン情報の再読み込み
        update_Login()
        If DS_Login.Tables.Count <> 0 Then
            List_Sort()
        Else
            Label1.Text = "現在誰もログインしておりません。"
        End If
    End Sub
    Public Sub update_comboBox()
        '最新情報の再読み込み、キャラリストの再読み込み
        update_chara()
        '国リストの更新
        Call Update_ListCountry()
        ' Clearing the data source first makes the combo rebind, even when the same list object is
        ' assigned again.
        ComboBox1.DataSource = Nothing
        ComboBox1.DataSource = ListCountryALL
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' List_Sort itself reassigns both strings and calls input_Login again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '前に出力したコピペ用文字列をリセット
        strForCopy = ""
        strForCopyWithTime = ""
        input_Login()
        List_Sort()
    End Sub

    ''' <summary>
    ''' Filters the login table by the selected country, binds it to the grid, numbers the rows,
    ''' builds both copy strings, shows one of them, and writes the title with the count.
    ''' </summary>
    Public Sub List_Sort()
        Dim dv As DataView
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim strtitle As String = ""
        ' Bounds 0 to 10 give eleven buckets: digits 0 to 9, plus 10 for times without a digit.
        ' Empty elements concatenate as empty text.
        Dim strForCopy_loginTime(10) As String
        input_Login()
        ' Quotes are doubled so the RowFilter literal stays valid, e.g. O'X becomes 所属国='O''X'.
        ' Rows are sorted by name.
        If ComboBox1.Text <> "全て" Then
            '入力された国名に関して、検索結果の絞り込みをおこなう
            dv = New DataView(DS_Login.Tables(0), "所属国='" & ComboBox1.Text.Replace("'", "''") & "'", "名前 ASC", DataViewRowState.CurrentRows)
            'コピペ用文字列にも国名を入れておく
            strForCopy = ComboBox1.Text & "のon者(" & CStr(dv.Count) & "名)："
            strForCopyWithTime = ComboBox1.Text & "のon者(" & CStr(dv.Count) & "名)："
            '検索結果行数を題名に追加
            strtitle = ComboBox1.Text & "のon者："
        Else
            '検索結果行数を題名に追加
            dv = New DataView(DS_Login.Tables(0), "", "", DataViewRowState.CurrentRows)
            'コピペ用文字列にも国名を入れておく
            strForCopy = "現在のon者(" & CStr(dv.Count) & "名)："
            ' With "全て" there is no filter or sort, so rows keep the table's order.
            strForCopyWithTime = "現在のon者(" & CStr(dv.Count) & "名)："
            '検索結果行数を題名に追加
            strtitle = "現在のon者"
        End If
        'グリッドの中にレコードを入れる
        DataGrid1.DataSource = dv
        '行の先頭にindexを表示する
        DataGrid1.RowHeadersWidth = 50
        DataGrid1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Header cells are not kept by binding or sorting. Row numbers are set here, again in the
        ' loop below, and again in DataGrid1_Sorted.
        For j = 0 To DataGrid1.RowCount - 1
            DataGrid1.Rows(j).HeaderCell.Value = (j + 1).ToString
        Next j
        '幅を調節
        DataGrid1.Columns(2).Width = 80
        ' Columns are addressed by position, so the table needs at least five columns.
        DataGrid1.Columns(3).Width = 80
        DataGrid1.Columns(4).Width = 115

        'コメントの設定
        For i = 0 To dv.Count - 1
            DataGrid1.Rows(i).HeaderCell.Value = (i + 1).ToString
            strForCopy = strForCopy & dv(i)("名前") & "さん"
            If i <> dv.Count - 1 Then strForCopy &= "、"

            'ログインに関して特殊処理
            If (dv(i)("更新時間").ToString.IndexOf("0") <> -1) Or _
               (dv(i)("更新時間").ToString.IndexOf("０") <> -1) Then
                ' Digits are tested from 0 upward in half and full width, so k is the smallest
                ' digit found anywhere in 更新時間, not the leading one: "21" gives 1 and "30" gives
                ' 0.
                k = 0
            ElseIf (dv(i)("更新時間").ToString.IndexOf("1") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("１") <> -1) Then
                k = 1
            ElseIf (dv(i)("更新時間").ToString.IndexOf("2") <> -1) Or _
               (dv(i)("更新時間").ToString.IndexOf("２") <> -1) Then
                k = 2
            ElseIf (dv(i)("更新時間").ToString.IndexOf("3") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("３") <> -1) Then
                k = 3
            ElseIf (dv(i)("更新時間").ToString.IndexOf("4") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("４") <> -1) Then
                k = 4
            ElseIf (dv(i)("更新時間").ToString.IndexOf("5") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("５") <> -1) Then
                k = 5
            ElseIf (dv(i)("更新時間").ToString.IndexOf("6") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("６") <> -1) Then
                k = 6
            ElseIf (dv(i)("更新時間").ToString.IndexOf("7") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("７") <> -1) Then
                k = 7
            ElseIf (dv(i)("更新時間").ToString.IndexOf("8") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("８") <> -1) Then
                k = 8
            ElseIf (dv(i)("更新時間").ToString.IndexOf("9") <> -1) Or _
              (dv(i)("更新時間").ToString.IndexOf("９") <> -1) Then
                k = 9
            Else
                '9を超えたら、時間が分からない奴は、9と所要時間の間という扱い
                k = 10
            End If
            ' Bucket 10 names get no suffix. Others get the digit, e.g. a name with "3" adds
            ' "名前さん(3)、".
            If k = 10 Then
                strForCopy_loginTime(k) = strForCopy_loginTime(k) & dv(i)("名前") & "さん、"
            Else
                strForCopy_loginTime(k) = strForCopy_loginTime(k) & dv(i)("名前") & "さん(" & k & ")、"
            End If

        Next i

        ' Buckets are joined in ascending order with no-digit names last. Within a bucket, names
        ' keep the view's order.
        For i = 0 To 10
            strForCopyWithTime &= strForCopy_loginTime(i)
        Next i
        ' Strips the 、 left after the last name. With no rows, the header's ： stays.
        strForCopyWithTime = strForCopyWithTime.TrimEnd("、"c)

        If CheckBox1.Checked = True Then
            TextBox1.Text = strForCopyWithTime
        Else
            TextBox1.Text = strForCopy
        End If
        ' Gives e.g. "現在のon者5名" or "国名のon者：5名".
        strtitle &= CStr(dv.Count) & "名"
        Label1.Text = strtitle
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '一応更新していることを知らせるため
        Label1.Text = "現在最新情報取得中"

        ' The combo refreshes first, so update_list filters by the country text after the reload.
        update_comboBox()
        update_list()
        MessageBox.Show("更新しました。")
    End Sub


    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Handles MouseUp so a click that placed the caret still ends with the whole line selected,
    ''' ready to copy.
    ''' </summary>
    Private Sub TextBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseUp
        TextBox1.SelectAll()
    End Sub


    ''' <summary>
    ''' Only swaps between strings List_Sort already built. Nothing is recomputed.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        'その時の状態に応じコピーしやすいようテキストを切り替える
        If CheckBox1.Checked = True Then
            TextBox1.Text = strForCopyWithTime
        Else
            TextBox1.Text = strForCopy
        End If

    End Sub
    ''' <summary>
    ''' Renumbers rows 1..n after a column-header sort. The copy strings keep their earlier order.
    ''' </summary>
    Private Sub DataGrid1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Sorted
        Dim i As Short

        '行の先頭にindexを表示する
        For i = 0 To DataGrid1.RowCount - 1
            DataGrid1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next i
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            ' TopMost keeps the window above other, non-topmost windows while CheckBox2 is
            ' checked.
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub
End Class
