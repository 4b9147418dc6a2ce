Imports System
Imports System.Reflection
Imports System.IO
''' <summary>
''' Every member is Shared, so callers use the class without an instance; several methods read and
''' rewrite the XML settings files in the directory GetBasePath returns.
''' </summary>
Public Class WelratorFunc

#Region "パス取得"
    '====================================================================
    '   機能：パス取得
    ' 　引数：
    '   戻値：実行ファイルのディレクトリ
    '   備考：
    '====================================================================
    Public Shared Function GetBasePath() As String

        Try
            Dim Path As String = String.Empty
            Dim asm As Assembly = Assembly.GetEntryAssembly()
            ' GetEntryAssembly returns Nothing when there is no managed entry assembly, and the
            ' result is then an empty string, so callers' GetBasePath() & "\" & name paths start
            ' at the root of the current drive.
            If Not asm Is Nothing Then
                ' 場所
                Path = System.IO.Path.GetDirectoryName(asm.Location)
            End If
            Return Path
        Catch ex As Exception
            Throw
        End Try
       
    End Function
#End Region 'パス取得

#Region "ＩｓNumeric（数値化チェック"

    '====================================================================
    '   機能：数値化チェック
    '   引数：チェックする文字
    '   戻値：False：数値でない
    '   備考：
    '====================================================================
    Public Shared Function IsNumeric(ByVal stTarget As String) As Boolean
        Dim dChk As Double = 0
        ' NumberStyles.Any accepts signs, currency symbols, group separators, parentheses,
        ' exponents and surrounding white space, and a Nothing provider means the current culture,
        ' so "(1,000)" passes; Nothing or empty text returns False, and the parsed value is
        ' discarded.
        Return Double.TryParse(stTarget, System.Globalization.NumberStyles.Any, Nothing, dChk)
    End Function

    '====================================================================
    '   機能：数値化チェック
    '   引数：チェックする文字
    '   戻値：False：数値でない
    '   備考：
    '====================================================================
    Public Shared Function IsNumeric(ByVal oTarget As Object) As Boolean

        ' Goes through ToString to the String overload, so a number object is judged by its text
        ' form; a Nothing argument raises NullReferenceException here.
        Return IsNumeric(oTarget.ToString())
    End Function

#End Region ''ＩｓNumeric（数値化チェック

#Region "Ｌｅｆｔ関数（左から文字列切り出し）"
    '====================================================================
    '   機能：Ｌｅｆｔ関数（左から文字列切り出し）
    '   引数：対象文字列,文字列（数）
    '   戻値：
    '   備考：
    '====================================================================
    Public Shared Function Left(ByVal stTarget As String, _
                                ByVal iLength As Integer) As String

        ' Lengths past the end return the whole string, so Left("abc", 5) gives "abc"; a negative
        ' length reaches Substring and throws ArgumentOutOfRangeException.
        If iLength > stTarget.Length Then
            Return stTarget
        Else
            Return stTarget.Substring(0, iLength)
        End If
    End Function
#End Region '　文関連

#Region "Mid関数（文字列途中から抜き出し）"

    '====================================================================
    '   機能：Mid関数（文字列途中から抜き出し）
    '   引数：文字列,開始位置
    '   戻値：
    '   備考：
    '====================================================================
    Public Shared Function Mid(ByVal stTarget As String, _
                                ByVal iStart As Integer) As String

        ' iStart is 1-based as in VB's Mid: Mid("abcdef", 3) gives "cdef", a start one past the
        ' end gives an empty string, and a start below 1 makes Substring throw.
        If iStart > stTarget.Length Then
            Return String.Empty
        Else
            Return stTarget.Substring(iStart - 1)
        End If
    End Function
    '====================================================================
    '   機能：Mid関数（文字列途中から抜き出し）Ver2
    '   引数：文字列,開始位置,文字数
    '   戻値：
    '   備考：
    '====================================================================
    Public Shared Function Mid(ByVal stTarget As String, _
                               ByVal iStart As Integer, _
                               ByVal iLength As Integer) As String

        ' Trace with "abcdef": start 2, length 3 ends at position 4, within 6, giving "bcd"; start
        ' 5, length 5 would end at 9, so the tail "ef" is returned instead of throwing.
        If iStart > stTarget.Length Then
            Return String.Empty
        ElseIf iStart + iLength - 1 <= stTarget.Length Then
            Return stTarget.Substring(iStart - 1, iLength)
        Else
            Return stTarget.Substring(iStart - 1)
        End If
    End Function
