Option Explicit On

Imports System.Xml

''' <summary>
''' Startup, downloading, HTML parsing and XML saving all work on the module-level flags and on the
''' shared DS_ datasets and lists. Each call replaces or edits state that the forms read afterwards.
''' Data moves from a downloaded text file in dl, to a DataTable, to an XML file, and back into a
''' DataSet when it is reloaded.
''' </summary>
Module SanFuncs
    Public Const DEBUGFLAG = False

    ''' <summary>
    ''' Gates every update_ routine: when False they return at once and leave datasets and files
    ''' untouched.
    ''' </summary>
    Public OnlineMode As Boolean = True
    ''' <summary>
    ''' When True, update_map deletes data\Log_chara.txt first, so the log holds only the latest map
    ''' page; when False, new lines are appended to the old log.
    ''' </summary>
    Public owChara_flag As Boolean = True
    ''' <summary>
    ''' Makes the same fresh-or-append choice for data\Log_country.txt.
    ''' </summary>
    Public owCountry_flag As Boolean = True

    ''' <summary>
    ''' Base address that the update routines put in front of index.cgi, ranking.cgi and map.cgi;
    ''' only select_Server sets it.
    ''' </summary>
    Public ServerURL As String = ""

#Region "初期化"
    ''' <summary>
    ''' The order of calls matters. Folders must exist before any file is written. The INI and its
    ''' AppINI/Server element must exist before select_Server reads them. OnlineMode is set before
    ''' firstCheck may download. The Load_ calls come last, so they read files that firstCheck has
    ''' just created if any were missing.
    ''' </summary>
    Public Sub SanInitialize()
        '必要ディレクトリ作成 -------------------------
        makeDirectory()                             'ディレクトリを検査

        '初期化ファイル作成 更新 読込 -----------------
        CheckINI()
        CheckAppINI()
        LoadINI()

        '初期セットアップ -----------------------------
        select_Server()                             'サーバー選択
        select_Online()                             '接続時のフラグ検査
        firstCheck()                                '最初に必要なファイル検査


        '起動時必要データ読込 -------------------------
        Load_Country()                              '国読み込み
        Load_Login()                                'ログオン中の武将読み込み
        Load_chara()                                'ランキングデータ読み込み
        Load_charaInfo()                            '追加データ読み込み
    End Sub
    Public Sub select_Server()
        Dim data As String

        ' SanNet初期化ファイルを開く
        Dim doc As New XmlDocument()
        ' Throws if the INI is missing or not well-formed XML; CheckINI, run earlier in
        ' SanInitialize, creates it when absent.
        doc.Load(PATH_SanNetINI)

        ' アプリケーション初期化の節を読み込む
        Dim parentNode As XmlNode = doc.SelectSingleNode("/SanNetINI/AppINI/Server")
        ' parentNode is Nothing, and this line throws, when there is no Server element;
        ' CheckAppINI adds one with the value Turbo1.
        data = parentNode.InnerText

        ' Matching is exact and case-sensitive; any other text leaves ServerURL at its previous
        ' value.
        Select Case data
            Case "Turbo1"
                ServerURL = Turbo1
            Case "Turbo2"
                ServerURL = Turbo2
            Case "Turbo3"
                ServerURL = Turbo3
            Case "Normal1"
                ServerURL = Normal1
            Case "Normal2"
                ServerURL = Normal2
            Case "Normal3"
                ServerURL = Normal3
        End Select

    End Sub
    Public Sub select_Online()
        OnlineMode = True
    End Sub
    ''' <summary>
    ''' Each missing file is rebuilt on its own. update_chara writes both the country file and the
    ''' ranking file, so a missing country file also causes a ranking download, and if both are
    ''' missing the download runs twice. When offline the update routines do nothing, the files stay
    ''' missing, and the later Load_ calls skip them.
    ''' </summary>
    Public Sub firstCheck()
        '初期化ファイル存在 ------------------------------------
        If Not (IO.File.Exists(PATH_SanNetINI) = True) Then		'存在しない
            makeINI()		                                    '新規に作成
        End If

        '国ファイル　-------------------------------------------
        If Not (IO.File.Exists(PATH_country) = True) Then		'存在しない
            update_chara()		                                '新規に作成
        End If

        'ランキングデータファイル -------------------------------
        If Not (IO.File.Exists(PATH_Chara) = True) Then		    '存在しない
            update_chara()		                                '新規に作成
        End If

        '登録ログオン中武将ファイル -------------------------------
        If Not (IO.File.Exists(PATH_Login) = True) Then		    '存在しない
            update_Login()		                                '新規に作成
        End If

        '武将詳細データファイル -----------------------------------
        If Not (IO.File.Exists(PATH_CharaInfo) = True) Then		'存在しない
            ' makeCharaInfo needs no network, so this file is created even when offline.
            makeCharaInfo()                                     '新規に作成
        End If

        '見た目覚え書きの初期化ファイル ----------------------------
        If Not (IO.File.Exists("userdata/DesignINI.xml") = True) Then		'存在しない
            makeDesignINI()                                     '新規に作成
        End If
    End Sub
    Public Sub Termination()

    End Sub

    ''' <summary>
    ''' The paths are relative, so the folders are created under the process's current working
    ''' directory.
    ''' </summary>
    Public Sub makeDirectory()
        Dim dir As String

        dir = "data"
        If Not (IO.Directory.Exists(dir) = True) Then	'存在しない
            IO.Directory.CreateDirectory(dir)
        End If

        dir = "dl"
        If Not (IO.Directory.Exists(dir) = True) Then	'存在しない
            IO.Directory.CreateDirectory(dir)
        End If

        dir = "userdata"
        If Not (IO.Directory.Exists(dir) = True) Then	'存在しない
            IO.Directory.CreateDirectory(dir)
        End If
    End Sub
#End Region

#Region "INI"
    Public Sub makeINI()
        ' MakeXML receives the root name SanNetINI, which is where the /SanNetINI/... XPath
        ' queries in this module start.
        XMLFuncs.MakeXML(PATH_SanNetINI, "SanNetINI")
    End Sub
    ''' <summary>
    ''' INIがSanNetのファイルか？
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckINI()
        '初期化ファイル存在 ------------------------------------
        If Not (IO.File.Exists(PATH_SanNetINI) = True) Then		'存在しない
            makeINI()		                                    '新規に作成
        End If

        ' The existence check above means a file is always there to load; a malformed file still
        ' throws here.
        Dim doc As New XmlDocument()
        Dim parentElem As XmlElement
        doc.Load(PATH_SanNetINI)
        parentElem = doc.DocumentElement

        ' GetElementsByTagName searches all descendants, not only direct children, so an AppINI
        ' nested deeper also counts as present. New sections are appended directly under the root,
        ' which is where the /SanNetINI/AppINI path looks for them.
        If (parentElem.GetElementsByTagName("AppINI").Count = 0) Then
            Dim newElem As XmlElement
            newElem = doc.CreateElement("AppINI")
            parentElem.AppendChild(newElem)
        End If

        If (parentElem.GetElementsByTagName("DesignINI").Count = 0) Then
            Dim newElem As XmlElement
            newElem = doc.CreateElement("DesignINI")
            parentElem.AppendChild(newElem)
        End If

        ' The file is saved on every start, even when nothing was added.
        doc.Save(PATH_SanNetINI)
    End Sub
    Public Sub CheckAppINI()
        Dim doc As New XmlDocument()
        Dim parentNodes As XmlNodeList

        doc.Load(PATH_SanNetINI)

        ' Item(0) below requires at least one AppINI directly under SanNetINI, which CheckINI
        ' guarantees. If there are several, only the first is checked and extended.
        parentNodes = doc.SelectNodes("/SanNetINI/AppINI")

        ' Only missing elements are added. Existing values, even empty ones, are kept, so a saved
        ' server choice survives every start.
        If parentNodes.Item(0).SelectSingleNode("Server") Is Nothing Then
            Dim newElem As XmlElement = doc.CreateElement("Server")
            Dim newText As XmlText = doc.CreateTextNode("Turbo1")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("Country") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("Country")
            Dim newText As XmlText = doc.CreateTextNode("All")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        doc.Save(PATH_SanNetINI)
    End Sub
    ''' <summary>
    ''' Fills in missing display defaults in the DesignINI section of the INI file, in the same way
    ''' as CheckAppINI. This section is separate from userdata\DesignINI.xml, which makeDesignINI
    ''' and save_DesignINI write from DS_Design.
    ''' </summary>
    Public Sub CheckDesignINI()

        Dim doc As New XmlDocument()
        Dim parentNodes As XmlNodeList

        doc.Load(PATH_SanNetINI)

        parentNodes = doc.SelectNodes("/SanNetINI/DesignINI")

        If (parentNodes.Item(0).SelectSingleNode("時間前文字") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("時間前文字")
            Dim newText As XmlText = doc.CreateTextNode("")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("時間後文字") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("時間後文字")
            Dim newText As XmlText = doc.CreateTextNode("分:")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("人望前文字") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("人望前文字")
            Dim newText As XmlText = doc.CreateTextNode("(")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("人望後文字") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("人望後文字")
            Dim newText As XmlText = doc.CreateTextNode(")")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("区切り文字") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("区切り文字")
            Dim newText As XmlText = doc.CreateTextNode("、")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("タイトル") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("タイトル")
            Dim newText As XmlText = doc.CreateTextNode("○")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("人望") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("人望")
            Dim newText As XmlText = doc.CreateTextNode("○")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        If (parentNodes.Item(0).SelectSingleNode("文字数制限") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("文字数制限")
            Dim newText As XmlText = doc.CreateTextNode("○")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        ' Every setting is stored as text, including this count of 40.
        If (parentNodes.Item(0).SelectSingleNode("文字数") Is Nothing) Then
            Dim newElem As XmlElement = doc.CreateElement("文字数")
            Dim newText As XmlText = doc.CreateTextNode("40")
            newElem.AppendChild(newText)
            parentNodes.Item(0).AppendChild(newElem)
        End If

        doc.Save(PATH_SanNetINI)

    End Sub
    Public Sub LoadINI()

    End Sub
#End Region

#Region "初期設定ファイル生成"
    ''' <summary>
    ''' Does nothing when the file already exists, so DS_CharaInfo keeps whatever it held. Otherwise
    ''' it replaces all tables of DS_CharaInfo with one charaInfo table. Its column names must match
    ''' those read by input_Login and input_chara and written by output_chara.
    ''' </summary>
    Public Sub makeCharaInfo()
        Dim dt As DataTable
        Dim dr As DataRow

        If Not (IO.File.Exists(PATH_CharaInfo) = True) Then		'存在しない
            DS_CharaInfo.Tables.Clear()
            dt = DS_CharaInfo.Tables.Add("charaInfo")
            With dt.Columns
                .Add("名前", Type.GetType("System.String"))
                .Add("更新時間", Type.GetType("System.String"))
                .Add("人望", Type.GetType("System.String"))
                .Add("メモ欄", Type.GetType("System.String"))
            End With

            ' Seeds one row in which all four fields are empty strings.
            dr = dt.NewRow()
            dr("名前") = ""
            dr("更新時間") = ""
            dr("人望") = ""
            dr("メモ欄") = ""
            dt.Rows.Add(dr)

            XMLFuncs.DStoXML(DS_CharaInfo, PATH_CharaInfo, "")
        End If
    End Sub
    Public Sub makeDesignINI()
        Dim dt As DataTable
        Dim dr As DataRow

        ' Only writes defaults when the file is missing; save_DesignINI later overwrites it with
        ' the current DS_Design.
        If Not (IO.File.Exists("userdata/DesignINI.xml") = True) Then		'存在しない
            DS_Design.Tables.Clear()
            dt = DS_Design.Tables.Add("Design")
            With dt.Columns
                .Add("時間前文字", Type.GetType("System.String"))
                .Add("時間後文字", Type.GetType("System.String"))
                .Add("人望前文字", Type.GetType("System.String"))
                .Add("人望後文字", Type.GetType("System.String"))
                .Add("区切り文字", Type.GetType("System.String"))
                .Add("タイトル", Type.GetType("System.String"))
                .Add("人望", Type.GetType("System.String"))
                .Add("文字数制限", Type.GetType("System.String"))
                .Add("文字数", Type.GetType("System.String"))
            End With

            dr = dt.NewRow()
            dr("時間前文字") = ""
            dr("時間後文字") = "分:"
            dr("人望前文字") = "("
            dr("人望後文字") = ")"
            dr("区切り文字") = "、"
            dr("タイトル") = "○"
            dr("人望") = "×"
            dr("文字数制限") = "○"
            dr("文字数") = "40"
            dt.Rows.Add(dr)

            XMLFuncs.DStoXML(DS_Design, "userdata/DesignINI.xml", "")

        End If
    End Sub
#End Region

#Region "オンライン読込"
    ''' <summary>
    ''' Downloads index.cgi, turns every linked player into a Login row with empty note columns, and
    ''' saves the rows to PATH_Login. input_Login fills the note columns later by name.
    ''' </summary>
    Public Sub update_Login()
        If OnlineMode = False Then Exit Sub		'オフライン

        Dim dt As DataTable
        Dim dr As DataRow

        '取得データの初期化 ---------------------------------------
        DS_Login.Tables.Clear()
        ' The table is rebuilt before the download. A failed download therefore leaves DS_Login as
        ' an empty Login table in memory, while the file on disk keeps the previous data.
        dt = DS_Login.Tables.Add("Login")
        With dt.Columns
            .Add("所属国", Type.GetType("System.String"))
            .Add("名前", Type.GetType("System.String"))
            .Add("更新時間", Type.GetType("System.String"))
            .Add("人望", Type.GetType("System.String"))
            .Add("メモ欄", Type.GetType("System.String"))
        End With

        '取得 ----------------------------------------------------
        Try
            ' Any exception from f_download is reported as a connection failure and ends the
            ' update.
            f_download(ServerURL & "index.cgi", "dl/Login.txt", "")
        Catch ex As Exception
            MessageBox.Show("サーバーに接続できませんでした。")
            Exit Sub
        End Try

        '解析
        Dim sr As IO.StreamReader
        Try
            ' Encoding.Default is the system ANSI code page; the page must be decodable with it
            ' for the Japanese markers to match.
            sr = New IO.StreamReader("dl/Login.txt", System.Text.Encoding.Default)

            ' This first line is only echoed to the console and never parsed, because the loop
            ' reads the next line before examining anything.
            Dim str As String = sr.ReadLine()

            Dim s1 As String
            Dim num1 As Integer
            Dim num2 As Integer
            Dim sTitleStart As String
            Dim sTitleEnd As String
            Dim sNameStart As String
            Dim sNameEnd As String
            Dim sCountry As String

            '読み込みを続ける
            While (str IsNot Nothing)
                Console.WriteLine(str)
                str = sr.ReadLine()

                If str Is Nothing Then
                    Exit While
                End If

                ' One line can hold several players. Each pass of the inner loop uses up one `<a
                ' title="country">…</font>name &nbsp;` group from s1, until no `<a title="` is
                ' left.
                If (str.IndexOf("<a title") <> -1) Then
                    s1 = str

                    sTitleStart = "<a title="""
                    sTitleEnd = """>"
                    sNameStart = "</font>"
                    sNameEnd = " &nbsp;"

                    Do While Not (s1.IndexOf(sTitleStart) = -1)

                        dr = dt.NewRow()

                        ' num1 is one past the start of the title text, and num1 - 1 turns it back
                        ' into a zero-based search start. Example: if s1 begins `<a title="X">`,
                        ' sTitleStart is 10 characters long, so num1 = 11 and `">` is found at
                        ' index 11. s1 is then cut at 13, just after it.
                        num1 = s1.IndexOf(sTitleStart) + sTitleStart.Length + 1
                        num2 = s1.IndexOf(sTitleEnd, (num1 - 1))

                        sCountry = StrGetFindFirstToFirst(s1, sTitleStart, sTitleEnd, 1)      '所属国

                        ' A bare 国 in the title is stored as 無所属国, the same label update_chara
                        ' uses for the section of characters with no country.
                        If sCountry = "国" Then
                            dr("所属国") = "無所属国"
                        Else
                            dr("所属国") = sCountry
                        End If

                        ' Cutting s1 after the country marker means the name search, and the next
                        ' loop test, only see text after the current player's country.
                        s1 = s1.Substring(num2 + sTitleEnd.Length)

                        num1 = s1.IndexOf(sNameStart) + sNameStart.Length + 1
                        num2 = s1.IndexOf(sNameEnd, (num1 - 1))

                        dr("名前") = StrGetFindFirstToFirst(s1, sNameStart, sNameEnd, 1)    '名前

                        s1 = s1.Substring(num2 + sNameEnd.Length)

                        '追加データ
                        dr("更新時間") = ""
                        dr("人望") = ""
                        dr("メモ欄") = ""

                        dt.Rows.Add(dr)
                    Loop

                End If
            End While

            '保存
            XMLFuncs.DStoXML(DS_Login, PATH_Login, "")


        Catch err As Exception
            MessageBox.Show(err.Message & "ファイルが開けませんでした。")
            Exit Sub
        Finally
            ' The downloaded text is deleted on success and on failure alike, so no copy is left
            ' in dl.
            sr.Close()
            'ダウンロードファイルの削除
            If (IO.File.Exists("dl/Login.txt") = True) Then
                IO.File.Delete("dl/Login.txt")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Downloads ranking.cgi and rebuilds two tables: DS_country, with one row per country header,
    ''' and DS_Chara, with one row per character tagged with the country then held in sCountry. It
    ''' saves both. Both are cleared before the download, so a failed download empties them in
    ''' memory only.
    ''' </summary>
    Public Sub update_chara()
        If OnlineMode = False Then Exit Sub		'オフライン

        Dim dt As DataTable
        Dim dt2 As DataTable
        Dim dr As DataRow

        '国配列の更新 ---------------------------------------------
        DS_country.Tables.Clear()
        dt = DS_country.Tables.Add("country")
        With dt.Columns
            .Add("国名", Type.GetType("System.String"))
        End With

        '取得データの初期化 ---------------------------------------
        DS_Chara.Tables.Clear()
        dt2 = DS_Chara.Tables.Add("chara")
        With dt2.Columns
            .Add("所属国", Type.GetType("System.String"))
            .Add("名前", Type.GetType("System.String"))
            .Add("更新時間", Type.GetType("System.String"))
            .Add("人望", Type.GetType("System.String"))
            .Add("メモ欄", Type.GetType("System.String"))
        End With

        '取得 ----------------------------------------------------
        Try
            f_download(ServerURL & "ranking.cgi", "dl/chara.txt", "")
        Catch ex As Exception
            MessageBox.Show("サーバーに接続できませんでした。")
            Exit Sub
        End Try

        '解析
        Dim sr As IO.StreamReader
        Try
            sr = New IO.StreamReader("dl/chara.txt", System.Text.Encoding.Default)

            Dim str As String = sr.ReadLine()
            Dim num As Short = 1
            ' Holds the name of the country section being read; every character row takes its 所属国
            ' from it.
            Dim sCountry As String = ""
            ' True after a country header has been seen, meaning num is counting lines from that
            ' header.
            Dim chr_flag As Boolean = False

            Dim st As String
            Dim en As String
            Dim cm As String
            Dim sp As String
            Dim num1 As Integer
            Dim num2 As Integer

            '読み込みを続ける
            While (str IsNot Nothing)
                Console.WriteLine(str)
                str = sr.ReadLine()

                If str Is Nothing Then		'２回続けて呼ばれるから再度チェック
                    Exit While
                End If

                ' A header line: the text between `<B>` and `</font>` is the country name. It
                ' becomes a new country row and the current sCountry, and line counting starts.
                If (str.IndexOf("width=60%><TBODY>") <> -1) Then	'国判定
                    Dim s1 As String = str
                    st = "<B>"
                    en = "</font>"
                    s1 = StrGetFindFirstToFirst(s1, st, en, 1)		'国名

                    sCountry = s1

                    dr = dt.NewRow()
                    dr("国名") = sCountry

                    dt.Rows.Add(dr)

                    chr_flag = True
                End If

                ' Lines are counted from the header. The header line ends with num = 2, so num = 6
                ' is the fifth line after it, the line that lists that country's characters.
                If (num = 6) Then	 '名前検索
                    Dim s1 As String = str
                    st = ">"
                    en = "("
                    cm = ") "
                    sp = "("
                    ' The first name runs from after the last > up to the next (.
                    num1 = s1.LastIndexOf(st) + st.Length + 1
                    num2 = s1.IndexOf(en, num1)

                    dr = dt2.NewRow()
                    dr("所属国") = sCountry

                    If Not (num2 = -1) Then
                        dr("名前") = StrGetFindLastToFirst2(s1, st, en, 1)
                        s1 = s1.Substring(num2 + en.Length)

                        dr("更新時間") = ""
                        dr("人望") = ""
                        dr("メモ欄") = ""

                        dt2.Rows.Add(dr)
                    End If

                    ' Example: a line ending `>A(x) B(y) C(z)` first yields A and leaves `x) B(y)
                    ' C(z)`. Each pass then takes the name between ) and a space and the next (,
                    ' giving B and then C. The remainder `z)` has no ( left, so the loop stops.
                    Do While Not (s1.IndexOf(sp) = -1)

                        dr = dt2.NewRow()
                        dr("所属国") = sCountry

                        num1 = s1.IndexOf(cm) + cm.Length + 1
                        num2 = s1.IndexOf(sp, (num1))
                        dr("名前") = StrGetFindFirstToFirst2(s1, cm, sp, 1)

                        s1 = s1.Substring(num2 + sp.Length)

                        dr("更新時間") = ""
                        dr("人望") = ""
                        dr("メモ欄") = ""

                        dt2.Rows.Add(dr)
                    Loop

                    ' Resetting the flag and num stops counting until the next header, so no other
                    ' line can trigger a name block.
                    chr_flag = False
                    num = 1
                End If


                ' The 無所属国 section lists its names on the third line after its header (num = 4)
                ' rather than the fifth. The names are separated by single spaces, with no
                ' parentheses.
                If (sCountry = "無所属国" And num = 4) Then
                    Dim s1 As String = str
                    st = ">"
                    en = " "
                    num1 = s1.LastIndexOf(st) + st.Length + 1
                    num2 = s1.IndexOf(en, (num1 - 1))
                    dr = dt2.NewRow()
                    dr("所属国") = sCountry

                    If Not (num2 = -1) Then
                        ' The first name runs from after the last > to the next space. The loop
                        ' then takes each space-terminated name: `A B C ` gives A, then B from `B
                        ' C `, then C from `C `. It stops once one character or less remains.
                        dr("名前") = StrGetFindLastToFirst(s1, st, en, 1)
                        s1 = s1.Substring(num2 + en.Length)

                        '追加項目に初期値
                        dr("更新時間") = ""
                        dr("人望") = ""
                        dr("メモ欄") = ""

                        dt2.Rows.Add(dr)
                        Do While s1.Length > 1
                            dr = dt2.NewRow()
                            dr("所属国") = sCountry
                            dr("名前") = s1.Substring(0, s1.IndexOf(" "))
                            s1 = s1.Substring(s1.IndexOf(" ") + 1)

                            dr("更新時間") = ""
                            dr("人望") = ""
                            dr("メモ欄") = ""

                            dt2.Rows.Add(dr)
                        Loop
                    End If

                    chr_flag = False
                    num = 1
                    ' Parsing ends here, so anything after the 無所属国 list is ignored and that
                    ' section has to come last on the page.
                    Exit While
                End If

                If chr_flag = True Then
                    num += 1S		'カウント
                End If
            End While

            '保存
            XMLFuncs.DStoXML(DS_country, PATH_country, "")
            XMLFuncs.DStoXML(DS_Chara, PATH_Chara, "")

        Catch err As Exception
            MessageBox.Show(err.Message & "ファイルが開けませんでした。")
            Exit Sub
        Finally
            sr.Close()
            'ダウンロードファイルの削除
            If (IO.File.Exists("dl/chara.txt") = True) Then
                IO.File.Delete("dl/chara.txt")
            End If
        End Try

    End Sub
#End Region

#Region "地図読込"
    ''' <summary>
    ''' Copies two logs out of map.cgi instead of filling a dataset. Lines after a line containing
    ''' MAP LOG, up to a line containing &lt;/TD&gt;, go to data\Log_chara.txt. Lines after a line
    ''' containing 史記, up to &lt;/TD&gt;, go to data\Log_country.txt.
    ''' </summary>
    Public Sub update_map()
        If OnlineMode = False Then Exit Sub		'オフライン

        '取得 ----------------------------------------------------
        Try
            f_download(ServerURL & "map.cgi", "dl/map.txt", "")
        Catch ex As Exception
            MessageBox.Show("サーバーに接続できませんでした。")
            Exit Sub
        End Try

        If owChara_flag = True Then
            If (IO.File.Exists("data/Log_chara.txt") = True) Then
                IO.File.Delete("data/Log_chara.txt")
            End If
        End If

        If owCountry_flag = True Then
            If (IO.File.Exists("data/Log_country.txt") = True) Then
                IO.File.Delete("data/Log_country.txt")
            End If
        End If

        'ログをアペンドモードで開く
        Dim fs_chara As IO.FileStream = IO.File.OpenWrite("data/Log_chara.txt")
        Dim fs_country As IO.FileStream = IO.File.OpenWrite("data/Log_country.txt")

        ' The logs are written in Shift_JIS, while the download is read with the system default
        ' encoding.
        Dim sw_chara As New IO.StreamWriter(fs_chara, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Dim sw_country As New IO.StreamWriter(fs_country, System.Text.Encoding.GetEncoding("Shift_JIS"))

        sw_chara.BaseStream.Seek(0, IO.SeekOrigin.End)
        sw_country.BaseStream.Seek(0, IO.SeekOrigin.End)


        '解析
        Dim sr As IO.StreamReader
        Try
            sr = New IO.StreamReader("dl/map.txt", System.Text.Encoding.Default)

            Dim str As String = sr.ReadLine()
            Dim chara_flag As Boolean = False
            Dim country_flag As Boolean = False
            Dim bufstr As String = ""

            '読み込みを続ける
            While (str IsNot Nothing)
                Console.WriteLine(str)
                str = sr.ReadLine()

                If str Is Nothing Then		'２回続けて呼ばれるから再度チェック
                    ' The end of the page ends the whole Sub; the Finally block still runs and
                    ' closes both writers.
                    Exit Sub
                End If

                ' The section flags are tested before the marker checks further down, so the
                ' marker line itself is never written; output starts with the line after it.
                If chara_flag = True Then
                    If (str.IndexOf("</TD>") <> -1) Then
                        chara_flag = False
                    ElseIf (str.IndexOf("で各武将に給与が支払われました。") <> -1) Then
                        bufstr = str
                        bufstr = "1月:税金で各武将に給与が支払われました。" & bufstr.Substring(bufstr.IndexOf("("))
                        sw_chara.WriteLine(bufstr)
                        sw_chara.Flush()
                    ElseIf (str.IndexOf("で各武将に米が支払われました。") <> -1) Then
                        bufstr = str
                        bufstr = "7月:収穫で各武将に米が支払われました。" & bufstr.Substring(bufstr.IndexOf("("))
                        sw_chara.WriteLine(bufstr)
                        sw_chara.Flush()
                    Else
                        bufstr = str
                        ' Text up to the first ・ is dropped; with no ・, IndexOf gives -1 and the
                        ' whole line is kept. A leading tag up to > is then removed, followed by
                        ' the font and bold tags. Example: `xx・<font c>A<B>b</B></font>` becomes
                        ' `Ab`.
                        bufstr = bufstr.Substring(bufstr.IndexOf("・") + 1)
                        If bufstr.StartsWith("<") Then bufstr = bufstr.Substring(bufstr.IndexOf(">") + 1)

                        bufstr = bufstr.Replace("</font>", "")
                        bufstr = bufstr.Replace("<B>", "")
                        bufstr = bufstr.Replace("</B>", "")

                        sw_chara.WriteLine(bufstr)
                        sw_chara.Flush()
                    End If
                End If

                If country_flag = True Then
                    If (str.IndexOf("</TD>") <> -1) Then
                        country_flag = False
                    Else
                        bufstr = str
                        ' Country log lines drop everything through the ・ and then through the
                        ' next two > characters, before the same tag removal.
                        bufstr = bufstr.Substring(bufstr.IndexOf("・") + 1)
                        bufstr = bufstr.Substring(bufstr.IndexOf(">") + 1)
                        bufstr = bufstr.Substring(bufstr.IndexOf(">") + 1)
                        bufstr = bufstr.Replace("</font>", "")
                        bufstr = bufstr.Replace("</b>", "")
                        bufstr = bufstr.Replace("<B>", "")
                        bufstr = bufstr.Replace("</B>", "")

                        sw_country.WriteLine(bufstr)
                        sw_country.Flush()
                    End If
                End If

                If (str.IndexOf("MAP LOG") <> -1) Then		'マップログキャッチ
                    chara_flag = True
                End If

                If (str.IndexOf("史記") <> -1) Then		'史記キャッチ
                    country_flag = True
                End If
            End While

        Catch err As Exception
            ' Parsing stops at the error, but lines already written stay in the logs because every
            ' WriteLine is flushed.
            MessageBox.Show(err.Message & "ファイルが開けませんでした。")
        Finally
            sr.Close()
            'ダウンロードファイルの削除
            If (IO.File.Exists("dl/map.txt") = True) Then
                IO.File.Delete("dl/map.txt")
            End If

            sw_chara.Close()
            fs_chara.Close()
            sw_country.Close()
            fs_country.Close()
        End Try

    End Sub

#End Region

#Region "データ操作"
    '国配列の更新
    Public Sub Update_ListCountry()
        ' ListCountryALL always starts with 全て, so index i + 1 in it matches index i in
        ' ListCountry. If the country file is missing, ListCountry stays empty and ListCountryALL
        ' holds only 全て.
        ListCountry.Clear()

        ListCountryALL.Clear()
        ListCountryALL.Add("全て")

        If (IO.File.Exists(PATH_country) = True) Then
            ' DS_country is reloaded from disk, replacing any unsaved changes held in memory.
            DS_country = XMLFuncs.XMLtoDS(PATH_country, "")

            For i As Short = 0 To DS_country.Tables(0).Rows.Count - 1
                ListCountry.Add(DS_country.Tables("country").Rows(i)("国名"))
                ListCountryALL.Add(DS_country.Tables("country").Rows(i)("国名"))
            Next
        End If
    End Sub
    '国所属武将配列の更新
    Public Sub Update_ListChara(ByVal strCountry As String)
        ' The list stays empty when the ranking file is missing; DS_Chara is reloaded from disk,
        ' discarding unsaved edits.
        ListChara.Clear()

        If (IO.File.Exists(PATH_Chara) = True) Then
            DS_Chara = XMLFuncs.XMLtoDS(PATH_Chara, "")

            ' Single quotes are doubled, so a name such as a'b becomes 'a''b' in the filter and
            ' cannot end the literal early. Only current (not deleted) rows come back, in table
            ' order.
            Dim dview As New DataView(DS_Chara.Tables(0), _
                                      "所属国='" & Replace(strCountry, "'", "''") & "'", _
                                       "", _
                                       DataViewRowState.CurrentRows)

            For i As Short = 0 To dview.Count - 1
                ListChara.Add(dview.Item(i).Item("名前"))
            Next
        End If
    End Sub
#End Region

#Region "データ取込"
    '追加データタイプで取得
    Public Sub input_Login()
        ' Both files are reloaded first, discarding unsaved edits in memory. For each login row,
        ' the first charaInfo row with the same 名前 supplies 更新時間, 人望 and メモ欄. Rows with no match
        ' keep their values. The merged result lives only in memory.
        Load_Login()
        Load_charaInfo()

        Dim dview As DataView
        Dim name As String

        For i As Short = 0 To DS_Login.Tables(0).Rows.Count - 1
            name = DS_Login.Tables(0).Rows(i).Item("名前")
            dview = New DataView(DS_CharaInfo.Tables(0), _
                                  "名前='" & Replace(name, "'", "''") & "'", _
                                  "", _
                                  DataViewRowState.CurrentRows)

            If Not (dview.Count = 0) Then
                DS_Login.Tables(0).Rows(i).Item("更新時間") = dview.Item(0).Item("更新時間")
                DS_Login.Tables(0).Rows(i).Item("人望") = dview.Item(0).Item("人望")
                DS_Login.Tables(0).Rows(i).Item("メモ欄") = dview.Item(0).Item("メモ欄")
            End If

        Next
    End Sub
    Public Sub input_chara()
        ' Same merge as input_Login, applied to the ranking rows of DS_Chara.
        Load_chara()
        Load_charaInfo()

        Dim dview As DataView
        Dim name As String

        For i As Short = 0 To DS_Chara.Tables(0).Rows.Count - 1
            name = DS_Chara.Tables(0).Rows(i).Item("名前")
            dview = New DataView(DS_CharaInfo.Tables(0), _
                                  "名前='" & Replace(name, "'", "''") & "'", _
                                  "", _
                                  DataViewRowState.CurrentRows)

            If Not (dview.Count = 0) Then
                DS_Chara.Tables(0).Rows(i).Item("更新時間") = dview.Item(0).Item("更新時間")
                DS_Chara.Tables(0).Rows(i).Item("人望") = dview.Item(0).Item("人望")
                DS_Chara.Tables(0).Rows(i).Item("メモ欄") = dview.Item(0).Item("メモ欄")
            End If

        Next
    End Sub
    ''' <summary>
    ''' Copies in the opposite direction: notes held in DS_Chara rows go into DS_CharaInfo, updating
    ''' the first row with the same name or appending a new one. DS_CharaInfo is reloaded first but
    ''' DS_Chara is not. save_charaInfo must run afterwards to keep the result on disk.
    ''' </summary>
    Public Sub output_chara()
        Load_charaInfo()

        Dim dview As DataView
        Dim name As String
        Dim dr As DataRow
        Dim num As Short

        For i As Short = 0 To DS_Chara.Tables(0).Rows.Count - 1

            '全てnullの場合''に
            If IsDBNull(DS_Chara.Tables(0).Rows(i).Item("更新時間")) Then DS_Chara.Tables(0).Rows(i).Item("更新時間") = ""
            If IsDBNull(DS_Chara.Tables(0).Rows(i).Item("人望")) Then DS_Chara.Tables(0).Rows(i).Item("人望") = ""
            If IsDBNull(DS_Chara.Tables(0).Rows(i).Item("メモ欄")) Then DS_Chara.Tables(0).Rows(i).Item("メモ欄") = ""

            ' A row whose three note fields are all empty is skipped. It never creates an entry,
            ' and never clears an existing one in DS_CharaInfo.
            If (DS_Chara.Tables(0).Rows(i).Item("更新時間")) <> "" Or _
                (DS_Chara.Tables(0).Rows(i).Item("人望")) <> "" Or _
                (DS_Chara.Tables(0).Rows(i).Item("メモ欄")) <> "" Then

                name = DS_Chara.Tables(0).Rows(i).Item("名前")

                dview = New DataView(DS_CharaInfo.Tables(0), _
                                      "名前='" & Replace(name, "'", "''") & "'", _
                                      "", _
                                      DataViewRowState.CurrentRows)

                If Not (dview.Count = 0) Then       '存在する場合
                    ' The DataView only tells whether a match exists. This scan finds the row
                    ' again, and Exit For means only the first row with that name is updated.
                    For num = 0 To DS_CharaInfo.Tables(0).Rows.Count - 1
                        If DS_CharaInfo.Tables(0).Rows(num).Item("名前") = name Then
                            DS_CharaInfo.Tables(0).Rows(num).Item("更新時間") = DS_Chara.Tables(0).Rows(i).Item("更新時間")
                            DS_CharaInfo.Tables(0).Rows(num).Item("人望") = DS_Chara.Tables(0).Rows(i).Item("人望")
                            DS_CharaInfo.Tables(0).Rows(num).Item("メモ欄") = DS_Chara.Tables(0).Rows(i).Item("メモ欄")
                            Exit For
                        End If
                    Next
                Else                                    '存在しない場合
                    dr = DS_CharaInfo.Tables(0).NewRow()
                    dr("名前") = name
                    dr("更新時間") = DS_Chara.Tables(0).Rows(i).Item("更新時間")
                    dr("人望") = DS_Chara.Tables(0).Rows(i).Item("人望")
                    dr("メモ欄") = DS_Chara.Tables(0).Rows(i).Item("メモ欄")
                    DS_CharaInfo.Tables(0).Rows.Add(dr)
                End If

            End If
        Next
    End Sub
#End Region

#Region "XMLの保存・読込"
    '国ファイルの読込
    Public Sub Load_Country()
        ' A missing file leaves DS_country as it was; the same holds for the next two loaders.
        If (IO.File.Exists(PATH_country) = True) Then		'存在する
            DS_country = XMLFuncs.XMLtoDS(PATH_country, "")
        End If
    End Sub
    '登録ログオン中武将ファイルの読込
    Public Sub Load_Login()
        If (IO.File.Exists(PATH_Login) = True) Then		'存在する
            DS_Login = XMLFuncs.XMLtoDS(PATH_Login, "")
        End If
    End Sub
    'ランキングデータファイルの読込
    Public Sub Load_chara()
        If (IO.File.Exists(PATH_Chara) = True) Then		'存在する
            DS_Chara = XMLFuncs.XMLtoDS(PATH_Chara, "")
        End If
    End Sub
    '武将詳細データファイルの読込
    Public Sub Load_charaInfo()
        ' Unlike the other loaders, a missing file is created, and makeCharaInfo's one seed row is
        ' put into DS_CharaInfo.
        If (IO.File.Exists(PATH_CharaInfo) = True) Then		'存在する
            DS_CharaInfo = XMLFuncs.XMLtoDS(PATH_CharaInfo, "")
        Else		'存在しない
            makeCharaInfo()
        End If
    End Sub
    '国ファイルの保存
    Public Sub save_country()
        ' Each save_ routine overwrites its file with the current in-memory dataset.
        XMLFuncs.DStoXML(DS_country, PATH_country, "")
    End Sub
    '登録ログオン中武将ファイルの保存
    Public Sub save_Login()
        XMLFuncs.DStoXML(DS_Login, PATH_Login, "")
    End Sub
    'ランキングデータファイルの保存
    Public Sub save_chara()
        XMLFuncs.DStoXML(DS_Chara, PATH_Chara, "")
    End Sub
    '武将詳細データファイルの保存
    Public Sub save_charaInfo()
        XMLFuncs.DStoXML(DS_CharaInfo, PATH_CharaInfo, "")
    End Sub
    '見た目取説ファイルの保存
    Public Sub save_DesignINI()
        XMLFuncs.DStoXML(DS_Design, "userdata/DesignINI.xml", "")
    End Sub
#End Region

#Region "画面表示"
    Public Sub Show_Login()
        ' Forms are shown without blocking, and each call opens a new instance.
        Dim frm As New Login
        frm.Show()
    End Sub
    Public Sub Show_Time1()
        Dim frm As New Time1
        frm.Show()
    End Sub
    Public Sub Show_Time2()
        Dim frm As New Time2
        frm.Show()
    End Sub
    Public Sub Show_CharaInfo()
        Dim frm As New CharaInfo
        frm.Show()
    End Sub
    Public Sub Show_Analysis()
        Dim frm As New Analysis
        frm.Show()
    End Sub
    Public Sub Show_LogView()
        Dim frm As New LogView
        frm.Show()
    End Sub
    Public Sub Show_Laws()
        Dim frm As New Laws
        frm.Show()
    End Sub
    Public Sub Show_AppoSentence()
        Dim frm As New AppoSentence
        frm.Show()
    End Sub
    Public Sub Show_Server()
        Dim frm As New Server
        ' ShowDialog blocks, so the caller only continues after the server form has closed.
        frm.ShowDialog()
    End Sub
#End Region

#Region "文字列を指定して抽出"
    ''' <summary>
    ''' Starts one past the last str1 and ends at the next str2, both handed to StrGet. Start is a
    ''' one-based position, while End is the zero-based index of str2 found by searching from Start.
    ''' Example: str = "x&gt;ab(c", str1 = "&gt;", str2 = "(". LastIndexOf gives 1, so Start = 3 and
    ''' End = 4. Positions above 32767 make the Short conversion throw an OverflowException.
    ''' </summary>
    Public Function StrGetFindLastToFirst2(ByVal str As String, _
                               ByVal str1 As String, _
                               ByVal str2 As String, _
                             Optional ByVal num As Short = 1) As String

        Dim WorkIndex_Start As Integer
        Dim WorkIndex_End As Integer
        Dim b As String

        ' Because the search starts at Start, the character at zero-based index Start - 1 is
        ' skipped, so a str2 directly after str1 is not found there.
        WorkIndex_Start = str.LastIndexOf(str1) + str1.Length + 1
        WorkIndex_End = str.IndexOf(str2, WorkIndex_Start)

        b = StrGet(str, CType(WorkIndex_Start, Short), CType(WorkIndex_End, Short))

        StrGetFindLastToFirst2 = b
    End Function
    ''' <summary>
    ''' Same as StrGetFindLastToFirst2, but it starts from the first str1. Example from
    ''' update_chara: str = "1) B(2", str1 = ") ", str2 = "(". IndexOf gives 1, so Start = 1 + 2 + 1
    ''' = 4 and End = 4.
    ''' </summary>
    Public Function StrGetFindFirstToFirst2(ByVal str As String, _
                                    ByVal str1 As String, _
                                    ByVal str2 As String, _
                             Optional ByVal num As Short = 1) As String

        Dim WorkIndex_Start As Integer
        Dim WorkIndex_End As Integer
        Dim b As String

        WorkIndex_Start = str.IndexOf(str1) + str1.Length + 1
        WorkIndex_End = str.IndexOf(str2, WorkIndex_Start)

        b = StrGet(str, CType(WorkIndex_Start, Short), CType(WorkIndex_End, Short))

        StrGetFindFirstToFirst2 = b
    End Function
#End Region
End Module
