Imports System.Xml

''' <summary>
''' Lets users keep an ordered list of law entries, each a title and a body, in an XML file under a
''' Sangokusi root and a Laws element. Load prepares the document and fills the list box from the
''' Item nodes. Every add, update, delete or move edits the in-memory XmlDocument, saves it to
''' PATH_Laws right away and re-queries the node lists so list-box positions keep matching Item
''' positions. sIndex holds the selected position, with -1 meaning nothing is selected, and the
''' buttons check it before acting. Selecting an entry loads it into the text boxes, and every body
''' edit refreshes the remaining-bytes display.
''' </summary>
Public Class Laws

    Dim xmlDoc As New XmlDocument
    Dim xmlLawsNodeList As XmlNodeList
    Dim xmlLawsItemNodeList As XmlNodeList
    ''' <summary>
    ''' Selected list position shared by the handlers; -1 when nothing is selected.
    ''' </summary>
    Dim sIndex As Short = -1

    Private Sub Laws_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ListBox1_Design()
        ' The document must be loaded before ListBox1_update, which reads xmlLawsItemNodeList.
        Call xmlDocLoad()
        Call ListBox1_update()
        Call CheckLength()
    End Sub

    ''' <summary>
    ''' Creates the file when it is missing, makes sure a Laws element sits under the root, then
    ''' sets both node lists and saves so the file always holds that element.
    ''' </summary>
    Public Sub xmlDocLoad()
        ' xmlデータ読み込み
        If Not IO.File.Exists(PATH_Laws) Then
            XMLFuncs.MakeXML(PATH_Laws, "Sangokusi")
        End If

        xmlDoc.Load(PATH_Laws)

        Dim xmlRoot As XmlElement
        Dim xmlEle As XmlElement
        xmlRoot = xmlDoc.DocumentElement

        xmlLawsNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws")

        If xmlLawsNodeList.Count = 0 Then
            xmlEle = xmlDoc.CreateElement("Laws")
            xmlRoot.AppendChild(xmlEle)
        End If

        ' Queried again so the list includes a Laws element that was just appended.
        xmlLawsNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws")
        xmlLawsItemNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws/Item")

        xmlDoc.Save(PATH_Laws)

    End Sub

    ' 終了ボタン
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ' 新規登録ボタン
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not CheckTitle() Then
            MessageBox.Show("タイトルが未入力です。")
            Exit Sub
        End If
        Call ItemAdd()
        xmlLawsNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws")
        xmlLawsItemNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws/Item")
        Call ListBox1_update()
        ' Selecting the new last entry raises SelectedIndexChanged, which loads it into the text
        ' boxes and sets sIndex.
        ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
    End Sub

    ' 更新ボタン
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If sIndex = -1 Then
            MessageBox.Show("更新したい国法を選択して下さい。")
            Exit Sub
        End If
        If MessageBox.Show("本当に更新してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Call ItemUpdate()
        xmlLawsNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws")
        xmlLawsItemNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws/Item")
        ' Only the title text of the one list entry changes, so the list is not rebuilt and the
        ' selection stays.
        ListBox1.Items(sIndex) = TextBox1.Text
    End Sub

    ' 削除ボタン
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If sIndex = -1 Then
            MessageBox.Show("削除したい国法を選択して下さい。")
            Exit Sub
        End If
        If MessageBox.Show("本当に削除してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Call ItemDelete()
        xmlLawsNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws")
        xmlLawsItemNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws/Item")
        ' After a removal the positions shift, so the whole list is rebuilt from the fresh Item
        ' list.
        Call ListBox1_update()
        Call ClearGamen()
    End Sub

    ' クリアボタン
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox2.Text = TextBox1.Text.Trim(" "c, "　"c)
        Call ClearGamen()
    End Sub

    Public Sub ListBox1_Design()
    End Sub

    ''' <summary>
    ''' Shows each Item's first child, the Title that ItemAdd appends first. With no items the loop
    ''' runs zero times and the list stays empty.
    ''' </summary>
    Public Sub ListBox1_update()
        ListBox1.Items.Clear()
        For i As Short = 0 To CShort(xmlLawsItemNodeList.Count - 1)
            ListBox1.Items.Add(xmlLawsItemNodeList.Item(i).ChildNodes(0).InnerText)
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Call ItemLoad()
    End Sub

    ''' <summary>
    ''' Reads the title and body by position, children 0 and 1, in the order ItemAdd writes them.
    ''' Deselecting leaves sIndex at -1 and the text boxes untouched.
    ''' </summary>
    Public Sub ItemLoad()
        sIndex = CShort(ListBox1.SelectedIndex)
        If sIndex = -1 Then Exit Sub

        Dim strTitle As String
        Dim strNaiyou As String
        strTitle = xmlLawsItemNodeList.Item(sIndex).ChildNodes(0).InnerText
        strNaiyou = xmlLawsItemNodeList.Item(sIndex).ChildNodes(1).InnerText
        TextBox1.Text = strTitle
        TextBox2.Text = strNaiyou
    End Sub

    Public Sub ItemAdd()
        Dim xmlItemEle, xmlTitleEle, xmlNaiyouEle As XmlElement
        Dim xmlTitleText, xmlNaiyouText As XmlText

        xmlItemEle = xmlDoc.CreateElement("Item")
        ' The new Item goes under the first Laws element, so entries keep their order of creation
        ' and show last in the list.
        xmlLawsNodeList.Item(0).AppendChild(xmlItemEle)

        xmlTitleEle = xmlDoc.CreateElement("Title")
        xmlTitleText = xmlDoc.CreateTextNode(TextBox1.Text)
        xmlTitleEle.AppendChild(xmlTitleText)
        xmlItemEle.AppendChild(xmlTitleEle)

        xmlNaiyouEle = xmlDoc.CreateElement("Naiyou")
        xmlNaiyouText = xmlDoc.CreateTextNode(TextBox2.Text)
        xmlNaiyouEle.AppendChild(xmlNaiyouText)
        xmlItemEle.AppendChild(xmlNaiyouEle)

        ' XMLセーブ
        xmlDoc.Save(PATH_Laws)
    End Sub

    Public Function CheckTitle() As Boolean
        If Not StringFuncs.CheckStrInput(TextBox1.Text) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The selected Item's Title and Naiyou text are replaced in place and the file is saved at
    ''' once.
    ''' </summary>
    Public Sub ItemUpdate()
        sIndex = CShort(ListBox1.SelectedIndex)
        xmlLawsItemNodeList.Item(sIndex).ChildNodes(0).InnerText = TextBox1.Text
        xmlLawsItemNodeList.Item(sIndex).ChildNodes(1).InnerText = TextBox2.Text
        ' XMLセーブ
        xmlDoc.Save(PATH_Laws)
    End Sub

    Public Sub ItemDelete()
        sIndex = CShort(ListBox1.SelectedIndex)
        ' Removes the child at position sIndex of the Laws element; this matches the list position
        ' because that element holds only Item children written by this form.
        xmlLawsNodeList.Item(0).RemoveChild(xmlLawsNodeList.Item(0).ChildNodes(sIndex))
        ' XMLセーブ
        xmlDoc.Save(PATH_Laws)
    End Sub

    ''' <summary>
    ''' Clearing the selection raises SelectedIndexChanged, so ItemLoad sets sIndex back to -1.
    ''' </summary>
    Public Sub ClearGamen()
        TextBox1.Clear()
        TextBox2.Clear()
        If ListBox1.SelectedIndex <> -1 Then
            ListBox1.SetSelected(ListBox1.SelectedIndex, False)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Call CheckLength()
    End Sub

    ''' <summary>
    ''' Remaining count is the limit minus the GetStringLength result, minus two more for every CR
    ''' LF pair. If MAX_LAW_LENGTH were 200, a body measuring 150 with 3 line breaks would show 200
    ''' - 150 - 6 = 44. The red warning depends only on the measured length against the limit, not
    ''' on the shown count.
    ''' </summary>
    Sub CheckLength()
        Dim CRCount, NokoriNum, Naiyouchou As Integer
        Naiyouchou = StringFuncs.GetStringLength(TextBox2.Text)
        CRCount = StringFuncs.CountStr(TextBox2.Text, vbCrLf)
        NokoriNum = MAX_LAW_LENGTH - Naiyouchou
        NokoriNum = NokoriNum - (CRCount * 2)
        lblNokoriNum.Text = CStr(NokoriNum)
        If Naiyouchou > MAX_LAW_LENGTH Then
            lblNokoriTitle.Text = "入力バイト数オーバー"
            lblNokoriTitle.ForeColor = Color.Red
            lblNokoriNum.ForeColor = Color.Red
        Else
            lblNokoriTitle.Text = "残り入力可能バイト数"
            lblNokoriTitle.ForeColor = SystemColors.ControlText
            lblNokoriNum.ForeColor = SystemColors.ControlText
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        TextBox1.SelectAll()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Ctrl+A selects the whole title.
        If (e.Control) AndAlso (e.KeyValue = Keys.A) Then
            TextBox1.SelectAll()
        End If
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        TextBox2.SelectAll()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Ctrl+A selects the whole body text.
        If (e.Control) AndAlso (e.KeyValue = Keys.A) Then
            TextBox2.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected entry up one place by exchanging the Title and Naiyou text of it and the
    ''' entry above, rather than moving nodes. The first entry or no selection does nothing.
    ''' </summary>
    Private Sub btnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        sIndex = CShort(ListBox1.SelectedIndex)
        If sIndex <= 0 Then Exit Sub

        Dim xmlSelectedEle, xmlNeighbourEle As XmlElement
        Dim xmlSelectedText As String
        Dim xmlNeighbourText As String

        ' The Title elements of the selected and the previous Item. The exchange relies on
        ' StringFuncs.changeStr altering its two arguments; each value is then written back to the
        ' element it was read from.
        xmlSelectedEle = xmlLawsItemNodeList.Item(sIndex).Item("Title")
        xmlSelectedText = xmlSelectedEle.InnerText
        xmlNeighbourEle = xmlLawsItemNodeList.Item(sIndex - 1).Item("Title")
        xmlNeighbourText = xmlNeighbourEle.InnerText
        StringFuncs.changeStr(xmlSelectedText, xmlNeighbourText)
        xmlNeighbourEle.InnerText = xmlNeighbourText
        xmlSelectedEle.InnerText = xmlSelectedText

        ' The same exchange for the Naiyou elements.
        xmlSelectedEle = xmlLawsItemNodeList.Item(sIndex).Item("Naiyou")
        xmlSelectedText = xmlSelectedEle.InnerText
        xmlNeighbourEle = xmlLawsItemNodeList.Item(sIndex - 1).Item("Naiyou")
        xmlNeighbourText = xmlNeighbourEle.InnerText
        StringFuncs.changeStr(xmlSelectedText, xmlNeighbourText)
        xmlNeighbourEle.InnerText = xmlNeighbourText
        xmlSelectedEle.InnerText = xmlSelectedText

        ' XMLセーブ
        xmlDoc.Save(PATH_Laws)

        ' 読み込み
        xmlLawsItemNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws/Item")

        ' The list entries are exchanged the same way so the list matches the file without a
        ' rebuild; selecting the moved entry reloads it through ItemLoad.
        StringFuncs.changeStr(ListBox1.Items(sIndex), ListBox1.Items(sIndex - 1))
        ListBox1.SetSelected(sIndex - 1, True)
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        sIndex = CShort(ListBox1.SelectedIndex)
        ' No selection or the last entry gives no move down.
        If sIndex = -1 OrElse sIndex = ListBox1.Items.Count - 1 Then Exit Sub

        Dim xmlSelectedEle, xmlNeighbourEle As XmlElement
        Dim xmlSelectedText As String
        Dim xmlNeighbourText As String

        ' Mirror of the up move, exchanging the Title and Naiyou text with the following Item
        ' instead of the previous one.
        xmlSelectedEle = xmlLawsItemNodeList.Item(sIndex).Item("Title")
        xmlSelectedText = xmlSelectedEle.InnerText
        xmlNeighbourEle = xmlLawsItemNodeList.Item(sIndex + 1).Item("Title")
        xmlNeighbourText = xmlNeighbourEle.InnerText
        StringFuncs.changeStr(xmlSelectedText, xmlNeighbourText)
        xmlNeighbourEle.InnerText = xmlNeighbourText
        xmlSelectedEle.InnerText = xmlSelectedText

        xmlSelectedEle = xmlLawsItemNodeList.Item(sIndex).Item("Naiyou")
        xmlSelectedText = xmlSelectedEle.InnerText
        xmlNeighbourEle = xmlLawsItemNodeList.Item(sIndex + 1).Item("Naiyou")
        xmlNeighbourText = xmlNeighbourEle.InnerText
        StringFuncs.changeStr(xmlSelectedText, xmlNeighbourText)
        xmlNeighbourEle.InnerText = xmlNeighbourText
        xmlSelectedEle.InnerText = xmlSelectedText

        ' XMLセーブ
        xmlDoc.Save(PATH_Laws)

        ' 読み込み
        xmlLawsItemNodeList = xmlDoc.SelectNodes("/Sangokusi/Laws/Item")

        StringFuncs.changeStr(ListBox1.Items(sIndex), ListBox1.Items(sIndex + 1))
        ' The selection follows the moved entry down one place, so it stays loaded in the text
        ' boxes.
        ListBox1.SetSelected(sIndex + 1, True)
    End Sub

End Class
