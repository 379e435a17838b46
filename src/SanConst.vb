''' <summary>
''' Holds app-wide values as Public Shared fields rather than Const, so any code can reassign them
''' and every reader sees the change.
''' </summary>
Public Class SanConst
    'パス群
    Public Shared PATH_SanNetINI As String = "userdata/SanNetINI.xml"
    ''' <summary>
    ''' Paths are relative, so they resolve against the process's current working directory at the
    ''' time of use.
    ''' </summary>
    Public Shared PATH_country As String = "data/country.xml"
    Public Shared PATH_Chara As String = "data/chara.xml"
    Public Shared PATH_CharaInfo As String = "userdata/charaInfo.xml"
    Public Shared PATH_Login As String = "data/Login.xml"
    Public Shared PATH_Laws As String = "userdata/Laws.xml"
    Public Shared PATH_AppoSentence As String = "userdata/AppoSentence.xml"
    Public Shared PATH_Design As String = ""
    'ノードパス群
    Public Shared Nodes_AppoSentence As String = "/Sangokusi/AppoSentence"
    'データセット群
    Public Shared DS_country As New Data.DataSet("国")
    ''' <summary>
    ''' Each DataSet is built once, when the class is first used, and shared by all callers; the
    ''' argument only sets its DataSetName.
    ''' </summary>
    Public Shared DS_Chara As New Data.DataSet("所属国")
    Public Shared DS_CharaInfo As New Data.DataSet("キャラ詳細")
    Public Shared DS_Login As New Data.DataSet("ログイン状況")
    Public Shared DS_Design As New Data.DataSet("設定")
    'アレイリスト
    Public Shared ListCountry As New ArrayList
    Public Shared ListCountryALL As New ArrayList
    Public Shared ListChara As New ArrayList
    Public Shared Turbo1 As String = "http://turbo1.example/game/"
    Public Shared Turbo2 As String = "http://turbo2.example/game/"
    Public Shared Turbo3 As String = ""
    Public Shared Normal1 As String = "http://normal1.example/game/"
    Public Shared Normal2 As String = "http://normal2.example/game/"
    Public Shared Normal3 As String = ""
    ''' <summary>
    ''' Length caps are plain Integers that can be changed at run time, like the other fields.
    ''' </summary>
    Public Shared MAX_LAW_LENGTH As Integer = 500
    Public Shared MAX_APPO_SENTENCE_LENGTH As Integer = 120
End Class
