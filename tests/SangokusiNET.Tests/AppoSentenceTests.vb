''' <summary>登用文作成支援: the AppoSentence form and userdata/AppoSentence.xml.</summary>
Public Class AppoSentenceTests
    ''' <summary>
    ''' XPath of the entries in AppoSentence.xml; TemplateChecks reads each Item's Title and Naiyou
    ''' through it to compare the file with the list.
    ''' </summary>
    Private Const Items As String = "/Sangokusi/AppoSentence/Item"

    ''' <summary>
    ''' Maps this form's controls and its CheckTitle, ItemUpdate and ItemDelete onto the shared
    ''' Parts, so the same TemplateChecks run here as for Laws; each call builds a new Parts over
    ''' the same controls.
    ''' </summary>
    Private Shared Function PartsOf(ByVal frm As AppoSentence) As TemplateChecks.Parts
        Return New TemplateChecks.Parts With {.Title = frm.TextBox1, .Text = frm.TextBox2, .List = frm.ListBox1, _
            .Add = frm.btnAdd, .Up = frm.btnUp, .Down = frm.btnDown, .CheckTitle = AddressOf frm.CheckTitle, _
            .Update = AddressOf frm.ItemUpdate, .Delete = AddressOf frm.ItemDelete}
    End Function

    <Fact>
    Public Sub CharacterListFollowsTheChosenCountry()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As AppoSentence = env.Open(Of AppoSentence)()
            ' After StartMain the country box starts on 魏, the first country of the sample ranking
            ' page, and the character list holds only its three members in page order.
            Assert.Equal("魏", frm.cmbCountry.Text)
            Assert.Equal({"曹操", "夏侯惇", "許褚"}, frm.cmbChara.Items.Cast(Of String)().ToArray())
            ' Choosing index 1 (呉) refills the character list with that country's members alone.
            frm.cmbCountry.SelectedIndex = 1
            Assert.Equal({"孫権", "周瑜"}, frm.cmbChara.Items.Cast(Of String)().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub MakePutsTheChosenNameInPlaceOfEveryMark()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As AppoSentence = env.Open(Of AppoSentence)()
            ' AddThree leaves C selected, with "c %% c%%" in TextBox2 as the template that btnMake
            ' uses.
            TemplateChecks.AddThree(PartsOf(frm), PATH_AppoSentence, Items)
            frm.cmbCountry.SelectedIndex = 1
            frm.cmbChara.SelectedIndex = 1
            frm.btnMake.PerformClick()
            ' Both %% marks of "c %% c%%" become 周瑜, the character at index 1 of 呉, and the text
            ' around them is kept as it is.
            Assert.Equal("c 周瑜 c周瑜", frm.TextBox3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckTitleRefusesABlankTitle()
        Using env As New TestEnv
            env.StartMain()
            TemplateChecks.CheckTitleRules(PartsOf(env.Open(Of AppoSentence)()))
        End Using
    End Sub

    <Fact>
    Public Sub MoveUpdateAndDeleteFollowTheSelection()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As AppoSentence = env.Open(Of AppoSentence)()
            ' MoveUpdateDelete expects exactly A, B and C in that order, so AddThree must run
            ' first.
            TemplateChecks.AddThree(PartsOf(frm), PATH_AppoSentence, Items)
            TemplateChecks.MoveUpdateDelete(PartsOf(frm), PATH_AppoSentence, Items)
        End Using
    End Sub

    <Fact>
    Public Sub RemainingBytesOfTemplateAndMessage()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As AppoSentence = env.Open(Of AppoSentence)()
            ' The template box and the finished message each count against
            ' MAX_APPO_SENTENCE_LENGTH, with their own pair of labels.
            TemplateChecks.RemainingBytes(frm.TextBox2, frm.lblNokoriNum, frm.lblNokoriTitle, MAX_APPO_SENTENCE_LENGTH)
            TemplateChecks.RemainingBytes(frm.TextBox3, frm.lblNokoriNum2, frm.lblNokoriTitle2, MAX_APPO_SENTENCE_LENGTH)
        End Using
    End Sub
End Class