#End Region '　文関連

#Region "Ｒｉｇｈｔ関数"
    '====================================================================
    '   機能：Ｒｉｇｈｔ関数
    '   引数：文字列,開始位置
    '   戻値：
    '   備考：
    '====================================================================
    Public Shared Function Right(ByVal stTarget As String, _
                                 ByVal iLength As Integer) As String

        If iLength > stTarget.Length Then
            Return stTarget
        Else
            ' Right("abcdef", 2) takes Substring(4) and gives "ef"; a negative length makes
            ' Substring throw.
            Return stTarget.Substring(stTarget.Length - iLength)
        End If
    End Function
#End Region 'Ｒｉｇｈｔ関数

#Region "ConvDate（日付に変換）"
    '====================================================================
    '   機能：日付の妥当性チェック
    '   ver2:  「未定」等の日付項目名も可とする
    '          末、末日　→　01　に変換してチェックする
    '   引数：yyyy/mm/dd,年月日,yyyy,yy
    '   戻値：Error:yyyy/mm/dd,ブランク
    '   備考：　
    '====================================================================
    Public Shared Function CheckDate8(ByVal Hizuke As String) As String
        Try
            ' The result is the padded yyyy/mm/dd text, an empty string, a trimmed 未定 or 契約日
            ' unchanged, or the literal "Error"; a Nothing argument throws at Equals.
            If Hizuke.Equals(String.Empty) = True Then
                '空白ならそのまま抜ける
                Return String.Empty
            End If
            ' Only these two words pass through untouched; other non-date text goes on to the
            ' split and the length checks below.
            If Trim(Hizuke.ToString) = "未定" Or Trim(Hizuke.ToString) = "契約日" Then
                '「未定」「契約日」なら等はそのまま抜ける
                Return Trim(Hizuke.ToString)
            End If

            Dim HizukeSp() As String = Split(Hizuke, "/")
            Dim Hi As String

            ' Exactly two slashes give three parts; one slash, or three or more, returns "Error",
            ' while text with no slash is cut by position instead.
            If HizukeSp.Length <> 3 Then
                If HizukeSp.Length <> 1 Then
                    Return "Error"
                Else
                    ' ReDim makes three empty parts for the fixed-position cuts; an 8-character
                    ' yyyymmdd or 6-character yymmdd value is split by position and any other
                    ' length fails.
                    ReDim HizukeSp(2)
                    If Hizuke.Length = 8 Then
                        '8桁　20010803
                        HizukeSp(0) = Mid(Hizuke, 1, 4)
                        HizukeSp(1) = Mid(Hizuke, 5, 2)
                        HizukeSp(2) = Mid(Hizuke, 7, 2)
                    ElseIf Hizuke.Length = 6 Then
                        '6桁　010803
                        HizukeSp(0) = Mid(Hizuke, 1, 2)
                        HizukeSp(1) = Mid(Hizuke, 3, 2)
                        HizukeSp(2) = Mid(Hizuke, 5, 2)
                    Else
                        Return "Error"
                    End If
                End If
            End If
            If HizukeSp(0).Length <> 4 Then
                '年が２桁なら
                If HizukeSp(0).Length <> 2 Then
                    Return "Error"
                Else
                    ' Two-digit years are always put in the 2000s, so a six-digit value whose year
                    ' part is 98 becomes year 2098.
                    HizukeSp(0) = "20" & HizukeSp(0)
                End If
            End If
            ' Months may be one or two characters: "8" is padded to "08", and three or more
            ' characters return "Error".
            If HizukeSp(1).Length <> 2 Then
                '月が１桁なら
                If HizukeSp(1).Length <> 1 Then
                    Return "Error"
                Else
                    HizukeSp(1) = "0" & HizukeSp(1)
                End If
            End If
            If HizukeSp(2).Length <> 2 Then
                '日が１桁なら
                If HizukeSp(2).Length <> 1 Then
                    Return "Error"
                Else
                    ' A lone 末 stays one character so it is recognised below; any other single
                    ' character is zero-padded.
                    If HizukeSp(2) <> "末" Then
                        HizukeSp(2) = "0" & HizukeSp(2)
                    End If
                End If
            End If
            ' Day words stay in the result but are validated as day 01, so "2000/1/末" is checked
            ' as 2000/01/01 and returned as "2000/01/末".
            If HizukeSp(2) = "末" Or HizukeSp(2) = "末日" Or HizukeSp(2) = "上旬" _
            Or HizukeSp(2) = "中旬" Or HizukeSp(2) = "下旬" Then
                Hi = "01"
            Else
                Hi = HizukeSp(2)
            End If
            Hizuke = HizukeSp(0) & HizukeSp(1) & Hi
            ' IsDate parses with the current culture's rules; an impossible combination such as
            ' month 13 or a 30th of February returns "Error".
            If Not IsDate(HizukeSp(0) & "/" & HizukeSp(1) & "/" & Hi) Then
                Return "Error"
            End If
            ' The output keeps the original day part, including 末日 or 旬 words, with the padded
            ' year and month, not the 01 used for checking.
            Return HizukeSp(0) & "/" & HizukeSp(1) & "/" & HizukeSp(2)

        Catch e As Exception
            Throw
        End Try

    End Function
