Imports System.Xml

''' <summary>
''' Lets the user choose the game server. OK writes the name into AppINI/Server of the INI, where
''' select_Server reads it at every start, and sets ServerURL at once; the data itself is refreshed
''' by 全て更新.
''' </summary>
Public Class Server
    Private ReadOnly doc As New XmlDocument()

    Private Sub Server_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        doc.Load(PATH_SanNetINI)
        ComboBox1.SelectedItem = doc.SelectSingleNode("/SanNetINI/AppINI/Server").InnerText
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        doc.SelectSingleNode("/SanNetINI/AppINI/Server").InnerText = ComboBox1.Text
        doc.Save(PATH_SanNetINI)
        select_Server()
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
