Imports System.Xml

''' <summary>Start, the four update buttons' work and 終了, through Main as the program opens it.</summary>
Public Class MainTests

    ''' <summary>
    ''' Reads the server name that the program keeps in the INI under AppINI.
    ''' </summary>
    Private Shared Function IniServer() As String
        Dim ini As New XmlDocument
        ini.Load(PATH_SanNetINI)
        Return ini.SelectSingleNode("/SanNetINI/AppINI/Server").InnerText
    End Function

    <Fact>
    Public Sub StartMakesFoldersFilesAndReadsThePages()
        Using env As New TestEnv
            env.StartMain()
            ' A first start in an empty folder creates these three folders.
            For Each dir As String In {"data", "dl", "userdata"}
                Assert.True(Directory.Exists(dir), dir)
            Next
            ' The INI written by a first start names Turbo1 and has a DesignINI section.
            Assert.Equal("Turbo1", IniServer())
            Dim ini As New XmlDocument
            ini.Load(PATH_SanNetINI)
            Assert.NotNull(ini.SelectSingleNode("/SanNetINI/DesignINI"))
            Assert.True(File.Exists(PATH_CharaInfo))
            ' 無所属国 comes last, and each character's 所属国 is the ranking-page section it stands
            ' under.
            Assert.Equal({"魏", "呉", "無所属国"}, TestEnv.Cells(DS_country.Tables(0), "国名"))
            Assert.Equal({"曹操", "夏侯惇", "許褚", "孫権", "周瑜", "張三", "李四"}, TestEnv.Cells(DS_Chara.Tables(0), "名前"))
            Assert.Equal({"魏", "魏", "魏", "呉", "呉", "無所属国", "無所属国"}, TestEnv.Cells(DS_Chara.Tables(0), "所属国"))
            ' Only the players the sample index.cgi lists as logged in, in page order.
            Assert.Equal({"曹操", "許褚", "周瑜", "張三"}, TestEnv.Cells(DS_Login.Tables(0), "名前"))
        End Using
    End Sub

    <Fact>
    Public Sub SecondStartKeepsServerDataAndUpdateTimes()
        Using env As New TestEnv
            env.StartMain()
            ' Between the two starts the INI is set to Normal1, the first CharaInfo row gets a
            ' time of 15, and ranking.cgi is replaced.
            Dim ini As New XmlDocument
            ini.Load(PATH_SanNetINI)
            ini.SelectSingleNode("/SanNetINI/AppINI/Server").InnerText = "Normal1"
            ini.Save(PATH_SanNetINI)
            DS_CharaInfo.Tables(0).Rows(0)("名前") = "曹操"
            DS_CharaInfo.Tables(0).Rows(0)("更新時間") = "15"
            save_charaInfo()
            env.WritePage("ranking.cgi", TestEnv.RankingPage("蜀=劉備(1)", "無所属国=王五 "))

            env.StartMain()

            Assert.Equal("Normal1", IniServer())
            Assert.Equal(Normal1, ServerURL)
            ' Countries and the 7 characters are unchanged although ranking.cgi now lists 蜀 and
            ' 王五, so a second start keeps the saved data rather than reading the page again.
            Assert.Equal({"魏", "呉", "無所属国"}, TestEnv.Cells(DS_country.Tables(0), "国名"))
            Assert.Equal(7, DS_Chara.Tables(0).Rows.Count)
            ' The saved CharaInfo comes back as its one row, with the time 15 kept.
            Assert.Equal({"15"}, TestEnv.Cells(DS_CharaInfo.Tables(0), "更新時間"))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateAllReadsTheChangedPages()
        Using env As New TestEnv
            Dim main As Main = env.StartMain()
            env.WritePage("ranking.cgi", TestEnv.RankingPage("蜀=劉備(1) 関羽(22) 張飛(3)", "魏=曹丕(5)", "無所属国=王五 "))
            env.WritePage("index.cgi", TestEnv.LoginPage("蜀=関羽", "国=王五"))

            ' FullInit reads both changed pages at once; the loop checks the DataSets in memory
            ' and then the XML files they were saved to.
            main.FullInit()

            For Each saved As Boolean In {False, True}
                Dim country As DataTable = If(saved, XMLFuncs.XMLtoDS(PATH_country, ""), DS_country).Tables(0)
                Dim chara As DataTable = If(saved, XMLFuncs.XMLtoDS(PATH_Chara, ""), DS_Chara).Tables(0)
                Dim login As DataTable = If(saved, XMLFuncs.XMLtoDS(PATH_Login, ""), DS_Login).Tables(0)
                Assert.Equal({"蜀", "魏", "無所属国"}, TestEnv.Cells(country, "国名"))
                Assert.Equal({"劉備", "関羽", "張飛", "曹丕", "王五"}, TestEnv.Cells(chara, "名前"))
                Assert.Equal({"蜀", "蜀", "蜀", "魏", "無所属国"}, TestEnv.Cells(chara, "所属国"))
                ' LoginPage's "国" entry stands for no country, and it is stored as 無所属国.
                Assert.Equal({"関羽", "王五"}, TestEnv.Cells(login, "名前"))
                Assert.Equal({"蜀", "無所属国"}, TestEnv.Cells(login, "所属国"))
            Next
        End Using
    End Sub

    ''' <summary>国情報更新 and 所属国情報更新 read the ranking page alone; ログイン状況更新 the login page alone.</summary>
    <Fact>
    Public Sub EachUpdateButtonReadsOnlyItsOwnPage()
        Using env As New TestEnv
            env.StartMain()
            env.WritePage("ranking.cgi", TestEnv.RankingPage("蜀=劉備(1)", "無所属国=王五 "))
            env.WritePage("index.cgi", TestEnv.LoginPage("蜀=劉備"))

            ' update_chara reads ranking.cgi only; Load_Login merely reloads the saved login data,
            ' which still lists the sample players.
            update_chara()
            Load_Login()
            Assert.Equal({"蜀", "無所属国"}, TestEnv.Cells(DS_country.Tables(0), "国名"))
            Assert.Equal({"曹操", "許褚", "周瑜", "張三"}, TestEnv.Cells(DS_Login.Tables(0), "名前"))

            ' The ranking page changes again before update_Login, and Load_chara then shows the
            ' characters saved by the earlier update_chara, with no 司馬炎, so update_Login never
            ' read ranking.cgi.
            env.WritePage("ranking.cgi", TestEnv.RankingPage("晋=司馬炎(1)", "無所属国=王五 "))
            update_Login()
            Load_chara()
            Assert.Equal({"劉備"}, TestEnv.Cells(DS_Login.Tables(0), "名前"))
            Assert.Equal({"劉備", "王五"}, TestEnv.Cells(DS_Chara.Tables(0), "名前"))
        End Using
    End Sub

    ''' <summary>
    ''' The ranking page's 無所属国 section ends the reading; a country after it is not read.
    ''' </summary>
    <Fact>
    Public Sub RankingReadingStopsAtTheSectionWithNoCountry()
        Using env As New TestEnv
            env.StartMain()
            env.WritePage("ranking.cgi", TestEnv.RankingPage("蜀=劉備(1)", "無所属国=王五 ", "晋=司馬炎(1)"))
            update_chara()
            ' 晋 comes after 無所属国 on the page, so it appears in neither table.
            Assert.Equal({"蜀", "無所属国"}, TestEnv.Cells(DS_country.Tables(0), "国名"))
            Assert.Equal({"劉備", "王五"}, TestEnv.Cells(DS_Chara.Tables(0), "名前"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgramAndRemovesDl()
        Using env As New TestEnv
            ' app.Run blocks until the program ends, so a timer clicks 終了 on Main once the message
            ' loop is running; it stops itself first so that it clicks only once.
            Dim closer As New Timer
            closer.Interval = 200
            AddHandler closer.Tick, Sub()
                                        For Each frm As Form In Application.OpenForms
                                            If TypeOf frm Is Main Then
                                                closer.Stop()
                                                CType(frm, Main).btnExit.PerformClick()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            Dim app As New Global.SangokusiNET.My.MyApplication
            app.Run(New String() {})
            ' Exiting keeps the saved data files but removes the dl folder.
            Assert.True(File.Exists(PATH_Chara))
            Assert.False(Directory.Exists("dl"))
        End Using
    End Sub
End Class