#End Region 'CheckDate
#Region "和暦日付変換"
    ''' <summary>
    ''' Empty input, a length other than 8, and a value IsDate rejects all give an empty string, so
    ''' callers cannot tell those cases apart.
    ''' </summary>
    Public Shared Function ConvDate(ByVal Hizuke As String) As String
        '   機能：文字列　20130809 を　和暦の年月日に変換
        '   引数：Hizuke
        '   戻値：変換後の文字列
        '   備考：

        If Hizuke.Equals(String.Empty) Then
            '空白ならそのまま抜ける
            Return String.Empty
        End If
        ' Only the compact eight-digit form is accepted; slashed text such as CheckDate8's output
        ' is turned away here.
        If Hizuke.Length <> 8 Then
            Return String.Empty
        End If

        Dim Days(4) As String
        Days(0) = Left(Hizuke, 4)
        Days(1) = "/"
        Days(2) = Mid(Hizuke, 5, 2)
        Days(3) = "/"
        Days(4) = Mid(Hizuke, 7, 2)
        ' Checking first keeps an impossible month or day, or non-digit text, from reaching CInt
        ' and the DateTime constructor, where it would throw.
        If Not IsDate(Days(0) & Days(1) & Days(2) & Days(3) & Days(4)) Then
            Return String.Empty
        End If

        ' With JapaneseCalendar set on ja-JP, "gg" formats as the era name and "yy" as the year
        ' within that era, giving era, two-digit era year, then zero-padded month and day with
        ' 年月日; dates before the calendar's MinSupportedDateTime make ToString throw.
        Dim CultureInfo = New System.Globalization.CultureInfo("ja-JP", True)
        CultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
        Dim DDD_Yyyy, DDD_Mm, DDD_Dd As Integer
        DDD_Yyyy = CInt(Left(Hizuke, 4))
        DDD_Mm = CInt(Mid(Hizuke, 5, 2))
        DDD_Dd = CInt(Mid(Hizuke, 7, 2))
        '年の表示を和暦にしたい場合は"gg"（元号）、"yy"（年）、"MM"（月）、"dd"（日）
        Dim d As New DateTime(DDD_Yyyy, DDD_Mm, DDD_Dd)
        Return d.ToString("ggyy年MM月dd日", CultureInfo)

    End Function

