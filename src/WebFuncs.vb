Option Explicit On
Option Strict On

Imports System.Net

Module WebFuncs
    ''' <summary>
    ''' 指定URLからファイルをダウンロードし、指定パスに保存する
    ''' </summary>
    ''' <param name="url">[in]指定URL</param>
    ''' <param name="saveName">[in]保存ファイル名</param>
    ''' <param name="savePath">[in]保存パス</param>
    ''' <remarks></remarks>
    Public Sub f_download(ByVal url As String, ByVal saveName As String, _
                          Optional ByVal savePath As String = "")
        Dim str As String
        Dim client As WebClient

        If savePath = "" Then
            str = Application.ExecutablePath
            ' The executable's folder keeps its trailing backslash, so saveName is appended
            ' directly, while a caller's savePath needs its own separator. DownloadFile blocks
            ' until the transfer finishes and overwrites an existing file.
            savePath = Microsoft.VisualBasic.Left(str, str.LastIndexOf("\") + 1)
        End If

        client = New WebClient()
        '実体の保存場所にコピー
        Try
            client.DownloadFile(url, savePath & saveName)
        Finally
            client.Dispose()
        End Try

    End Sub
End Module
