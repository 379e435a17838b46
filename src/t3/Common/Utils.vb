Namespace t3.Common
    ''' <summary>
    ''' Instance method FormLocationSet sits beside shared helpers. They create, reuse and show
    ''' forms, and they turn database values, which may be DBNull or Nothing, into strings and
    ''' numbers.
    ''' </summary>
    Public Class Utils

#Region "Private定数"

        ''' <summary>
        ''' Sentinel for FormShow's optional arguments: a value equal to -9999 means leave that
        ''' property unchanged, so FormShow can never set a coordinate or size of exactly -9999. It
        ''' is also not a FormBorderStyle member, so the default keeps the form's current border.
        ''' </summary>
        Private Const NON_SET_VALUE As Integer = -9999

#End Region

#Region "公開関数"

        ''' <summary>
        ''' 親フォームと子フォームの位置関係を設定する
        ''' </summary>
        ''' <param name="ParentForm">親フォーム</param>
        ''' <param name="ChildForm">子フォーム</param>
        ''' <remarks></remarks>
        Public Sub FormLocationSet(ByVal ParentForm As System.Windows.Forms.Form, ByVal ChildForm As System.Windows.Forms.Form)

            ' Makes the child cover the parent exactly by copying location and size. Nothing is
            ' shown or owned. UpperFormSetting does the same as a shared method.
            ChildForm.Location = ParentForm.Location
            ChildForm.Size = ParentForm.Size

        End Sub

        ''' <summary>
        ''' 既存のフォームに新しい値を入れる
        ''' </summary>
        ''' <param name="create">新しいフォーム</param>
        ''' <param name="createType"></param>
        ''' <returns>新しいフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function NewForm( _
         ByVal create As System.Windows.Forms.Form, _
         ByVal createType As Type) As System.Windows.Forms.Form

            ' Passes no owner; the chain ends at the four-argument overload.
            Return NewForm(Nothing, create, createType)

        End Function

        ''' <summary>
        ''' 既存のフォームに新しい値を入れます
        ''' </summary>
        ''' <param name="owner">オーナ</param>
        ''' <param name="create">新規作成するフォーム</param>
        ''' <param name="createType">新規作成元</param>
        ''' <returns>新しいフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function NewForm( _
          ByVal owner As System.Windows.Forms.Form, _
          ByVal create As System.Windows.Forms.Form, _
          ByVal createType As Type) As System.Windows.Forms.Form

            Return NewForm(owner, create, createType, True)

        End Function

        ''' <summary>
        ''' 既存のフォームに新しい値を入れます
        ''' </summary>
        ''' <param name="owner">オーナ</param>
        ''' <param name="create">新規作成するフォーム</param>
        ''' <param name="createType">新規作成元</param>
        ''' <returns>新しいフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function NewForm( _
          ByVal owner As System.Windows.Forms.Form, _
          ByVal create As System.Windows.Forms.Form, _
          ByVal createType As Type, _
          ByVal watchClosing As Boolean) As System.Windows.Forms.Form

            ' The result is always the form passed in create, whatever the other arguments are.
            ' Unlike CreateForm, nothing is created, disposed or hooked.
            Return create

        End Function

        Public Shared Sub FormShow2(ByVal ChildForm As System.Windows.Forms.Form)

            ' Shows the form modeless with its own position, size and taskbar settings, unlike
            ' FormShow.
            ChildForm.Show()

        End Sub

        Public Shared Sub UpperFormSetting(ByVal fromForm As System.Windows.Forms.Form, ByVal toForm As System.Windows.Forms.Form)

            toForm.Location = fromForm.Location
            toForm.Size = fromForm.Size

        End Sub

        ''' <summary>
        ''' カラーが同値のものか調べます。
        ''' </summary>
        ''' <param name="argColor1">色1</param>
        ''' <param name="argColor2">色2</param>
        ''' <returns>True:同値なら</returns>
        ''' <remarks></remarks>
        Public Shared Function IsSameColor(ByVal argColor1 As System.Drawing.Color, _
                           ByVal argColor2 As System.Drawing.Color) As Boolean
            ' Only red, green and blue are compared, so alpha and color names are ignored.
            ' Color.FromArgb(0, 255, 0, 0) matches Color.Red here, which the Color equality
            ' operator would reject.
            If argColor1.R = argColor2.R AndAlso _
            argColor1.G = argColor2.G AndAlso _
            argColor1.B = argColor2.B Then

                Return True
            End If
            Return False
        End Function

        Public Shared Function CreateForm( _
          ByVal owner As System.Windows.Forms.Form, _
          ByVal create As System.Windows.Forms.Form, _
          ByVal createType As Type) As System.Windows.Forms.Form

            ' Defaults watchClosing to True, so a modeless form is hidden instead of closed.
            Return CreateForm(owner, create, createType, True)

        End Function

        ''' <summary>
        ''' フォームを生成します。
        ''' </summary>
        ''' <param name="owner">オーナー</param>
        ''' <param name="create">新規作成するフォーム</param>
        ''' <param name="watchClosing">隠すことができるフォームかどうか。trueを指定すると、
        ''' ビューのFormClosingイベントをフックし、終了を防止してかわりに隠すようにする。</param>
        ''' <returns>新しいフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateForm( _
          ByVal owner As System.Windows.Forms.Form, _
          ByVal create As System.Windows.Forms.Form, _
          ByVal createType As Type, _
          ByVal watchClosing As Boolean) As System.Windows.Forms.Form

            ' The previous instance is disposed before the new one is built, and any exception
            ' from Dispose is swallowed. Every non-Nothing Form passes the IDisposable test, so
            ' only Nothing skips this step.
            If create IsNot Nothing AndAlso TypeOf create Is IDisposable Then

                Try
                    With create
                        .Dispose()
                    End With

                Catch e As Exception

                End Try

            End If

            ' createType needs a public parameterless constructor and must derive from Form, or
            ' CreateInstance or CType throws. Each call yields a fresh instance, and the caller
            ' must keep it, since the form passed in create is now disposed.
            Dim loadForm As System.Windows.Forms.Form = CType(Activator.CreateInstance(createType), System.Windows.Forms.Form)
            ' The owner is set only once its window handle exists; an owner without a handle
            ' leaves the new form unowned.
            If owner IsNot Nothing AndAlso owner.IsHandleCreated Then

                With loadForm

                    'オーナーフォームの設定
                    .Owner = owner

                End With

            End If

            If watchClosing Then
                ' Hooks the FormClosing event so a modeless form that the user closes is hidden
                ' rather than destroyed, and it can be shown again.
                AddHandler loadForm.FormClosing, AddressOf FormClosing
            End If

            Return loadForm

        End Function

        Public Shared Function CreateForm( _
         ByVal create As System.Windows.Forms.Form, _
         ByVal createType As Type) As System.Windows.Forms.Form

            ' No owner, and watchClosing True through the three-argument overload.
            Return CreateForm(Nothing, create, createType)

        End Function

        Private Shared Sub FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

            Dim sf As Form = CType(sender, Form)

            ' Hides and cancels only when no earlier handler cancelled, the form isn't modal and
            ' the user closes it, so a form shown with ShowDialog, or closed with its owner or the
            ' application, closes normally. For example, a user closing a modeless form leaves it
            ' hidden with this handler still attached.
            If e.Cancel = False AndAlso sf.Modal = False AndAlso e.CloseReason = CloseReason.UserClosing Then

                With sf

                    .Hide()

                End With

                e.Cancel = True

            End If

            Try

                ' Cancel is still False here only for a close that nobody cancelled. That close
                ' goes ahead, so the handler is detached, and exceptions while detaching are
                ' swallowed.
                If e.Cancel = False Then

                    RemoveHandler sf.FormClosing, AddressOf FormClosing

                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' 自由度を持ってフォームを表示する
        ''' </summary>
        ''' <param name="ChildForm">フォームの制御が可能な限り実行</param>
        ''' <param name="ChildWidth">省略可 オブジェクトの幅</param>
        ''' <param name="ChildHeight">省略可 オブジェクトの奥行</param>
        ''' <param name="ChildTop">省略可 オブジェクトの上邊</param>
        ''' <param name="ChildLeft">省略可 オブジェクトの左辺</param>
        ''' <remarks></remarks>
        Public Shared Sub FormShow(ByVal ChildForm As System.Windows.Forms.Form, _
                                   Optional ByVal ChildWidth As Integer = NON_SET_VALUE, _
                                   Optional ByVal ChildHeight As Integer = NON_SET_VALUE, _
                                   Optional ByVal ChildTop As Integer = NON_SET_VALUE, _
                                   Optional ByVal ChildLeft As Integer = NON_SET_VALUE, _
                                   Optional ByVal BorderStyle As Integer = NON_SET_VALUE)
            ' Set before Show; changing ShowInTaskbar on a visible form recreates its window
            ' handle.
            ChildForm.ShowInTaskbar = False

            ' Applied only when the number is a defined FormBorderStyle member, 0 to 6. For
            ' example, 3 becomes FixedDialog, while the -9999 default or 7 leaves the style as it
            ' is.
            If System.Enum.IsDefined(GetType(System.Windows.Forms.FormBorderStyle), BorderStyle) Then
                ChildForm.FormBorderStyle = CType(BorderStyle, System.Windows.Forms.FormBorderStyle)
            End If

            ' Geometry is assigned after Show, so these values replace the location that
            ' StartPosition chose when the form appeared.
            ChildForm.Show()

            ' Top, left, width and height are each applied on their own; any left at the sentinel
            ' keeps its current value.
            If ChildTop <> NON_SET_VALUE Then
                ChildForm.Top = ChildTop
            End If

            If ChildLeft <> NON_SET_VALUE Then
                ChildForm.Left = ChildLeft
            End If

            If ChildWidth <> NON_SET_VALUE Then
                ChildForm.Width = ChildWidth
            End If

            If ChildHeight <> NON_SET_VALUE Then
                ChildForm.Height = ChildHeight
            End If

        End Sub

        ''' <summary>
        ''' オブジェクトを適切に変換します。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <returns>変換に成功した場合は変換したフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CastInteger(ByVal value As Object) As Integer
            ' Uses 0 as the result for DBNull or Nothing.
            Return CastInteger(value, 0)
        End Function

        ''' <summary>
        ''' オブジェクトを適切に変換します。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <param name="DefaultValue">変換オブジェクトがNullの場合、あるいはキャスト失敗時に返される値</param>
        ''' <returns>変換に成功した場合は変換したフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CastInteger(ByVal value As Object, ByVal DefaultValue As Integer) As Integer

            ' DBNull and Nothing give DefaultValue; anything else goes through VB's runtime
            ' conversion. "12" becomes 12, and 2.5 becomes 2 by banker's rounding. Non-numeric
            ' text throws InvalidCastException instead of returning DefaultValue.
            If IsDBNull(value) OrElse IsNothing(value) Then
                Return DefaultValue
            Else
                Return CType(value, Integer)
            End If

        End Function

        ''' <summary>
        ''' オブジェクトを適切に変換します。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <returns>変換に成功した場合は変換したフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CastString(ByVal value As Object) As String
            Return CastString(value, "")
        End Function

        ''' <summary>
        ''' オブジェクトを適切に変換します。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <param name="DefaultValue">変換オブジェクトがNullの場合、あるいはキャスト失敗時に返される値</param>
        ''' <returns>変換に成功した場合は変換したフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CastString(ByVal value As Object, ByVal DefaultValue As String) As String

            If IsDBNull(value) OrElse IsNothing(value) Then
                Return DefaultValue
            Else
                ' Other values convert to their text form, so 12 becomes "12". An empty string is
                ' returned as it is, not replaced by DefaultValue.
                Return CType(value, String)
            End If

        End Function

        ''' <summary>
        ''' オブジェクトを適切に変換します。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <returns>変換に成功した場合は変換したフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CastDouble(ByVal value As Object) As Double
            Return CastDouble(value, 0)
        End Function

        ''' <summary>
        ''' オブジェクトを適切に変換します。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <param name="DefaultValue">変換オブジェクトがNullの場合、あるいはキャスト失敗時に返される値</param>
        ''' <returns>変換に成功した場合は変換したフォーム</returns>
        ''' <remarks></remarks>
        Public Shared Function CastDouble(ByVal value As Object, ByVal DefaultValue As Double) As Double

            If IsDBNull(value) OrElse IsNothing(value) Then
                Return DefaultValue
            Else
                ' Strings are parsed with the current culture, so "1.5" can fail where the decimal
                ' separator is a comma. Failures throw rather than return DefaultValue.
                Return CType(value, Double)
            End If

        End Function

        ''' <summary>
        ''' 指定した文字列が正規表現のパターンにマッチするかどうかを調べます。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <returns>判定した型が指定された文字列だった場合、True が返されます。</returns>
        ''' <remarks>[0-9]</remarks>
        Public Shared Function CheckRegular(ByVal value As Object) As Boolean

            ' [0-9]または-を含む正規表現オブジェクトを作成する
            Dim r As New System.Text.RegularExpressions.Regex( _
                "^[-.0-9]+$")

            ' 文字列を検索する
            Dim m As System.Text.RegularExpressions.Match = _
                r.Match(CType(value, String))

            ' 検索結果の取得
            Return m.Success

        End Function

        ''' <summary>
        ''' 指定した文字列が正規表現のパターンにマッチするかどうかを調べます。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <returns>判定した型が指定された文字列だった場合、True が返されます。</returns>
        ''' <remarks>[0-9]</remarks>
        Public Shared Function CheckNum(ByVal value As Object) As Boolean

            ' [0-9]を含む正規表現オブジェクトを作成する
            Dim r As New System.Text.RegularExpressions.Regex( _
                "^[0-9]+$")

            ' 文字列を検索する
            Dim m As System.Text.RegularExpressions.Match = _
                r.Match(CType(value, String))

            ' 検索結果の取得
            Return m.Success

        End Function

        ''' <summary>
        ''' 指定した文字列が電話番号のパターンにマッチするかどうかを調べます。
        ''' </summary>
        ''' <param name="value">変換するオブジェクト</param>
        ''' <returns>判定した型が指定された文字列だった場合、True が返されます。</returns>
        ''' <remarks>0は例外 現バージョン-.は許容文字 最新だと「-」のみ</remarks>
        Public Shared Function CheckTel(ByVal value As Object) As Boolean

            ' [0-9]-で構成される電話番号に対応する正規表現オブジェクトを作成する
            Dim r As New System.Text.RegularExpressions.Regex( _
                "^[-.0-9]+$")

            ' 文字列を検索する
            Dim m As System.Text.RegularExpressions.Match = _
                r.Match(CType(value, String))

            ' 検索結果の取得
            Return m.Success

        End Function

        ''' <summary>
        ''' DBから取得したデータをString型に変換します。
        ''' </summary>
        ''' <param name="obj">DBから取得したデータ</param>
        ''' <returns>String型に変換したデータ</returns>
        ''' <remarks></remarks>
        Public Shared Function MoveDBToStr(ByVal obj As Object) As String

            Dim str As String = ""

            ' Null判定
            If IsDBNull(obj) Or IsNothing(obj) Then
                Return str
            End If

            ' The null checks come first because converting DBNull.Value to String throws
            ' InvalidCastException. Other values become their text form.
            str = CType(obj, String)

            Return str

        End Function

        ''' <summary>
        ''' DBから取得したデータをString(数字)型に変換し、業務仕様の桁数をセットします。
        ''' </summary>
        ''' <param name="obj">DBから取得したデータ</param>
        ''' <param name="intLength">業務仕様の桁数(数字)</param>
        ''' <returns>String(数字)型に変換したデータ(ゼロサプレス)</returns>
        ''' <remarks></remarks>
        Public Shared Function MoveDBToStrNum(ByVal obj As Object, ByVal intLength As Integer) As String

            Dim str As String = ""

            ' Or evaluates both tests, and neither throws. DBNull, Nothing, a length below 1 and
            ' empty text all return "".
            If IsDBNull(obj) Or IsNothing(obj) Then
                Return str
            End If

            If intLength < 1 Then
                Return str
            End If

            ' Non-empty values are padded, not suppressed: Val reads the leading number, Format
            ' pads it with a mask of intLength zeros, and Right keeps the last intLength
            ' characters. With 5, "123" gives "00123", "12abc" gives "00012", and 1234567 keeps
            ' "34567".
            If CType(obj, String) = "" Then
                Return str
            End If
            ' 0サプレスして戻す
            Return Right(Format(Val(obj), str.PadLeft(intLength, "0"c)), intLength)

        End Function

        ''' <summary>
        ''' DBから取得したデータをStringに変換します。
        ''' </summary>
        ''' <param name="obj">DBから取得したデータ</param>
        ''' <returns>String型に変換したデータ</returns>
        ''' <remarks>key-function, DB→業務</remarks>
        Public Shared Function MoveDBToInt(ByVal obj As Object) As String

            Dim str As String = ""

            ' Null判定
            If IsDBNull(obj) Or IsNothing(obj) Then
                Return str
            End If

            ' Val reads the leading number and ignores spaces, so "12abc" gives "12", " 1 2" gives
            ' "12", and "abc" gives "0". The result is text.
            str = CType(Val(obj), String)

            Return str

        End Function

        ''' <summary>
        ''' DB書込み用にString型に変換します。
        ''' </summary>
        ''' <param name="str">DBに書込みを行うフォーム入力データ</param>
        ''' <returns>String型に変換したデータ</returns>
        ''' <remarks>key-function</remarks>
        Public Shared Function MoveStrToDB(ByVal str As Object) As String

            Dim ret As String

            ret = ""

            ' Null判定
            If IsDBNull(str) Or IsNothing(str) Then
                ' DBNull and Nothing become "", and any other value becomes its text form, the
                ' same result as MoveDBToStr.
                Return ""
            End If

            ' 取得データをString型に変換し、戻す
            ret = CType(str, String)

            Return ret

        End Function

        ''' <summary>
        ''' String(数字)に変換します。
        ''' </summary>
        ''' <param name="str">変換するデータ</param>
        ''' <param name="intLength">業務仕様の桁数(数字)</param>
        ''' <returns>変換したString(数字)型のデータ(ゼロサプレス)</returns>
        ''' <remarks>key-function</remarks>
        Public Shared Function MoveStrToStrNum(ByVal str As Object, ByVal intLength As Integer) As String

            Dim ret As String

            ret = ""

            ' Follows the same rules and padding as MoveDBToStrNum, so "7" with 3 gives "007".
            If IsDBNull(str) Or IsNothing(str) Then
                Return ret
            End If

            If intLength < 1 Then
                Return ret
            End If

            If CType(str, String) = "" Then
                Return ret
            End If
            ' 0サプレスして戻す
            Return Right(Format(Val(str), ret.PadLeft(intLength, "0"c)), intLength)

        End Function

        ''' <summary>
        ''' Stringに変換します。
        ''' </summary>
        ''' <param name="str">変換するデータ</param>
        ''' <returns>変換したString型のデータ</returns>
        ''' <remarks>key-function</remarks>
        Public Shared Function MoveStrToInt(ByVal str As Object) As String

            Dim ret As String

            ret = ""

            If IsDBNull(str) Or IsNothing(str) Then
                Return ""
            End If

            ' Same Val conversion as MoveDBToInt: "3.50" gives "3.5".
            ret = CType(Val(str), String)

            Return ret

        End Function

        ''' <summary>
        ''' String(数字)に変換します。
        ''' </summary>
        ''' <param name="obj">変換するデータ</param>
        ''' <returns>変換したString(数字)型のデータ</returns>
        ''' <remarks>key-function</remarks>
        Public Shared Function MoveStrNumToStrNum(ByVal obj As Object) As String

            Dim ret As String

            ret = ""

            If IsDBNull(obj) Or IsNothing(obj) Then
                Return ret
            End If

            ' Passes the text through unchanged, with no padding or numeric check.
            ret = CType(obj, String)

            Return ret

        End Function

#End Region

    End Class
End Namespace