#End Region 'ConvDate
#Region "列番号からアルファベットの列記号に変換"
    Public Shared Function ColNumToAlp(ByVal column As Integer) As String
        Dim ColName As String
        Dim S As Integer
        Try
            ' Comparing an Integer with Nothing compares with 0, so only 0 is turned away here
            ' with an empty string.
            If column = Nothing Then
                Return String.Empty
            End If
            S = 26
            ColName = String.Empty
            Do
                ' Letters form bijective base 26 with no zero digit: 53 gives (52 Mod 26) = 0,
                ' "A", then Ceiling((53 - 26) / 26) = 2 gives "B", so 53 becomes "BA", and 27
                ' becomes "AA".
                ColName = Chr(Asc("A"c) + ((column - 1) Mod S)) & ColName
                If column <= S Then
                    Exit Do
                Else
                    column = Math.Ceiling((column - S) / S)
                End If
            Loop
            Return ColName
        Catch ex As Exception
            ColNumToAlp = "Err"
            Throw
        End Try
    End Function
#End Region '列番号からアルファベットの列記号に変換
#Region "アルファベットの列名を数値に"
    ''' <summary>
    ''' Returning Nothing gives 0 for an Integer, so 0 means blank, longer than three characters or
    ''' containing a non-letter, while valid results run from 1 for "A" to 18278 for "ZZZ".
    ''' </summary>
    Public Shared Function ColAlpToNum(ByVal column As String) As Integer
        Dim C As Char
        Dim Tmp() As String
        Dim iL As Integer
        Dim tl As Integer
        Dim w As Integer
        Try
            column = Trim(column)

            If column = String.Empty Then
                Return Nothing
            End If

            '３文字まで
            iL = column.Length
            If iL > 3 Then
                Return Nothing
            End If
            ' Mid returns a String that is narrowed to its first Char by assignment; each of up to
            ' three positions must be an ASCII letter of either case.
            C = Mid(column, 1, 1)
            If Not (("A"c <= C AndAlso C <= "Z"c) OrElse _
                ("a"c <= C AndAlso C <= "z"c)) = True Then
                Return Nothing
            End If
            If iL > 1 Then
                C = Mid(column, 2, 1)
                If Not (("A"c <= C AndAlso C <= "Z"c) OrElse _
                    ("a"c <= C AndAlso C <= "z"c)) = True Then
                    Return Nothing
                End If
            End If

            If iL > 2 Then
                C = Mid(column, 3, 1)
                If Not (("A"c <= C AndAlso C <= "Z"c) OrElse _
                    ("a"c <= C AndAlso C <= "z"c)) = True Then
                    Return Nothing
                End If
            End If

            ' Padding puts the last letter in Tmp(0), and the "0" pad matches no Case below, so it
            ' adds nothing to the total.
            column = column.PadLeft(3, "0")

            tl = 0
            '配列容量追加
            ReDim Tmp(2)
            Tmp(2) = Mid(column, 1, 1)
            Tmp(1) = Mid(column, 2, 1)
            Tmp(0) = Mid(column, 3, 1)

            ' Weights run 1, 26 and 676: "AB" pads to "0AB", B adds 2, A adds 26, the pad adds
            ' nothing, giving 28; "ZZZ" gives 26 + 676 + 17576 = 18278.
            w = 1
            For i As Integer = 0 To 2
                Tmp(i) = Tmp(i).ToUpper
                Select Case Tmp(i)
                    Case "A"
                        tl += (w * 1)
                    Case "B"
                        tl += (w * 2)
                    Case "C"
                        tl += (w * 3)
                    Case "D"
                        tl += (w * 4)
                    Case "E"
                        tl += (w * 5)
                    Case "F"
                        tl += (w * 6)
                    Case "G"
                        tl += (w * 7)
                    Case "H"
                        tl += (w * 8)
                    Case "I"
                        tl += (w * 9)
                    Case "J"
                        tl += (w * 10)
                    Case "K"
                        tl += (w * 11)
                    Case "L"
                        tl += (w * 12)
                    Case "M"
                        tl += (w * 13)
                    Case "N"
                        tl += (w * 14)
                    Case "O"
                        tl += (w * 15)
                    Case "P"
                        tl += (w * 16)
                    Case "Q"
                        tl += (w * 17)
                    Case "R"
                        tl += (w * 18)
                    Case "S"
                        tl += (w * 19)
                    Case "T"
                        tl += (w * 20)
                    Case "U"
                        tl += (w * 21)
                    Case "V"
                        tl += (w * 22)
                    Case "W"
                        tl += (w * 23)
                    Case "X"
                        tl += (w * 24)
                    Case "Y"
                        tl += (w * 25)
                    Case "Z"
                        tl += (w * 26)
                End Select
                w = w * 26
            Next i
            Return tl

        Catch ex As Exception
            ColAlpToNum = -1
            Throw
        End Try

    End Function
