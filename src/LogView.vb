''' <summary>
''' Downloads map.cgi through update_map on every opening and shows the two logs it writes: the map
''' log (data/Log_chara.txt) and the history (data/Log_country.txt), both Shift_JIS.
''' </summary>
Public Class LogView

    Private Sub LogView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call update_map()
        TextBox1.Text = ReadLog("data/Log_chara.txt")
        TextBox2.Text = ReadLog("data/Log_country.txt")
    End Sub

    ''' <summary>
    ''' A log that was never written, because map.cgi could not be fetched, shows as empty.
    ''' </summary>
    Private Function ReadLog(ByVal path As String) As String
        If Not IO.File.Exists(path) Then Return ""
        Return IO.File.ReadAllText(path, System.Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
