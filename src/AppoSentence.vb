Imports System.IO
Imports System.Xml

Public Class AppoSentence
    ''' <summary>
    ''' Holds the whole template file in memory; every add, update, delete or move changes this
    ''' document and then saves all of it back to SanConst.PATH_AppoSentence.
    ''' </summary>
    Dim xmlDoc As New Xml.XmlDocument
    ''' <summary>
    ''' Result of querying SanConst.Nodes_AppoSentence; ItemAdd and ItemDelete work only on its
    ''' first node, treating it as the container of all Item elements.
    ''' </summary>
    Dim xmlAppoSentenceNodeList As XmlNodeList
    ''' <summary>
    ''' The Item elements in document order; position i here is meant to equal row i of ListBox1,
    ''' and every handler that indexes by sIndex relies on that.
    ''' </summary>
    Dim xmlAppoSentenceItemNodeList As XmlNodeList
    ''' <summary>
    ''' Index of the selected template, or -1 when none is selected; ItemLoad sets it on every
    ''' selection change, and the update and delete handlers refuse to act while it is -1.
    ''' </summary>
    Dim sIndex As Short = -1

    'タイミング: 画面描画時
    '担当機能　: 登用文作成支援機能
    '概要　　　: イニシャライズを行う
    Private Sub AppoSentence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '武将一覧初期化
        Call SanFuncs.Load_charaInfo()
        ' The country list is filled before being bound, so binding sets cmbCountry's text and
        ' cmbCountry_TextChanged loads the officer list for the first country.
        Call SanFuncs.Update_ListCountry()
        cmbCountry.DataSource = SanConst.ListCountry
        'XMLデータのロード
        Call ListBox1_Design()
        ' xmlDocLoad must run before ListBox1_update, because the list is built from the node list
        ' that xmlDocLoad fills.
        Call xmlDocLoad()
        Call ListBox1_update()
        ' Both counters are computed once at start so the labels show the full limit for the empty
        ' boxes instead of staying blank.
        Call CheckLength()
        Call CheckLength2()
    End Sub

    'タイミング: XMLドキュメントオブジェクトの初期化
    '担当機能　: 登用文作成支援機能
    '概要　　　: Nodeのロード，生成を行う
    Sub xmlDocLoad()
        'XMLの生成
        If Not File.Exists(SanConst.PATH_AppoSentence) Then XMLFuncs.MakeXML(SanConst.PATH_AppoSentence, "Sangokusi")
        ' With no resolver, Load does not fetch external DTDs or entities named in the file.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(SanConst.PATH_AppoSentence)
        Dim xnRoot As XmlElement = xmlDoc.DocumentElement
        Dim xe As XmlElement
        '既存NODEの読込
        xmlAppoSentenceNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence)
        ' On a new or empty file the container element is created under the root, so later code
        ' can always take Item(0) of the node list; the query below finds it only if
        ' SanConst.Nodes_AppoSentence selects that element.
        If xmlAppoSentenceNodeList.Count = 0 Then
            xe = xmlDoc.CreateElement("AppoSentence")
            xnRoot.AppendChild(xe)
        End If
        xmlAppoSentenceNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence)
        xmlAppoSentenceItemNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence & "/Item")
        ' Saved even when nothing was added, so the file on disk keeps any container created
        ' above.
        xmlDoc.Save(SanConst.PATH_AppoSentence)
    End Sub

    ''' <summary>
    ''' Closing only disposes the form; every edit has already been written to the file when it was
    ''' made.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    '**
    '登用文新規登録ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文テンプレートを新規登録する
    '**
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'タイトルの空白チェック
        If Not CheckTitle() Then
            ' The check is done before ItemAdd, so a rejected title leaves the document and the
            ' file unchanged.
            MessageBox.Show("タイトルが未入力です。")
            Exit Sub
        End If
        'ノート(Item)の追加,以下ノートの各パラメータの追加
        ItemAdd()
        'NODESを再読込してリストボックスを構成する
        xmlAppoSentenceNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence)
        ' Re-queried because the old node list was built before the new Item was appended.
        xmlAppoSentenceItemNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence & "/Item")
        Call ListBox1_update()
        ' ItemAdd appends at the end, so the new entry is the last row; selecting it fires
        ' ItemLoad, which sets sIndex and reloads both text boxes from it.
        Call ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
    End Sub

    '**
    '登用文更新ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文更新
    '**
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' -1 means nothing is selected: either no row was chosen yet or ClearGamen deselected it.
        If sIndex = -1 Then
            MessageBox.Show("更新したい登用文を選択して下さい。")
            Exit Sub
        End If
        ' Answering No returns before ItemUpdate, so neither the document nor the file is touched.
        If MessageBox.Show("本当に更新してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        'そのNodeを検索し，各パラメータを更新する
        ItemUpdate()
        'NODESを再読込してリストボックスを構成する
        xmlAppoSentenceNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence)
        ' Re-queried after the edit so the node list matches the saved document before the list
        ' row is renamed.
        xmlAppoSentenceItemNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence & "/Item")
        '更新処理をリストボックスにも反映する
        ListBox1.Items.Item(sIndex) = TextBox1.Text
    End Sub

    '**
    '登用文削除ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文削除
    '**
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        '選択されているかチェック
        If sIndex = -1 Then
            ' Without a selection ItemDelete would have no valid child index to remove.
            MessageBox.Show("削除したい登用文を選択して下さい。")
            Exit Sub
        End If
        '削除確認メッセージ処理
        If MessageBox.Show("本当に削除してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        '該当部分のDOMを削除する
        ItemDelete()
        'NODESを再読込してリストボックスを構成する
        xmlAppoSentenceNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence)
        xmlAppoSentenceItemNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence & "/Item")
        ' The list is rebuilt from the fresh node list, so rows after the deleted one move up by
        ' one and their indexes stay aligned with the Items.
        Call ListBox1_update()
        '削除処理が終ったら，テキストボックスの中身とインデックスをクリアする
        Call ClearGamen()
    End Sub

    '**
    '登用文クリアロジック
    '担当機能 : 登用文作成
    '概要     : テキストボックスをクリアする
    '**
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        TextBox2.Text = TextBox1.Text.Trim(" "c, "　"c)
        Call ClearGamen()
    End Sub

    '**
    '登用文一覧デザインロジック
    '担当機能 : 登用文作成
    '概要     : リストボックスの設定を行う
    '**
    Sub ListBox1_Design()
    End Sub

    '**
    '登用文一覧表示ロジック
    '担当機能 : 登用文作成
    '概要     : リストボックスの内容を表示する
    '**
    Sub ListBox1_update()
        ' Short matches sIndex; the loop bound comes from the node list, not from the list box,
        ' which it has just emptied.
        Dim i As Short
        ListBox1.Items.Clear()
        '登用文ノードをループして，リストに格納する
        For i = 0 To xmlAppoSentenceItemNodeList.Count - 1
            ' ChildNodes(0) is Title because ItemAdd always appends Title before Naiyou; the rows
            ' are added in document order, which gives row i the same index as Item i.
            ListBox1.Items.Add(xmlAppoSentenceItemNodeList.Item(i).ChildNodes(0).InnerText)
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Also fires for selections made in code (after add, move or clear), which is how sIndex
        ' and the text boxes follow them.
        Call ItemLoad()
    End Sub

    '**
    '登用文読込ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文情報の読込を行う
    '**
    Sub ItemLoad()
        Dim AppoSentenceLabel As String
        Dim AppoSentenceNaiyou As String
        'インデックスの取得
        sIndex = ListBox1.SelectedIndex()
        'インデックス番号が「-1」の場合 ＝ 選択されていない
        If sIndex = -1 Then Exit Sub
        'ノードの取得
        AppoSentenceLabel = xmlAppoSentenceItemNodeList.Item(sIndex).ChildNodes(0).InnerText
        AppoSentenceNaiyou = xmlAppoSentenceItemNodeList.Item(sIndex).ChildNodes(1).InnerText
        'データのコピー
        TextBox1.Text = AppoSentenceLabel
        TextBox2.Text = AppoSentenceNaiyou
    End Sub

    '**
    '登用文新規登録ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文の新規登録を行う
    '**
    Sub ItemAdd()
        Dim xe As XmlElement
        Dim xeTitle As XmlElement
        Dim xeNaiyou As XmlElement
        Dim xt As XmlText
        xe = xmlDoc.CreateElement("Item")
        'AppoSentenceノードの下にxeを追加
        xmlAppoSentenceNodeList.Item(0).AppendChild(xe)

        xeTitle = xmlDoc.CreateElement("Title")
        xt = xmlDoc.CreateTextNode(TextBox1.Text)
        xeTitle.AppendChild(xt)
        'xe(Item)の下にxeTitleを追加
        xe.AppendChild(xeTitle)

        xeNaiyou = xmlDoc.CreateElement("Naiyou")
        xt = xmlDoc.CreateTextNode(TextBox2.Text)
        xeNaiyou.AppendChild(xt)
        'xe(Item)の下にxeNaiyouを追加
        xe.AppendChild(xeNaiyou)
        ' Each registration is written to disk at once, so no separate save step exists.
        xmlDoc.Save(SanConst.PATH_AppoSentence)
    End Sub

    '**
    '登用文タイトルチェックロジック
    '担当機能 : 登用文作成
    '概要     : 登用文のタイトルに空白が含まれる場合は，
    '           エラーを返す
    '**
    Function CheckTitle() As Boolean
        ' btnAdd treats False from StringFuncs.CheckStrInput as a missing title and adds nothing.
        Return StringFuncs.CheckStrInput(TextBox1.Text)
    End Function

    '**
    '登用文更新ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文の更新を行う
    '**
    '更新ItemUpdate
    Sub ItemUpdate()
        ' The index is read again from the list, so the Item changed is the one selected when the
        ' user confirmed.
        sIndex = ListBox1.SelectedIndex()
        xmlAppoSentenceItemNodeList.Item(sIndex).ChildNodes(0).InnerText = TextBox1.Text
        xmlAppoSentenceItemNodeList.Item(sIndex).ChildNodes(1).InnerText = TextBox2.Text
        ' The element nodes are kept and only their text is replaced, so the Item keeps its
        ' position in the file.
        xmlDoc.Save(SanConst.PATH_AppoSentence)
    End Sub

    '**
    '登用文削除ロジック
    '担当機能 : 登用文作成
    '概要     : 登用文の削除を行う
    '**
    Sub ItemDelete()
        sIndex = ListBox1.SelectedIndex()
        'AppoSentenceNodelistの配下から，選択されたItemを削除する
        xmlAppoSentenceNodeList.Item(0).RemoveChild(xmlAppoSentenceNodeList.Item(0).ChildNodes(sIndex))
        xmlDoc.Save(SanConst.PATH_AppoSentence)
    End Sub

    '**
    '登用文クリアロジック
    '担当機能 : 登用文作成
    '概要     : 内容をクリアする
    '**
    Sub ClearGamen()
        TextBox1.Clear()
        TextBox2.Clear()
        ' Deselecting sets SelectedIndex to -1 and fires SelectedIndexChanged, so ItemLoad resets
        ' sIndex to -1 and the update and delete buttons then ask for a selection.
        If ListBox1.SelectedIndex <> -1 Then ListBox1.SetSelected(ListBox1.SelectedIndex, False)
    End Sub

    '**
    '登用文残文字チェックイベント
    '担当機能 : 登用文作成
    '概要     : 残り入力文字数のカウントと，入力限界を超える場合のエラー表示を行う
    '**
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Call CheckLength()
    End Sub

    ''' <summary>
    ''' Shows the bytes left for the template text in TextBox2; called at load and on every text
    ''' change.
    ''' </summary>
    Private Sub CheckLength()
        Dim leng As Integer
        Dim nokori As Integer
        Dim crcount As Integer

        '全角半角関係無く2バイトでカウント
        leng = StringFuncs.GetStringLength(TextBox2.Text)

        '改行があったら、2バイト数える（半角で入力されているから）
        crcount = StringFuncs.CountStr(TextBox2.Text, vbCrLf)
        ' Example: leng 100 and 3 line breaks give nokori = MAX_APPO_SENTENCE_LENGTH - 100 - 6,
        ' each break costing a further 2.
        nokori = SanConst.MAX_APPO_SENTENCE_LENGTH - leng
        nokori = nokori - (crcount * 2)
        lblNokoriNum.Text = nokori
        ' The warning is decided from leng alone, so the line break deduction can make the number
        ' negative while the title stays normal.
        If leng > SanConst.MAX_APPO_SENTENCE_LENGTH Then
            lblNokoriTitle.Text = "入力バイト数オーバー"
            lblNokoriTitle.ForeColor = Color.Red
            lblNokoriNum.ForeColor = Color.Red
        Else
            lblNokoriTitle.Text = "残り入力可能バイト数"
            lblNokoriTitle.ForeColor = System.Drawing.SystemColors.ControlText
            lblNokoriNum.ForeColor = System.Drawing.SystemColors.ControlText
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Call CheckLength2()
    End Sub

    '**
    '登用文残文字チェックイベント
    '担当機能 : 登用文作成
    '概要     : 残り入力文字数のカウントと，入力限界を超える場合のエラー表示を行う
    '**
    Private Sub CheckLength2()
        Dim leng As Integer
        Dim nokori As Integer
        Dim crcount As Integer

        '全角半角関係無く2バイトでカウント
        leng = StringFuncs.GetStringLength(TextBox3.Text)

        '改行があったら、2バイト数える（半角で入力されているから）
        crcount = StringFuncs.CountStr(TextBox3.Text, vbCrLf)
        ' The same calculation as CheckLength, applied to the finished message in TextBox3 and
        ' shown in the second pair of labels.
        nokori = SanConst.MAX_APPO_SENTENCE_LENGTH - leng
        nokori = nokori - (crcount * 2)
        lblNokoriNum2.Text = nokori
        If leng > SanConst.MAX_APPO_SENTENCE_LENGTH Then
            lblNokoriTitle2.Text = "入力バイト数オーバー"
            lblNokoriTitle2.ForeColor = Color.Red
            lblNokoriNum2.ForeColor = Color.Red
        Else
            lblNokoriTitle2.Text = "残り入力可能バイト数"
            lblNokoriTitle2.ForeColor = System.Drawing.SystemColors.ControlText
            lblNokoriNum2.ForeColor = System.Drawing.SystemColors.ControlText
        End If
    End Sub

    '**
    'タイトル表示イベント
    '担当機能 : 登用文作成
    '概要     : テキストボックス内の文字列の全選択を行う
    '**
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        ' Selecting everything on entry lets a typed title replace the old one at once.
        Call TextBox1.SelectAll()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Ctrl+A is handled here so the whole field is selected; the same handler is repeated for
        ' TextBox2 and TextBox3.
        If e.Control AndAlso e.KeyValue = System.Windows.Forms.Keys.A Then Call TextBox1.SelectAll()
    End Sub

    '**
    '登用文内容表示イベント
    '担当機能 : 登用文作成
    '概要     : テキストボックス内の文字列の全選択を行う
    '**
    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        Call TextBox2.SelectAll()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.Control AndAlso e.KeyValue = System.Windows.Forms.Keys.A Then Call TextBox2.SelectAll()
    End Sub

    Private Sub TextBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Enter
        Call TextBox3.SelectAll()
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.Control AndAlso e.KeyValue = System.Windows.Forms.Keys.A Then Call TextBox3.SelectAll()
    End Sub

    ''' <summary>
    ''' Moves the selected template one place up; index 0 or -1 returns at once because there is
    ''' nothing above or nothing selected.
    ''' </summary>
    Private Sub btnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        'UPボタンがクリックされたら，現在選択されている場所よりも上に移動する
        'インデックスの取得
        sIndex = ListBox1.SelectedIndex()
        'インデックス番号が「0」以下の場合 ＝ すでに一番上にあるか，選択されていない
        If sIndex <= 0 Then Exit Sub
        'Nodeの入れ替え
        Call StringFuncs.changeStr(xmlAppoSentenceItemNodeList.Item(sIndex).Item("Title").InnerText, xmlAppoSentenceItemNodeList.Item(sIndex - 1).Item("Title").InnerText)
        ' The Title and Naiyou texts of the Items at sIndex and sIndex - 1 are handed to
        ' StringFuncs.changeStr; no element is moved, so the new order is carried only by the
        ' text.
        Call StringFuncs.changeStr(xmlAppoSentenceItemNodeList.Item(sIndex).Item("Naiyou").InnerText, xmlAppoSentenceItemNodeList.Item(sIndex - 1).Item("Naiyou").InnerText)
        ' Saved before the list rows are touched, so the file holds the new order even if the list
        ' update fails.
        xmlDoc.Save(SanConst.PATH_AppoSentence)
        'DOMを再読込する
        xmlAppoSentenceItemNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence & "/Item")
        'リストボックスの項目の入れ替え
        Call StringFuncs.changeStr(ListBox1.Items(sIndex), ListBox1.Items(sIndex - 1))
        ' Selecting the new position fires ItemLoad, which moves sIndex and the text boxes with
        ' the entry.
        Call ListBox1.SetSelected(sIndex - 1, True)
    End Sub

    ''' <summary>
    ''' Mirror of btnUP_Click; the last row and -1 are rejected because there is no next Item or no
    ''' selection.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        'DOWNボタンがクリックされたら，現在選択された場所よりも下に移動する
        'インデックスの取得
        sIndex = ListBox1.SelectedIndex()
        'インデックス番号が「リストの末尾」の場合 ＝ すでに一番下にある（「-1」の場合 ＝ 選択されていない）
        If sIndex = -1 OrElse sIndex = ListBox1.Items.Count - 1 Then Exit Sub
        'Nodeの入れ替え
        Call StringFuncs.changeStr(xmlAppoSentenceItemNodeList.Item(sIndex).Item("Title").InnerText, xmlAppoSentenceItemNodeList.Item(sIndex + 1).Item("Title").InnerText)
        ' Pairs the Title and Naiyou texts of sIndex with those of sIndex + 1 in the same way as
        ' the upward move.
        Call StringFuncs.changeStr(xmlAppoSentenceItemNodeList.Item(sIndex).Item("Naiyou").InnerText, xmlAppoSentenceItemNodeList.Item(sIndex + 1).Item("Naiyou").InnerText)
        xmlDoc.Save(SanConst.PATH_AppoSentence)
        'DOMを再読込する
        xmlAppoSentenceItemNodeList = xmlDoc.SelectNodes(SanConst.Nodes_AppoSentence & "/Item")
        'リストボックスの項目の入れ替え
        Call StringFuncs.changeStr(ListBox1.Items(sIndex), ListBox1.Items(sIndex + 1))
        ' sIndex + 1 always exists here because the last row was rejected above.
        Call ListBox1.SetSelected(sIndex + 1, True)
    End Sub

    Private Sub cmbCountry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.TextChanged, cmbCountry.SelectedIndexChanged
        ' The combo is unbound before SanFuncs.Update_ListChara rebuilds SanConst.ListChara for
        ' the chosen country, then bound again so it shows the new list.
        cmbChara.DataSource = Nothing
        Call SanFuncs.Update_ListChara(cmbCountry.Text)
        cmbChara.DataSource = SanConst.ListChara
    End Sub

    Private Sub btnMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMake.Click
        ' Every "%%" becomes the selected officer name; text without "%%" is copied unchanged, and
        ' with no officer selected the marks are removed. Setting TextBox3 also refreshes its
        ' counter through TextChanged.
        TextBox3.Text = TextBox2.Text.Replace("%%", cmbChara.Text)
    End Sub

    ''' <summary>
    ''' The status bar explains the "%%" mark only while the template box has focus; each LostFocus
    ''' handler empties it again.
    ''' </summary>
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        lblStatus.Text = "宛先武将名が入る箇所には、「%%」で登録しておいて下さい。作成時に武将名に変換されます。"
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        lblStatus.Text = String.Empty
    End Sub

    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        lblStatus.Text = "作成ボタン押下時に、テンプレート内での文字列「%%」は、選択した武将名に置換されます。"
    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        lblStatus.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The button shows the same hint as the result box, since both concern the replacement done by
    ''' btnMake_Click.
    ''' </summary>
    Private Sub btnMake_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMake.GotFocus
        lblStatus.Text = "作成ボタン押下時に、テンプレート内での文字列「%%」は、選択した武将名に置換されます。"
    End Sub

    Private Sub btnMake_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMake.LostFocus
        lblStatus.Text = String.Empty
    End Sub
End Class