#End Region 'アルファベットの列名を数値に

#Region "ファイルオープンチェック"
    ''' <summary>
    ''' Returns 0 for an empty name, a missing file or a successful exclusive open, and 1 only for
    ''' an IOException whose Err.Number is 55 or 57; other failures propagate as exceptions.
    ''' </summary>
    Public Shared Function OpenCheck(ByVal filename As String) As Integer
        '   機能：ファイルがオープン状態かをチェックする
        '   引数：filename 　：　フルパスファイル名 
        '   戻値：0　：　オープンしていない
        '       1　：　オープン中
        '       -1 :　予期せぬエラー
        '   備考：
        Dim ChkCode As Integer = 1

        Try
            If filename <> String.Empty Then
                If System.IO.File.Exists(filename) Then
                    ' Opening it with no sharing throws an IOException while another process holds it
                    ' open; the file keeps its name throughout.
                    System.IO.File.Open(filename, FileMode.Open, FileAccess.Read, FileShare.None).Close()
                End If
            End If
            ' Also reached in the empty-name and missing-file cases, which are therefore reported
            ' as not open.
            ChkCode = 0

        Catch ioex As System.IO.IOException

            '他のプロセスによって使用されている場合55,57のエラー

            If (Err.Number = 55) Or (Err.Number = 57) Then
                ' Err.Number is the Visual Basic error number the runtime maps from the caught
                ' exception; only 55 or 57 count as the file being in use.
                ChkCode = 1
            Else
                ChkCode = -1
                Throw
            End If
        Catch ex As System.Exception
            ChkCode = -1
            Throw
        End Try

        Return ChkCode

    End Function
#End Region 'OpenCheck


