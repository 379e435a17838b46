Imports System.Xml

''' <summary>サーバー変更: the Server dialog.</summary>
Public Class ServerTests

    ''' <summary>
    ''' Same INI read as in MainTests: the server name under AppINI.
    ''' </summary>
    Private Shared Function IniServer() As String
        Dim ini As New XmlDocument
        ini.Load(PATH_SanNetINI)
        Return ini.SelectSingleNode("/SanNetINI/AppINI/Server").InnerText
    End Function

    <Fact>
    Public Sub OkSavesTheChoiceAndTheNextUpdateAsksThatServer()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Server = env.Open(Of Server)()
            ' The box starts on the INI value, Turbo1, written by the first start.
            Assert.Equal("Turbo1", frm.ComboBox1.Text)
            frm.ComboBox1.SelectedItem = "Normal1"
            frm.btnOK.PerformClick()

            Assert.Equal("Normal1", IniServer())
            ' ServerURL follows at once, without a restart.
            Assert.Equal(Normal1, ServerURL)
            Dim log As New StringWriter
            Dim console As TextWriter = System.Console.Out
            System.Console.SetOut(log)
            Try
                update_chara()
            Finally
                System.Console.SetOut(console)
            End Try
            ' The space after ranking.cgi marks the end of the request target before the HTTP
            ' version.
            Assert.Contains("GET " & Normal1 & "ranking.cgi ", log.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub CloseLeavesTheIniAsItWas()
        Using env As New TestEnv
            env.StartMain()
            Dim before As String = File.ReadAllText(PATH_SanNetINI)
            Dim frm As Server = env.Open(Of Server)()
            frm.ComboBox1.SelectedItem = "Normal2"
            ' btnExit closes without saving, so the INI bytes and ServerURL stay as they were.
            frm.btnExit.PerformClick()
            Assert.Equal(before, File.ReadAllText(PATH_SanNetINI))
            Assert.Equal(Turbo1, ServerURL)
        End Using
    End Sub
End Class
