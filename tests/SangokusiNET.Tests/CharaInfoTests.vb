''' <summary>更新時間入力 (the CharaInfo form) and 更新時間リセット.</summary>
Public Class CharaInfoTests

    ''' <summary>
    ''' Types into the grid's current cell as a user does, and moves on to the next column of the row
    ''' (Tab) or, after the last value, ends the edit (Enter).
    ''' </summary>
    Private Shared Sub TypeInRow(ByVal grid As DataGridView, ByVal ParamArray values As String())
        Dim row As Integer = grid.CurrentCell.RowIndex
        For i As Integer = 0 To values.Length - 1
            grid.CurrentCell = grid.Rows(row).Cells(i)
            grid.BeginEdit(True)
            grid.EditingControl.Text = values(i)
        Next
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub TypedRowIsSavedAtOnceAndTime1ShowsIt()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As CharaInfo = env.Open(Of CharaInfo)()
            frm.DataGrid1.CurrentCell = frm.DataGrid1.Rows(frm.DataGrid1.NewRowIndex).Cells(0)
            TypeInRow(frm.DataGrid1, "許褚", "25")

            Dim saved As DataTable = XMLFuncs.XMLtoDS(PATH_CharaInfo, "").Tables(0)
            Dim index As Integer = Array.IndexOf(TestEnv.Cells(saved, "名前"), "許褚")
            Assert.Equal("25", saved.Rows(index)("更新時間"))

            Dim time1 As Time1 = env.Open(Of Time1)()
            Dim shown As DataView = CType(time1.DataGrid1.DataSource, DataView)
            Assert.Equal("25", shown(Array.IndexOf(TestEnv.Cells(shown, "名前"), "許褚"))("更新時間"))
        End Using
    End Sub

    ''' <summary>更新時間リセット's Yes branch leaves the one empty row, and CharaInfo shows only it.</summary>
    <Fact>
    Public Sub ResetLeavesTheOneEmptyRow()
        Using env As New TestEnv
            env.StartMain()
            DS_CharaInfo.Tables(0).Rows.Add("曹操", "15", "", "")
            save_charaInfo()

            File.Delete(PATH_CharaInfo)
            SanFuncs.makeCharaInfo()

            Dim frm As CharaInfo = env.Open(Of CharaInfo)()
            Dim shown As DataTable = CType(frm.DataGrid1.DataSource, DataTable)
            Assert.Equal({""}, TestEnv.Cells(shown, "名前"))
            Assert.Equal({""}, TestEnv.Cells(XMLFuncs.XMLtoDS(PATH_CharaInfo, "").Tables(0), "更新時間"))
        End Using
    End Sub
End Class
