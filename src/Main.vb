Public Class Main

    ''' <summary>
    ''' Runs SanInitialize first, then sets OnlineMode, then selects btnUpAll. Without the Select
    ''' call, focus would start on btnTime1, which has the lowest TabIndex (110) among the focusable
    ''' controls; Label1's 100 does not count because a label takes no focus.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SanInitialize()
        ' OnlineMode is assigned only after SanInitialize returns, so any value SanInitialize
        ' leaves in it is replaced by True.
        OnlineMode = True
        Me.btnUpAll.Select()
    End Sub

    'ボタン1　終了
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    '全て更新
    Private Sub btnUpAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpAll.Click
        ' FullInit runs synchronously on the UI thread, so the message box appears only after both
        ' update calls have returned. If either call throws, the exception leaves this handler
        ' before the message is shown.
        FullInit()
        MessageBox.Show("更新が終了しました。")
    End Sub

    '全て更新実処理
    Sub FullInit()
        ' update_chara always runs before update_Login. Both are reached here only through the
        ' btnUpAll click, and each is also reachable alone through its own button.
        Call update_chara()
        Call update_Login()
    End Sub

    '国情報を更新
    Private Sub btnUpCountry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpCountry.Click
        ' This calls the same update_chara routine as the btnUpChara handler. The two buttons
        ' differ only in the result message they show.
        Call update_chara()
        MessageBox.Show("国情報を更新しました。", "結果通知")
    End Sub

    'キャラ、所属国情報を更新
    Private Sub btnUpChara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpChara.Click
        Call update_chara()
        MessageBox.Show("所属国情報を更新しました。", "結果通知")
    End Sub

    'ログイン状況更新
    Private Sub btnUpLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpLogin.Click
        Call update_Login()
        MessageBox.Show("ログイン状況情報を更新しました。", "結果通知")
    End Sub

    '更新時間確認
    Private Sub btnTime1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTime1.Click
        Call Show_Time1()
    End Sub

    '更新時間表
    Private Sub btnTime2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTime2.Click
        Call Show_Time2()
    End Sub

    'ログイン状況確認
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Call Show_Login()
    End Sub

    'キャラ情報確認
    Private Sub btnCharaInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCharaInfo.Click
        Call Show_CharaInfo()
    End Sub

    'キャラ戦力分析（オプション機能）
    Private Sub btnAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalysis.Click
        ' btnAnalysis is created with Visible = False, so this handler runs only if the button is
        ' made visible. It also has no GotFocus handler, so Label1 keeps the previous text when it
        ' gets focus.
        Call Show_Analysis()
    End Sub
    
    '近況ログ閲覧
    Private Sub btnLogView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogView.Click
        Call Show_LogView()
    End Sub

    'リセットボタン
    Private Sub btnResetCharaInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetCharaInfo.Click
        Dim result As DialogResult
        ' Deletion goes ahead only when the user answers Yes. Any other result leaves the file at
        ' PATH_CharaInfo as it was.
        result = MessageBox.Show("入力した更新時間データを削除してしまってよろしいですか？削除すると元に戻せません。", _
                                   "確認", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question)

        If result = DialogResult.Yes Then
            ' File.Delete raises no error when the file is already absent, so the reset also works
            ' when nothing has been saved yet. The delete happens first so that makeCharaInfo
            ' always runs with no file at PATH_CharaInfo.
            System.IO.File.Delete(PATH_CharaInfo)
            SanFuncs.makeCharaInfo()
        End If
    End Sub


    '更新時間確認画面を表示
    Private Sub btnTime1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTime1.GotFocus
        ' Each GotFocus handler below writes a one-line hint for its button into Label1, which is
        ' docked at the bottom of the form. The hint changes only when a button gains focus by Tab
        ' or by click, not when the mouse hovers over it, and it stays until another button with a
        ' handler gains focus.
        Me.Label1.Text = "更新時間確認画面を表示します。"
    End Sub

    '更新時間表自動作成画面を表示
    Private Sub btnTime2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTime2.GotFocus
        Me.Label1.Text = "更新時間表自動作成画面を表示します。"
    End Sub

    'ログイン状況確認画面を表示
    Private Sub btnLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogin.GotFocus
        Me.Label1.Text = "ログイン状況確認画面を表示します。"
    End Sub

    '近況ログ確認画面を表示
    Private Sub btnLogView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogView.GotFocus
        Me.Label1.Text = "近況ログ確認画面を表示します。"
    End Sub

    '更新時間入力を表示
    Private Sub btnCharaInfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCharaInfo.GotFocus
        Me.Label1.Text = "更新時間入力画面を表示します。"
    End Sub

    '更新時間リセットを表示
    Private Sub btnResetCharaInfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetCharaInfo.GotFocus
        Me.Label1.Text = "今まで入力した更新時間情報を削除します。削除すると元に戻せません。"
    End Sub

    '国法管理を表示
    Private Sub btnLaws_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLaws.GotFocus
        Me.Label1.Text = "国法の管理画面を表示します。"
    End Sub

    '登用文作成支援を表示
    Private Sub btnAppoSentence_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAppoSentence.GotFocus
        Me.Label1.Text = "登用文作成支援画面を表示します。"
    End Sub

    'サーバー情報取得を表示
    Private Sub btnUpAll_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpAll.GotFocus
        Me.Label1.Text = "国情報、所属国情報、ログイン状況を全て更新します。"
    End Sub

    '国情報を更新します。
    Private Sub btnUpCountry_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpCountry.GotFocus
        Me.Label1.Text = "国情報を更新します。"
    End Sub

    '所属国情報を更新します。
    Private Sub btnUpChara_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpChara.GotFocus
        Me.Label1.Text = "所属国情報を更新します。"
    End Sub

    'ログイン状況を更新します。
    Private Sub btnUpLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpLogin.GotFocus
        Me.Label1.Text = "ログイン状況を更新します。"
    End Sub

    'サーバー選択画面を表示します。
    Private Sub btnServer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnServer.GotFocus
        Me.Label1.Text = "サーバー選択画面を表示します。"
    End Sub

    'アプリケーションを終了します。
    Private Sub btnExit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.GotFocus
        Me.Label1.Text = "アプリケーションを終了します。"
    End Sub

    ''' <summary>
    ''' btnLaws, btnAppoSentence and btnServer only open their screens. Unlike the update buttons,
    ''' they show no completion message.
    ''' </summary>
    Private Sub btnLaws_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaws.Click
        Show_Laws()
    End Sub

    Private Sub btnAppoSentence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppoSentence.Click
        Show_AppoSentence()
    End Sub

    Private Sub btnServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServer.Click
        Show_Server()
    End Sub

End Class
