''' <summary>国法管理: the Laws form and userdata/Laws.xml.</summary>
Public Class LawsTests
    ''' <summary>
    ''' XPath of the entries in Laws.xml, read by TemplateChecks to compare the saved Title and
    ''' Naiyou pairs with the list.
    ''' </summary>
    Private Const Items As String = "/Sangokusi/Laws/Item"

    ''' <summary>
    ''' Same mapping as for AppoSentence, except that this form's add button is Button1.
    ''' </summary>
    Private Shared Function PartsOf(ByVal frm As Laws) As TemplateChecks.Parts
        Return New TemplateChecks.Parts With {.Title = frm.TextBox1, .Text = frm.TextBox2, .List = frm.ListBox1, _
            .Add = frm.Button1, .Up = frm.btnUp, .Down = frm.btnDown, .CheckTitle = AddressOf frm.CheckTitle, _
            .Update = AddressOf frm.ItemUpdate, .Delete = AddressOf frm.ItemDelete}
    End Function

    <Fact>
    Public Sub NewEntriesAreSavedAndSelected()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Laws = env.Open(Of Laws)()
            ' AddThree itself asserts that each add is written to the file and selected in the
            ' list.
            TemplateChecks.AddThree(PartsOf(frm), PATH_Laws, Items)
        End Using
    End Sub

    <Fact>
    Public Sub CheckTitleRefusesABlankTitle()
        Using env As New TestEnv
            env.StartMain()
            TemplateChecks.CheckTitleRules(PartsOf(env.Open(Of Laws)()))
        End Using
    End Sub

    <Fact>
    Public Sub MoveUpdateAndDeleteFollowTheSelection()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Laws = env.Open(Of Laws)()
            ' MoveUpdateDelete relies on the A, B, C order that AddThree leaves.
            TemplateChecks.AddThree(PartsOf(frm), PATH_Laws, Items)
            TemplateChecks.MoveUpdateDelete(PartsOf(frm), PATH_Laws, Items)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesBothBoxesAndTheSelection()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Laws = env.Open(Of Laws)()
            TemplateChecks.AddThree(PartsOf(frm), PATH_Laws, Items)
            ' After AddThree, C is selected and both boxes are filled, so this shows that Button4
            ' clears the selection as well as the text.
            frm.Button4.PerformClick()
            Assert.Equal("", frm.TextBox1.Text)
            Assert.Equal("", frm.TextBox2.Text)
            Assert.Equal(-1, frm.ListBox1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub RemainingBytesCountFromMaxLawLength()
        Using env As New TestEnv
            env.StartMain()
            Dim frm As Laws = env.Open(Of Laws)()
            ' Only TextBox2 is counted here, against MAX_LAW_LENGTH.
            TemplateChecks.RemainingBytes(frm.TextBox2, frm.lblNokoriNum, frm.lblNokoriTitle, MAX_LAW_LENGTH)
        End Using
    End Sub
End Class