#Region "お客様登録情報取得"
    ''' <summary>
    ''' Results come back through ByRef arguments; on every False path name holds a message instead
    ''' of a user name, so the return value decides how name is read.
    ''' </summary>
    Public Shared Function GetCustomerInfo(ByRef code As String, _
                                           ByRef name As String, _
                                           ByRef licence As Integer, _
                                           ByRef limit As String) As Boolean
        '   機能：お客様登録情報（ xml)を取得
        '   引数：　code　：　登録コード
        '       　name  　：　ユーザー名
        '           licence     ：  ライセンス数
        '           limit       ： 　ライセンス期限
        '   戻値：　True： 正常終了
        '   　　　  False;　異常終了
        '   備考：
        Dim ret As Boolean = False
        name = "お客様登録ファイル不正"

        Try
            Dim p As String = GetBasePath() & "\" & WelratorConst.CustomerXml
            If Not File.Exists(p) Then
                name = "お客様登録ファイルなし"
                Return False
            End If
            Dim ds As New DataSet
            ' ReadXml infers the tables from the file; the registration is read from the first row
            ' of the Customer table and from no other row.
            ds.ReadXml(p)
            Dim dt As DataTable = ds.Tables("Customer")
            If XmlCheck(dt, WelratorConst.CustomerXml) = False Then
                name = "お客様登録ファイル形式不正"
                Return False
            End If
            ' Code is written out before the Term checks, so it stays filled even when the method
            ' later returns False.
            code = dt.Rows(0)("Code").ToString

            name = dt.Rows(0)("name").ToString
            Dim kind As String
            ' A Count that parses as a Double but not as an Integer, such as "1.5", still leaves
            ' licence 0, because TryParse sets its output to 0 on failure.
            If IsNumeric(dt.Rows(0)("Count").ToString) Then
                Dim b As Boolean
                b = Integer.TryParse(dt.Rows(0)("Count").ToString, licence)
            Else
                licence = 0
            End If

            kind = dt.Rows(0)("Term").ToString

            ' Term must be at least 80 characters with set digits at nine fixed positions; any
            ' mismatch returns False with the evaluation-version message before limit is touched.
            If kind.Length < 80 Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(79, 1) <> "0" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(52, 1) <> "1" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(39, 1) <> "2" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(65, 1) <> "2" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(13, 1) <> "3" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(71, 1) <> "3" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(0, 1) <> "4" Then
                name = "使用期限付き評価版"
                Return False
            ElseIf kind.Substring(26, 1) <> "9" Then
                name = "使用期限付き評価版"
                Return False
            End If
            ' limit is "20" followed by six single characters from fixed positions of Term, giving
            ' eight characters read in yyyymmdd order by the IsDate check below.
            limit = "20"
            limit = limit + kind.Substring(38, 1)
            limit = limit + kind.Substring(11, 1)
            limit = limit + kind.Substring(29, 1)
            limit = limit + kind.Substring(42, 1)
            limit = limit + kind.Substring(8, 1)
            limit = limit + kind.Substring(1, 1)

            If limit.Equals(String.Empty) Then
                name = "使用期限付き評価版"
                Return False
            End If
            If limit.Length <> 8 Then
                name = "使用期限付き評価版"
                Return False
            End If
            Dim Days(4) As String
            Days(0) = Left(limit, 4)
            Days(1) = "/"
            Days(2) = Mid(limit, 5, 2)
            Days(3) = "/"
            Days(4) = Mid(limit, 7, 2)

            ' The limit is checked only for being a real calendar date; whether it has already
            ' passed is not decided here.
            If Not IsDate(Days(0) & Days(1) & Days(2) & Days(3) & Days(4)) Then
                name = "使用期限付き評価版"

                Return False
            ElseIf code = "9999-9999-99999" Then
                licence = 1
                limit = WelratorConst.UsedLimit
            End If
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region
#Region "イメージファイル設定"

    ''' <summary>
    ''' Returns an empty string when FormStyle.xml is missing or lacks the expected columns,
    ''' otherwise a full path in the base directory; only the first Form_Style row is read.
    ''' </summary>
    Public Shared Function GetImageFile() As String
        Dim p As String = String.Empty
        Try
            Dim u As String = GetBasePath() & "\" & WelratorConst.FormStyleXml

            If Not File.Exists(u) Then
                Return p

            End If
            Dim ds As New DataSet
            ds.ReadXml(u)
            Dim dt As DataTable = ds.Tables("Form_Style")
            If XmlCheck(dt, WelratorConst.FormStyleXml) = False Then
                Return p
            End If
            Dim strImagefile As String = dt.Rows(0)("ImageFile").ToString
            ' A blank entry, or a name with no matching file beside the executable, falls back to
            ' WelratorConst.ImageFile, whose own existence is not checked.
            If strImagefile = String.Empty Then
                strImagefile = WelratorConst.ImageFile
            End If

            If Not File.Exists(GetBasePath() & "\" & strImagefile) Then
                strImagefile = WelratorConst.ImageFile
            End If
            p = GetBasePath() & "\" & strImagefile

        Catch ex As Exception
            Throw
        End Try
        Return p

    End Function
    ''' <summary>
    ''' fileid is stored as given; GetImageFile later prefixes the base directory to it, so a bare
    ''' file name in that directory is what round-trips.
    ''' </summary>
    Public Shared Function SetImageFile(ByVal fileid As String) As Boolean
        '  機能：イメージファイル名を画面設定ファイルに保存
        '  引数：　fileid      ：　イメージファイル名
        '   戻値：   True：保存した
        '   備考：
        Dim ret As Boolean = False

        Try
            Dim u As String = GetBasePath() & "\" & WelratorConst.FormStyleXml

            ' The file is not created here; SystemIniCopy creates it from OriginalForm.xml.
            If Not File.Exists(u) Then
                Return False

            End If

            Dim ds As New DataSet
            ds.ReadXml(u)
            Dim dt As DataTable = ds.Tables("Form_Style")
            If XmlCheck(dt, WelratorConst.FormStyleXml) = False Then
                Return False
            End If

            dt.Rows(0)("ImageFile") = fileid
            ' WriteXml rewrites the whole file from the DataSet as inferred on reading, without an
            ' inline schema, so every other table and row goes back out too.
            ds.WriteXml(u)
            ret = True
        Catch ex As Exception
            Throw
        End Try
        Return ret

    End Function

#End Region

#Region "初期設定ファイルコピー"
    ''' <summary>
    ''' Creates missing working settings files from their templates and leaves existing ones alone,
    ''' so saved changes survive; GetImageFile and SetImageFile find nothing until FormStyle.xml
    ''' exists.
    ''' </summary>
    Public Shared Function SystemIniCopy() As Boolean
        Dim ret As Boolean = False
        Try
            Dim base As String = GetBasePath() & "\" & WelratorConst.AtenaStyleXml
            If Not File.Exists(base) Then
                Dim org As String = GetBasePath() & "\" & WelratorConst.StdStyleXml
                If Not File.Exists(org) Then
                    Dim Msg As String
                    Msg = "［！］標準設定ファイル「" & _
                           WelratorConst.StdStyleXml & "」が存在しません"
                    ' A missing template is reported in a message box and ends the method, so the
                    ' FormStyle step is not attempted after an AtenaStyle failure.
                    MsgBox(Msg)
                    Return False
                Else
                    ' The overwrite flag means a file appearing between the existence check and
                    ' the copy is replaced; copy errors propagate as exceptions.
                    File.Copy(org, base, True)
                End If
            End If

            base = GetBasePath() & "\" & WelratorConst.FormStyleXml
            If Not File.Exists(base) Then
                Dim org As String = GetBasePath() & "\" & WelratorConst.OrgFormXml
                If Not File.Exists(org) Then
                    Dim Msg As String
                    Msg = "［！］オリジナル設定ファイル「" & _
                           WelratorConst.OrgFormXml & "」が存在しません"
                    MsgBox(Msg)
                    Return False
                Else
                    File.Copy(org, base, True)
                End If
            End If

            ret = True

        Catch ex As Exception
            Throw
        End Try

        Return ret

    End Function
#End Region

#Region "XmlCheck"
    ''' <summary>
    ''' Only column names are checked, with the set chosen by the file name passed; row count and
    ''' values are not, and an unrecognised name returns False.
    ''' </summary>
    Public Shared Function XmlCheck(ByVal dt As DataTable, _
                                    ByVal XmlName As String) As Boolean

        Dim ret As Boolean = False

        Try
            ' Cases compare the exact constant strings, so passing a full path rather than a bare
            ' file name falls to Case Else.
            Select Case XmlName
                Case WelratorConst.AtenaStyleXml, WelratorConst.StdStyleXml
                    If dt.Columns.Contains("No") = False Then Return False
                    If dt.Columns.Contains("Name") = False Then Return False
                    For i As Integer = 0 To 8
                        If dt.Columns.Contains("Item" & i.ToString) = False Then Return False
                    Next
                Case WelratorConst.CustomerXml
                    If dt.Columns.Contains("Code") = False Then Return False
                    If dt.Columns.Contains("Name") = False Then Return False
                    If dt.Columns.Contains("Count") = False Then Return False
                    If dt.Columns.Contains("Term") = False Then Return False
                ' FormStyle and its OriginalForm template need fourteen columns, including
                ' ImageFile, which GetImageFile and SetImageFile read and write.
                Case WelratorConst.FormStyleXml, WelratorConst.OrgFormXml
                    If dt.Columns.Contains("BackColor") = False Then Return False
                    If dt.Columns.Contains("TitleColor") = False Then Return False
                    If dt.Columns.Contains("Button1Color") = False Then Return False
                    If dt.Columns.Contains("Button2Color") = False Then Return False
                    If dt.Columns.Contains("Button3Color") = False Then Return False
                    If dt.Columns.Contains("Button4Color") = False Then Return False
                    If dt.Columns.Contains("Button5Color") = False Then Return False
                    If dt.Columns.Contains("Button6Color") = False Then Return False
                    If dt.Columns.Contains("Item5") = False Then Return False
                    If dt.Columns.Contains("LastInNo") = False Then Return False
                    If dt.Columns.Contains("LastInFile") = False Then Return False
                    If dt.Columns.Contains("LastOutNo") = False Then Return False
                    If dt.Columns.Contains("LastOutFile") = False Then Return False
                    If dt.Columns.Contains("ImageFile") = False Then Return False
                Case WelratorConst.MailStyleXml
                    If dt.Columns.Contains("MailServer") = False Then Return False
                    If dt.Columns.Contains("PortNo") = False Then Return False
                    If dt.Columns.Contains("MailAddress") = False Then Return False
                    If dt.Columns.Contains("Attestation") = False Then Return False
                    If dt.Columns.Contains("Account") = False Then Return False
                    If dt.Columns.Contains("Password") = False Then Return False

                Case Else
                    Return False
            End Select
            ret = True

        Catch ex As Exception
            Throw
        End Try

        Return ret

    End Function


#End Region

#Region "ScaleSizeLimits"
    '====================================================================
    '   A form's ScaleControl (scale) scales it by factor, and its MinimumSize and MaximumSize with it,
    '   as on Windows. Mono scales a form for its font (DejaVu Sans in place of MS UI Gothic) but leaves
    '   them as designed, and a window manager holds the window to them, cutting it off.
    '====================================================================
    Public Shared Sub ScaleSizeLimits(ByVal form As Form, ByVal factor As SizeF, ByVal scale As Action)
        ' The non-client border is measured before scaling and kept fixed, so only the client part
        ' of each limit is multiplied by factor.
        Dim border As Size = form.Size - form.ClientSize
        ' Both limits are captured before scale() runs, so the values set afterwards are computed
        ' from the designed limits, whatever scale leaves in place.
        Dim minimum As Size = form.MinimumSize, maximum As Size = form.MaximumSize
        ' An empty Size means no limit and is kept; with a 16x39 border and factor 1.25, a 300x200
        ' minimum becomes 284*1.25+16 = 371 wide and 161*1.25+39 tall, where CInt rounds 201.25 to
        ' 201, giving 240.
        Dim scaled As Func(Of Size, Size) = Function(s) If(s.IsEmpty, s, New Size(CInt((s.Width - border.Width) * factor.Width) + border.Width, CInt((s.Height - border.Height) * factor.Height) + border.Height))
        scale()
        form.MaximumSize = scaled(maximum)
        form.MinimumSize = scaled(minimum)
    End Sub
#End Region

End Class
