Option Explicit On
Option Strict On

''' <summary>
''' The marker functions compute 1-based Short positions and pass them to StrGet, which turns an
''' inclusive start..end pair into a Substring call. Every position must fit in Short, because
''' CShort throws OverflowException past 32767.
''' </summary>
Module StringFuncs
    ''' <summary>
    ''' 指定文字列1と指定文字列2に挟まれた文字列を取得する
    ''' num が正の場合は先頭から、負の場合は末尾から数えた num 番目を取得する
    ''' </summary>
    ''' <param name="str">[in]文字列</param>
    ''' <param name="str1">[in]開始文字列</param>
    ''' <param name="str2">[in]終了文字列</param>
    ''' <param name="num">[in]何番目か</param>
    ''' <returns>抜き取った文字列</returns>
    ''' <remarks></remarks>
    Public Function StrGetFind(ByVal str As String, ByVal str1 As String, ByVal str2 As String, _
                               Optional ByVal num As Short = 1) As String
        Dim endIdx As Integer
        Dim ret As String
        Dim startIdx As Integer

        ' Zero yields an empty string. Otherwise num-1 marker pairs are dropped from the front or
        ' the back, and then the remaining first or last pair is read.
        If num = 0 Then
            Return ""
        ElseIf num > 0 Then
            ' Each pass drops everything through the first str2 after str1. For "[a][bc][d]" with
            ' "[", "]" and num 2: startIdx is 2, endIdx is 2, str becomes "[bc][d]", and the final
            ' call returns "bc".
            Do While num > 1
                startIdx = str.IndexOf(str1) + str1.Length + 1
                endIdx = str.IndexOf(str2, startIdx - 1)
                str = str.Substring(endIdx + str2.Length)
                num -= 1S
            Loop
            ret = StrGetFindFirstToFirst(str, str1, str2, 1)
        Else
            ' Each pass cuts the string just after the start of the last str1 before the last
            ' str2. For "[a][bc][d]" with num -2: endIdx is 9 and startIdx is 9, so str becomes
            ' "[a][bc][". Its last "]" is at 6, so the final call returns "bc".
            Do While num < -1
                endIdx = str.LastIndexOf(str2)
                startIdx = str.LastIndexOf(str1, endIdx) + str1.Length + 1
                str = str.Substring(0, startIdx - str1.Length)
                num += 1S
            Loop
            ret = StrGetFindLastToLast(str, str1, str2, 1)
        End If

        Return ret
    End Function

    ''' <summary>
    ''' 最初の開始文字列から最初の終了文字列までの文字列を取得する
    ''' </summary>
    Public Function StrGetFindFirstToFirst(ByVal str As String, ByVal str1 As String, ByVal str2 As String, _
                                           Optional ByVal num As Short = 1) As String
        Dim endIdx As Integer
        Dim ret As String
        Dim startIdx As Integer = str.IndexOf(str1) + str1.Length + 1

        ' startIdx is the 1-based position after str1, so searching from startIdx - 1 finds str2
        ' from that character on. The 0-based index of str2 equals the 1-based position of the
        ' last character before it. For "a[bc]d": startIdx is 3, endIdx is 4, and the result is
        ' "bc". A missing str2 gives endIdx -1, and Substring throws ArgumentOutOfRangeException.
        endIdx = str.IndexOf(str2, startIdx - 1)
        ret = StrGet(str, CShort(startIdx), CShort(endIdx))

        Return ret
    End Function

    ''' <summary>
    ''' 最初の開始文字列から最後の終了文字列までの文字列を取得する
    ''' </summary>
    Public Function StrGetFindFirstToLast(ByVal str As String, ByVal str1 As String, ByVal str2 As String, _
                                          Optional ByVal num As Short = 1) As String
        Dim endIdx As Integer
        Dim ret As String
        Dim startIdx As Integer = str.IndexOf(str1) + str1.Length + 1

        endIdx = str.LastIndexOf(str2)
        ret = StrGet(str, CShort(startIdx), CShort(endIdx))

        Return ret
    End Function

    ''' <summary>
    ''' 最後の開始文字列から最初の終了文字列までの文字列を取得する
    ''' </summary>
    Public Function StrGetFindLastToFirst(ByVal str As String, ByVal str1 As String, ByVal str2 As String, _
                                          Optional ByVal num As Short = 1) As String
        Dim endIdx As Integer
        Dim ret As String
        ' Works like StrGetFindFirstToFirst but starts after the last str1. For "x[a]y[b]z":
        ' startIdx is 7, endIdx is 7, and the result is "b".
        Dim startIdx As Integer = str.LastIndexOf(str1) + str1.Length + 1

        endIdx = str.IndexOf(str2, startIdx - 1)
        ret = StrGet(str, CShort(startIdx), CShort(endIdx))

        Return ret
    End Function

    ''' <summary>
    ''' 最後の終了文字列とその前の開始文字列に挟まれた文字列を取得する
    ''' </summary>
    Public Function StrGetFindLastToLast(ByVal str As String, ByVal str1 As String, ByVal str2 As String, _
                                         Optional ByVal num As Short = 1) As String
        Dim endIdx As Integer = str.LastIndexOf(str2)
        Dim ret As String
        ' LastIndexOf with a start index searches backwards, so the str1 used is the nearest one
        ' before the last str2. "x[a]y[b]z" gives endIdx 7, startIdx 7 and "b".
        Dim startIdx As Integer = str.LastIndexOf(str1, endIdx) + str1.Length + 1

        ret = StrGet(str, CShort(startIdx), CShort(endIdx))

        Return ret
    End Function

    ''' <summary>
    ''' 2013/01/15 一応作成済み
    ''' 単純に文字列を指定長取得し返却する
    ''' 抜き取り文字列の開始終了位置の指定が無い場合、終端を文字列長とみなす
    ''' </summary>
    ''' <param name="str">[in]文字列</param>
    ''' <param name="startP">[in]開始位置(Index値)</param>
    ''' <param name="endP">[in]終端位置(Index値)</param>
    ''' <returns>str:抜き取った文字列</returns>
    ''' <remarks></remarks>
    Public Function StrGet(ByVal str As String, _
                           ByVal startP As Short, _
                           Optional ByVal endP As Short = 0) As String
        '終端指定が無い場合、文字列長を終端位置とみなす
        If endP = 0 Then
            ' With endP 0 the tail from 1-based startP is returned, so an end index that computes
            ' to 0 yields the whole tail.
            StrGet = str.Substring(startP - 1)
        Else
            ' Both positions are 1-based and inclusive: "abcdef", 2, 4 gives Substring(1, 3) =
            ' "bcd". An endP one less than startP gives an empty string.
            StrGet = str.Substring(startP - 1, endP - startP + 1)
        End If

    End Function

    ''' <summary>
    ''' 2013/01/15 一応作成済み
    ''' 単純に文字列をカットし返却する
    ''' カット文字列の開始終了位置の指定が無い場合、先頭からint値文字列をカットする
    ''' </summary>
    ''' <param name="str">[in]文字列</param>
    ''' <param name="startP">[in]開始位置(Index値)</param>
    ''' <param name="endP">[in]終端位置(Index値)</param>
    ''' <returns>str:抜き取った文字列</returns>
    ''' <remarks></remarks>
    Public Function StrCut(ByVal str As String, _
                           ByVal startP As Short, _
                           Optional ByVal endP As Short = 0) As String

        If endP = 0 Then
            ' Without endP the first startP characters are kept: "abcdef", 3 gives "abc".
            StrCut = str.Substring(0, startP)
        Else
            ' Otherwise 1-based positions startP..endP are removed: "abcdef", 2, 4 gives "a" +
            ' "ef" = "aef".
            Dim str1 As String = str.Substring(0, startP - 1)
            Dim str2 As String = str.Substring(endP)

            StrCut = str1 + str2
        End If

    End Function

    ''' <summary>
    ''' 指定文字列の文字数を返す
    ''' </summary>
    ''' <param name="str1">[in] 文字列1</param>
    ''' <returns>文字数</returns>
    ''' <remarks></remarks>
    Public Function GetStringNumCount(ByVal str1 As String) As Integer
        GetStringNumCount = str1.Length
    End Function

    ''' <summary>
    ''' 指定文字列の文字長を返す(半角・全角考慮・全て2Byteカウント)
    ''' </summary>
    ''' <param name="str1">[in] 文字列1</param>
    ''' <returns>文字長</returns>
    ''' <remarks></remarks>
    Public Function GetStringLengthALL2Bytes(ByVal str1 As String) As Integer
        Dim ret As Integer

        ' Counts UTF-16 bytes, 2 per code unit, so "aあ" gives 4.
        ret = System.Text.Encoding.Unicode.GetByteCount(str1)

        Return ret
    End Function

    ''' <summary>
    ''' 指定文字列の文字長を返す(半角・全角考慮)
    ''' </summary>
    ''' <param name="str1">[in] 文字列1</param>
    ''' <returns>文字長</returns>
    ''' <remarks></remarks>
    Public Function GetStringLength(ByVal str1 As String) As Integer
        Dim ret As Integer

        ' Shift_JIS takes 1 byte for half-width characters and 2 for full-width ones, so "aあ"
        ' gives 3.
        ret = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(str1)

        Return ret
    End Function

    ''' <summary>
    ''' 未入力・未選択チェック
    ''' </summary>
    ''' <param name="str">[in] チェックする文字列</param>
    ''' <returns>True:入力あり / False:未入力 </returns>
    ''' <remarks></remarks>
    Public Function CheckStrInput(ByVal str As String) As Boolean
        Dim ret As Boolean
        Dim wk As String

        ret = True

        ' In VB string comparison Nothing equals "", so both null and empty input return False
        ' here.
        If str = Nothing Then
            ret = False
        Else
            ' Only ASCII spaces and full-width spaces (U+3000) are trimmed, so input made only of
            ' tabs or line breaks counts as entered.
            wk = str.Trim(" "c, "　"c)

            If wk.Length = 0 Then
                ret = False
            End If
        End If

        Return ret
    End Function

    ''' <summary>
    ''' 文字の入れ替えを行う
    ''' </summary>
    ''' <param name="str1">[in/out] 入れ替え対象文字列1</param>
    ''' <param name="str2">[in/out] 入れ替え対象文字列2</param>
    ''' <remarks></remarks>
    Public Sub changeStr(ByRef str1 As String, ByRef str2 As String)
        Dim str As String

        str = str1
        str1 = str2
        str2 = str

    End Sub

    ''' <summary>
    ''' 文字列中の文字を数える
    ''' </summary>
    ''' <param name="str1">[in] 対象文字列</param>
    ''' <param name="targetString">[in] 数える対象文字</param>
    ''' <returns>数えた数</returns>
    ''' <remarks></remarks>
    Public Function CountStr(ByVal str1 As String, ByVal targetString As String) As Integer
        Dim ret As Integer

        ' Counts non-overlapping matches from the length lost by removing them: "aaa" with "aa"
        ' leaves "a", and (3 - 1) \ 2 = 1. An empty targetString makes Replace throw
        ' ArgumentException.
        ret = (str1.Length - str1.Replace(targetString, "").Length) \ targetString.Length

        Return ret
    End Function

End Module
