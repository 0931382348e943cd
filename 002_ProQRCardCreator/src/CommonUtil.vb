Option Explicit On 
Option Strict On
''' <summary>
''' 各画面共通処理を行うクラス
''' </summary>
Public Class CommonUtil

#Region "値をDataTypeに変換するジェネリッククラス"
    ''' <summary>
    ''' Converts any value to T. Nothing and DBNull become an empty string when T is String and T's
    ''' default otherwise. Any conversion error is swallowed and also yields the default. For
    ''' example, "12" as Integer gives 12, "abc" as Integer gives 0, and DBNull as Integer? gives
    ''' Nothing.
    ''' </summary>
    Public Shared Function ConvertObject(Of T)(ByVal inObject As Object) As T
        Try
            Dim retType As Type = GetType(T)
            If inObject Is Nothing OrElse TypeOf inObject Is DBNull Then
                If retType.Equals(GetType(String)) Then
                    Return CType("".Clone, T)
                Else
                    Return CType(Nothing, T)
                End If
            End If
            ' Convert.ChangeType cannot target Nullable(Of X) directly, so the value is converted
            ' to X first and then widened to T.
            If retType.IsGenericType AndAlso _
                retType.GetGenericTypeDefinition.Equals(GetType(Nullable(Of ))) Then
                Return CType(Convert.ChangeType(inObject, _
                    [Nullable].GetUnderlyingType(retType)), T)
            End If
            Return CType(Convert.ChangeType(inObject, retType), T)
        Catch ex As Exception
        End Try
        ' Reached only when the conversion above threw.
        Return CType(Nothing, T)
    End Function

#End Region

    ' 文字数指定カット
    ''' <summary>
    ''' 文字数指定でカットする
    ''' </summary>
    ''' <param name="stTarget">対象となる文字列</param>
    ''' <param name="iByteSize">指定文字数</param>
    ''' <returns>カット後の文字列</returns>
    Public Shared Function CutCharacter(ByVal stTarget As String, ByVal iByteSize As Integer) As String

        ' The cut is measured in Shift_JIS bytes, not characters, so a double-byte character uses
        ' two units of iByteSize.
        Try

            'nullの場合は処理を抜ける
            If stTarget Is Nothing Then
                Return ""
            End If

            Dim byteData() As Byte
            Dim iNewByteSize As Integer = 0
            Dim bAttachFlg As Boolean = False

            'Shift_JIS で処理する
            Dim sjEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
            'バイト配列にする
            byteData = sjEnc.GetBytes(stTarget)

            ' Text that fits is kept whole. Longer text is cut to iByteSize - 2 bytes so the
            ' two-byte "…" still fits. For example, a 12-byte string with a limit of 10 becomes 8
            ' bytes plus "…", which is 10 bytes. An iByteSize below 2 makes the count negative, so
            ' GetString throws and the method returns an empty string.
            If sjEnc.GetByteCount(stTarget) < iByteSize Then
                'バイト数
                iNewByteSize = sjEnc.GetByteCount(stTarget)
            ElseIf sjEnc.GetByteCount(stTarget) > iByteSize Then
                'カット(バイト数 - 2)
                iNewByteSize = iByteSize - 2
                bAttachFlg = True
            ElseIf sjEnc.GetByteCount(stTarget) = iByteSize Then
                iNewByteSize = iByteSize
            End If

            '文字列に変換する
            Dim buf As String = sjEnc.GetString(byteData, 0, iNewByteSize)
            '2バイト文字の時にバグるため、空白に差し替える
            If (buf.EndsWith(vbNullChar) Or buf.EndsWith("・")) Then
                ' A cut through a double-byte character decodes to a trailing NUL or "・". The last
                ' byte is dropped and a one-byte space is added, so the byte length stays the
                ' same. A real trailing "・" is replaced the same way.
                buf = sjEnc.GetString(byteData, 0, iNewByteSize - 1) & " "
            End If

            If bAttachFlg = True Then
                buf = buf & "…"
            End If
            Return buf

        Catch ex As Exception

        End Try
        ' Reached only after an exception above.
        Return String.Empty

    End Function
#Region "年月日切り出し関数"
    ''' <summary>
    ''' Parses with the current culture and returns the four-digit year, or an empty string if the
    ''' text is not a date.
    ''' </summary>
    Public Shared Function CutYear(ByVal InDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(InDate, dt) Then
                Return dt.ToString("yyyy")
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Same parse as CutYear, but returns the two-digit month.
    ''' </summary>
    Public Shared Function CutMonth(ByVal InDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(InDate, dt) Then
                Return dt.ToString("MM")
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Same parse as CutYear, but returns the two-digit day.
    ''' </summary>
    Public Shared Function CutDay(ByVal InDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(InDate, dt) Then
                Return dt.ToString("dd")
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

#End Region

#Region "和暦日付展開関数"
    ''' <summary>
    ''' 和暦文字列（昭和～等の文字を含む文字列）を日付に変換する
    ''' </summary>
    ''' <param name="InDate">和暦文字列</param>
    ''' <returns>日付</returns>
    Public Shared Function ReJapaneseDate(ByVal InDate As String) As String

        Try

            ' The Japanese calendar is set so that "gg" and "y" in the pattern read the era name
            ' and the year within the era.
            Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
            ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
            ' The text must match the pattern exactly: era, year in era, 年, month, 月, day, 日.
            ' Anything else throws and yields an empty string.
            Dim dt As DateTime = DateTime.ParseExact(InDate, "ggy年M月d日", ci)

            ' CStr formats the parsed date in the current culture's default format, not in the era
            ' form it was read in.
            Return CStr(dt)

        Catch ex As Exception
        End Try
        Return String.Empty

    End Function
#End Region

#Region "和暦日付変換関数(1989年 -> 平成01年01月01日）"
    ''' <summary>
    ''' Returns only the era name and the two-digit year within the era. Text that is not a date
    ''' gives an empty string.
    ''' </summary>
    Public Shared Function ConvertJapaneseDate(ByVal inDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(inDate, dt) Then
                Dim ci As New System.Globalization.CultureInfo("ja-JP")
                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                Return dt.ToString("ggyy年", ci)
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' 和暦年月日
    ''' </summary>
    Public Shared Function ConvertJapaneseDateFull(ByVal inDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(inDate, dt) Then
                Dim ci As New System.Globalization.CultureInfo("ja-JP")
                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                ' The same era formatting as ConvertJapaneseDate, extended with the month and day.
                Return dt.ToString("ggyy年MM月dd日", ci)
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function
#End Region

#Region "和暦年月変換関数(1989年01月 -> 平成01年01月"
    ''' <summary>
    ''' 和暦年月
    ''' </summary>
    Public Shared Function ConvertJapaneseDateYearMonth(ByVal inDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(inDate, dt) Then
                Dim ci As New System.Globalization.CultureInfo("ja-JP")
                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                ' The era year and month only, with the day omitted.
                Return dt.ToString("ggyy年MM月", ci)
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

#End Region

#Region "和暦年関数(1989年 -> 01）"
    Public Shared Function ConvertJapaneseDateYearMeisai(ByVal inDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(inDate, dt) Then
                Dim ci As New System.Globalization.CultureInfo("ja-JP")
                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                ' Gives the year within the era with no era name, so years in different eras can
                ' give the same digits.
                Return dt.ToString("yy", ci)
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

#End Region

#Region "年齢計算関数"
    ''' <summary>
    ''' Takes the year difference, then subtracts one if this year's birthday is still ahead. For
    ''' example, a difference of 30 gives 29 when today minus 30 years is still earlier than
    ''' birthDate.
    ''' </summary>
    Public Shared Function GetAge(ByVal birthDate As DateTime, ByVal today As DateTime) As Integer
        Dim age As Integer = today.Year - birthDate.Year
        If today.AddYears(-age) < birthDate Then
            age -= 1
        End If
        Return age
    End Function


#End Region

#Region "和暦年を返す関数"
    ''' <summary>
    ''' Gives the same two-digit era year as ConvertJapaneseDateYearMeisai.
    ''' </summary>
    Public Shared Function ConvertJapaneseYear(ByVal inDate As String) As String
        Dim dt As Date
        Try
            If Date.TryParse(inDate, dt) Then
                Dim ci As New System.Globalization.CultureInfo("ja-JP")
                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                Return dt.ToString("yy", ci)
            End If
        Catch ex As Exception
        End Try

        Return String.Empty
    End Function
#End Region

#Region "帳票参照関数"
    ''' <summary>
    ''' Starts the report viewer from the given folder and blocks the caller until the viewer
    ''' closes. There is no Catch, so a failed start propagates after Dispose.
    ''' </summary>
    Public Shared Sub Open_ReportsViewer(ByVal strFolderName As String, ByVal strOutPutFileName As String)
        Dim p As New System.Diagnostics.Process
        Try
            p.StartInfo.FileName = System.IO.Path.Combine(strFolderName, "Alvovia.CnViewer.exe")
            ' The output path is wrapped in quotes so that paths containing spaces arrive as one
            ' argument.
            p.StartInfo.Arguments = "/mc """ & strOutPutFileName & """"
            'Viewerの起動実行
            p.Start()
            'Viewerの終了を待つ
            p.WaitForExit()

        Finally
            p.Dispose()
        End Try
    End Sub
#End Region

End Class

''' <summary>
''' ListView列ソート用クラス
''' </summary>
Friend Class ListViewItemComparer
    Implements IComparer

    Private intCol As Integer = 0
    ''' <summary>
    ''' 0 sorts ascending, and any other value sorts descending.
    ''' </summary>
    Private intSort As Integer = 0
    Sub New()
        intCol = 0
        intSort = 0
    End Sub

    Sub New(ByVal column As Integer, ByVal sortflg As Integer)
        intCol = column
        intSort = sortflg
    End Sub

    ''' <summary>
    ''' Both items must have a subitem at intCol, or the indexer throws. The comparison is
    ''' culture-sensitive and uses the subitem text only.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim ListViewItemX As ListViewItem = DirectCast(x, ListViewItem)
        Dim ListViewItemY As ListViewItem = DirectCast(y, ListViewItem)
        If intSort = 0 Then
            Return String.Compare(ListViewItemX.SubItems(intCol).Text, ListViewItemY.SubItems(intCol).Text)
        Else
            ' Negating the result reverses the order for a descending sort.
            Return -(String.Compare(ListViewItemX.SubItems(intCol).Text, ListViewItemY.SubItems(intCol).Text))
        End If
    End Function

End Class
