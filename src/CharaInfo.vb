''' <summary>
''' Lets the user enter update times, reputation and notes by name. The grid edits DS_CharaInfo
''' directly, and every committed change is saved to PATH_CharaInfo at once; input_chara and
''' input_Login merge the rows into Time1, Time2 and Login by name.
''' </summary>
Public Class CharaInfo

    Private Sub CharaInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Load_charaInfo()
        DataGrid1.DataSource = DS_CharaInfo.Tables(0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ending the current edit first puts a new row into the table, so it is saved with the rest.
    ''' </summary>
    Private Sub DataGrid1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellValueChanged
        Me.BindingContext(DataGrid1.DataSource).EndCurrentEdit()
        Call save_charaInfo()
    End Sub
End Class
