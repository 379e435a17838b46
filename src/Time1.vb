Imports System.Windows.Forms

''' <summary>
''' Shows the characters of the country picked in ComboBox1, or of every country for "全て", in an
''' editable grid, and builds two ready-to-paste name lists from them. Load fills the combo from
''' ListCountryALL and runs List_Sort only when DS_Chara holds a table. The search and refresh
''' buttons rerun List_Sort, and refresh first rebuilds the character data and the country list. The
''' form depends on DS_Chara, ListCountryALL and routines declared outside this class, and every
''' grid edit is handed to output_chara and save_charaInfo.
''' </summary>
Public Class Time1

    ''' <summary>
    ''' Both strings are rebuilt on each List_Sort run; CheckBox1 decides which one TextBox1 shows.
    ''' </summary>
    Public strForCopy As String = ""
    Public strForCopyWithTime As String = ""

    Private Sub Time1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = True

        ' The country list is rebuilt before it is bound below, so the combo starts from current
        ' data.
        Call Update_ListCountry() '何故またここで？？？

        'コンボボックスに国名を入れる()
        ComboBox1.DataSource = ListCountryALL

        Call update_list()
    End Sub

    Public Sub update_list()
        'データが存在するかで場合分け
        If DS_Chara.Tables.Count <> 0 Then
            ' List_Sort reads DS_Chara.Tables(0), so it is only reached when at least one table
            ' exists.
            Call List_Sort()
        Else
            Label1.Text = "データが存在しません。"
        End If

    End Sub
    Public Sub update_comboBox()
        Call update_chara()
        Call Update_ListCountry()

        ' Clearing DataSource first makes the combo rebind even if ListCountryALL is the same list
        ' object as before.
        ComboBox1.DataSource = Nothing
        'コンボボックスに国名を入れる()
        ComboBox1.DataSource = ListCountryALL
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        strForCopy = ""
        strForCopyWithTime = ""
        Call input_chara()
        Call List_Sort()
    End Sub

#Region "List_Sort"
    Public Sub List_Sort()
        Dim c, i, y As Short
        Dim strForLabel As String = ""

        'x10　時間のX
        Dim time_x(10) As String

        Call input_chara()


        Dim DV_chara As DataView

        If ComboBox1.Text <> "全て" Then
            ' The RowFilter literal doubles single quotes, so a name such as O'X becomes 'O''X';
            ' matching rows are sorted by 名前.
            DV_chara = New DataView(DS_Chara.Tables(0), _
                 "所属国='" & ComboBox1.Text.Replace("'", "''") & "'", "名前 ASC", _
                 DataViewRowState.CurrentRows)
            strForCopy = ComboBox1.Text & "の武将(" & DV_chara.Count & "名)："
            strForCopyWithTime = ComboBox1.Text & "の武将(" & DV_chara.Count & "名)："
            strForLabel = ComboBox1.Text & "の所属武将数："

        Else
            ' With "全て" there is no filter and no sort, so rows keep table order.
            DV_chara = New DataView(DS_Chara.Tables(0), _
                 "", "", DataViewRowState.CurrentRows)
            strForCopy = ComboBox1.Text & "の武将(" & DV_chara.Count & "名)："
            strForCopyWithTime = ComboBox1.Text & "の武将(" & DV_chara.Count & "名)："
            strForLabel = "三国志NET武将数："
        End If
        DataGrid1.DataSource = DV_chara

        ' Only the columns from index 2 on can be edited, and only those edits reach
        ' CellValueChanged.
        DataGrid1.Columns(0).ReadOnly = True
        DataGrid1.Columns(1).ReadOnly = True

        DataGrid1.RowHeadersWidth = 50
        DataGrid1.RowHeadersDefaultCellStyle.Alignment = _
        DataGridViewContentAlignment.MiddleLeft

        ' Row headers show a 1-based position, because the grid has no row number column.
        For y = 0 To DataGrid1.RowCount - 1 Step 1
            DataGrid1.Rows(y).HeaderCell.Value = (y + 1).ToString
        Next

        DataGrid1.Columns(2).Width = 80
        DataGrid1.Columns(3).Width = 80
        DataGrid1.Columns(4).Width = 115


        'x10　時間のX
        For i = 0 To DV_chara.Count - 1 Step 1

            DataGrid1.Rows(i).HeaderCell.Value = (i + 1).ToString

            strForCopy = strForCopy & DV_chara.Item(i).Item("名前") & "さん"
            If (i <> DV_chara.Count - 1) Then strForCopy += "、"

            ' The bucket is the lowest digit found anywhere in 更新時間, not the first one, and half-
            ' and full-width digits count alike. So "15" goes to bucket 1, "20" to bucket 0 and
            ' "５分" to bucket 5. A value with no digit goes to bucket 10 and gets no "(c)" suffix.
            If DV_chara.Item(i).Item("更新時間").ToString.IndexOf("0") <> -1 Or _
                DV_chara.Item(i).Item("更新時間").ToString.IndexOf("０") <> -1 Then
                c = 0

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("1") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("１") <> -1 Then
                c = 1

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("2") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("２") <> -1 Then
                c = 2

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("3") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("３") <> -1 Then
                c = 3

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("4") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("４") <> -1 Then
                c = 4

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("5") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("５") <> -1 Then
                c = 5

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("6") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("６") <> -1 Then
                c = 6

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("7") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("７") <> -1 Then
                c = 7

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("8") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("８") <> -1 Then
                c = 8

            ElseIf DV_chara.Item(i).Item("更新時間").ToString.IndexOf("9") <> -1 Or _
                    DV_chara.Item(i).Item("更新時間").ToString.IndexOf("９") <> -1 Then
                c = 9
            Else
                c = 10
            End If

            If c = 10 Then

                time_x(c) = time_x(c) & DV_chara.Item(i).Item("名前") & "さん、"

            Else
                time_x(c) = time_x(c) & DV_chara.Item(i).Item("名前") & "さん(" & c & ")、"

            End If
        Next i


        ' Buckets are joined in order 0 to 10, so the timed list is grouped by digit, while
        ' strForCopy keeps name order; empty buckets add nothing.
        For i = 0 To 10 Step 1
            strForCopyWithTime += time_x(i)
        Next i

        ' Every timed entry ends in "、", so the trailing ones are trimmed. With no rows, the
        ' header ends in "：" and is left as it is.
        Me.strForCopyWithTime = strForCopyWithTime.TrimEnd("、"c)


        If CheckBox1.Checked = True Then
            TextBox1.Text = strForCopyWithTime
        Else
            TextBox1.Text = strForCopy
        End If


        strForLabel += DV_chara.Count & "名"
        Label1.Text = strForLabel

    End Sub
#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Label1.Text = "現在最新情報取得中"

        ' update_comboBox already runs update_chara, so the data is rebuilt twice before List_Sort
        ' redraws the grid.
        Call update_comboBox()
        Call update_chara()

        Call List_Sort()
        MessageBox.Show("更新しました。")

    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        TextBox1.SelectAll()

    End Sub

    ''' <summary>
    ''' MouseUp selects the text again after a click has placed the caret and cleared the selection
    ''' made on Enter.
    ''' </summary>
    Private Sub TextBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseUp
        TextBox1.SelectAll()

    End Sub


    ''' <summary>
    ''' Every committed cell change is passed on and saved at once, with no separate save step.
    ''' </summary>
    Private Sub DataGrid1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellValueChanged
        output_chara()
        Call save_charaInfo()

    End Sub

    ''' <summary>
    ''' After a column sort the rows are reordered, so the headers are rewritten to read 1..N in
    ''' display order.
    ''' </summary>
    Private Sub DataGrid1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Sorted

        Dim y As Short
        For y = 0 To DataGrid1.RowCount - 1 Step 1
            DataGrid1.Rows(y).HeaderCell.Value = (y + 1).ToString
        Next
    End Sub


    Private Sub CheckBox2_CheckedChanged( _
        ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub
End Class
