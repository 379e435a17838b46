<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnUpChara = New System.Windows.Forms.Button
        Me.btnUpCountry = New System.Windows.Forms.Button
        Me.btnUpLogin = New System.Windows.Forms.Button
        Me.btnTime1 = New System.Windows.Forms.Button
        Me.btnTime2 = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnUpAll = New System.Windows.Forms.Button
        Me.btnLogin = New System.Windows.Forms.Button
        Me.btnCharaInfo = New System.Windows.Forms.Button
        Me.btnLogView = New System.Windows.Forms.Button
        Me.btnResetCharaInfo = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLaws = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnServer = New System.Windows.Forms.Button
        Me.btnAnalysis = New System.Windows.Forms.Button
        Me.btnAppoSentence = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUpChara
        '
        Me.btnUpChara.Location = New System.Drawing.Point(15, 84)
        Me.btnUpChara.Name = "btnUpChara"
        Me.btnUpChara.Size = New System.Drawing.Size(101, 26)
        Me.btnUpChara.TabIndex = 830
        Me.btnUpChara.Text = "所属国情報更新"
        Me.btnUpChara.UseVisualStyleBackColor = True
        '
        'btnUpCountry
        '
        Me.btnUpCountry.Location = New System.Drawing.Point(15, 53)
        Me.btnUpCountry.Name = "btnUpCountry"
        Me.btnUpCountry.Size = New System.Drawing.Size(101, 25)
        Me.btnUpCountry.TabIndex = 820
        Me.btnUpCountry.Text = "国情報更新"
        Me.btnUpCountry.UseVisualStyleBackColor = True
        '
        'btnUpLogin
        '
        Me.btnUpLogin.Location = New System.Drawing.Point(15, 118)
        Me.btnUpLogin.Name = "btnUpLogin"
        Me.btnUpLogin.Size = New System.Drawing.Size(101, 25)
        Me.btnUpLogin.TabIndex = 840
        Me.btnUpLogin.Text = "ログイン状況更新"
        Me.btnUpLogin.UseVisualStyleBackColor = True
        '
        'btnTime1
        '
        Me.btnTime1.Location = New System.Drawing.Point(21, 10)
        Me.btnTime1.Name = "btnTime1"
        Me.btnTime1.Size = New System.Drawing.Size(109, 30)
        Me.btnTime1.TabIndex = 110
        Me.btnTime1.Text = "更新時間確認"
        Me.btnTime1.UseVisualStyleBackColor = True
        '
        'btnTime2
        '
        Me.btnTime2.Location = New System.Drawing.Point(21, 50)
        Me.btnTime2.Name = "btnTime2"
        Me.btnTime2.Size = New System.Drawing.Size(109, 30)
        Me.btnTime2.TabIndex = 120
        Me.btnTime2.Text = "更新表作成"
        Me.btnTime2.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(291, 214)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(101, 36)
        Me.btnExit.TabIndex = 999
        Me.btnExit.Text = "終了(&C)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnUpAll
        '
        Me.btnUpAll.Location = New System.Drawing.Point(15, 18)
        Me.btnUpAll.Name = "btnUpAll"
        Me.btnUpAll.Size = New System.Drawing.Size(101, 29)
        Me.btnUpAll.TabIndex = 810
        Me.btnUpAll.Text = "全て更新"
        Me.btnUpAll.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(21, 90)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(109, 30)
        Me.btnLogin.TabIndex = 130
        Me.btnLogin.Text = "ログイン状況確認"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnCharaInfo
        '
        Me.btnCharaInfo.Location = New System.Drawing.Point(152, 10)
        Me.btnCharaInfo.Name = "btnCharaInfo"
        Me.btnCharaInfo.Size = New System.Drawing.Size(100, 30)
        Me.btnCharaInfo.TabIndex = 210
        Me.btnCharaInfo.Text = "更新時間入力"
        Me.btnCharaInfo.UseVisualStyleBackColor = True
        '
        'btnLogView
        '
        Me.btnLogView.Location = New System.Drawing.Point(21, 130)
        Me.btnLogView.Name = "btnLogView"
        Me.btnLogView.Size = New System.Drawing.Size(109, 30)
        Me.btnLogView.TabIndex = 140
        Me.btnLogView.Text = "近況ログ確認"
        Me.btnLogView.UseVisualStyleBackColor = True
        '
        'btnResetCharaInfo
        '
        Me.btnResetCharaInfo.Location = New System.Drawing.Point(153, 50)
        Me.btnResetCharaInfo.Name = "btnResetCharaInfo"
        Me.btnResetCharaInfo.Size = New System.Drawing.Size(99, 30)
        Me.btnResetCharaInfo.TabIndex = 220
        Me.btnResetCharaInfo.Text = "更新時間リセット"
        Me.btnResetCharaInfo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 267)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(415, 15)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "三国志NET軍師支援ソフト"
        '
        'btnLaws
        '
        Me.btnLaws.Location = New System.Drawing.Point(152, 90)
        Me.btnLaws.Name = "btnLaws"
        Me.btnLaws.Size = New System.Drawing.Size(100, 30)
        Me.btnLaws.TabIndex = 230
        Me.btnLaws.Text = "国法管理"
        Me.btnLaws.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnServer)
        Me.GroupBox1.Controls.Add(Me.btnUpAll)
        Me.GroupBox1.Controls.Add(Me.btnUpChara)
        Me.GroupBox1.Controls.Add(Me.btnUpCountry)
        Me.GroupBox1.Controls.Add(Me.btnUpLogin)
        Me.GroupBox1.Location = New System.Drawing.Point(276, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(127, 188)
        Me.GroupBox1.TabIndex = 800
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "サーバー情報取得"
        '
        'btnServer
        '
        Me.btnServer.Location = New System.Drawing.Point(15, 149)
        Me.btnServer.Name = "btnServer"
        Me.btnServer.Size = New System.Drawing.Size(100, 29)
        Me.btnServer.TabIndex = 850
        Me.btnServer.Text = "サーバー変更"
        Me.btnServer.UseVisualStyleBackColor = True
        '
        'btnAnalysis
        '
        Me.btnAnalysis.Location = New System.Drawing.Point(21, 168)
        Me.btnAnalysis.Name = "btnAnalysis"
        Me.btnAnalysis.Size = New System.Drawing.Size(109, 30)
        Me.btnAnalysis.TabIndex = 150
        Me.btnAnalysis.Text = "戦力分析"
        Me.btnAnalysis.UseVisualStyleBackColor = True
        Me.btnAnalysis.Visible = False
        '
        'btnAppoSentence
        '
        Me.btnAppoSentence.Location = New System.Drawing.Point(152, 130)
        Me.btnAppoSentence.Name = "btnAppoSentence"
        Me.btnAppoSentence.Size = New System.Drawing.Size(100, 30)
        Me.btnAppoSentence.TabIndex = 240
        Me.btnAppoSentence.Text = "登用文作成支援"
        Me.btnAppoSentence.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 282)
        Me.Controls.Add(Me.btnAppoSentence)
        Me.Controls.Add(Me.btnAnalysis)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnLaws)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnResetCharaInfo)
        Me.Controls.Add(Me.btnLogView)
        Me.Controls.Add(Me.btnCharaInfo)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnTime2)
        Me.Controls.Add(Me.btnTime1)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "三国志NET軍師支援ソフト　Ver3.0.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUpChara As System.Windows.Forms.Button
    Friend WithEvents btnUpCountry As System.Windows.Forms.Button
    Friend WithEvents btnUpLogin As System.Windows.Forms.Button
    Friend WithEvents btnTime1 As System.Windows.Forms.Button
    Friend WithEvents btnTime2 As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnUpAll As System.Windows.Forms.Button
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnCharaInfo As System.Windows.Forms.Button
    Friend WithEvents btnLogView As System.Windows.Forms.Button
    Friend WithEvents btnResetCharaInfo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLaws As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnServer As System.Windows.Forms.Button
    Friend WithEvents btnAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnAppoSentence As System.Windows.Forms.Button

End Class
