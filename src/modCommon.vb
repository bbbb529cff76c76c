Imports Npgsql
'プログラム全体で使う変数と共通処理
Module modCommon

    'アプリケーション名(設定の保存先)
    Public Const APP_NAME As String = "ORCA_Patient_Search_Biko"

    '体験版・パス認証
    Public intFreeDay As Integer
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer
    Public strMemberHP As String = ""
    ''' <summary>
    ''' frmKaniPass sets this to 1 after an accepted pass, 0 when the trial is chosen, and -1
    ''' otherwise.
    ''' </summary>
    Public intUserComplet As Integer = -1

    'ORCA接続設定
    Public strORCAIPAddress As String = ""
    Public strORCAPort As String = ""
    Public strORCADBName As String = ""
    Public strORCAUser As String = ""
    Public strORCAPassword As String = ""

    'ORCA接続
    Public strNpgsqlConnection As String = ""
    ''' <summary>
    ''' Execute_QueryNpgSQL only points NpgsqlCmd at this connection and sets its text, so both
    ''' objects must exist and the connection must be open before the first query.
    ''' </summary>
    Public NpgsqlConn As NpgsqlConnection
    Public NpgsqlCmd As NpgsqlCommand
    Public NpgsqlConnOpen As Boolean = False
    ''' <summary>
    ''' Holds the reader of the last query. Execute_QueryNpgSQL closes it before running another, so
    ''' a new query never starts while this reader is still open.
    ''' </summary>
    Public NpgsqlDataRdr As NpgsqlDataReader

    'バージョンアップ確認先
    Public strUpdateURL As String = ""

    '起動時のコマンドライン引数を1つの文字列で返す(無ければ空)
    Public Function Get_CommandLine() As String
        ' Arguments are joined with single spaces, so an argument that itself held spaces can't be
        ' told apart afterwards. With no arguments the result is empty.
        Return String.Join(" ", My.Application.CommandLineArgs)
    End Function

    'プログラムのフォルダー(末尾の区切りなし)
    Public Function Get_AppPath() As String
        ' Any trailing separator characters are trimmed, so callers can always append their own
        ' separator and a file name.
        Return Application.StartupPath.TrimEnd(IO.Path.DirectorySeparatorChar)
    End Function

    '保存されたORCA接続設定を読み込む
    Public Function Get_Sys_ORCA2() As Integer
        ' Missing keys fall back to defaults: port 5432, database and user orca, and an empty host
        ' and password. Returns 0, or -1 after showing the error.
        Try
            strORCAIPAddress = GetSetting(APP_NAME, "ORCA", "IPAddress", "")
            strORCAPort = GetSetting(APP_NAME, "ORCA", "Port", "5432")
            strORCADBName = GetSetting(APP_NAME, "ORCA", "DBName", "orca")
            strORCAUser = GetSetting(APP_NAME, "ORCA", "User", "orca")
            strORCAPassword = GetSetting(APP_NAME, "ORCA", "Password", "")
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    '現在の接続設定から Npgsql の接続文字列を作る
    Public Function Create_Connection_Npgsql() As String
        ' The builder formats each value into the connection string, so characters such as a
        ' semicolon in the password don't split it. CInt throws on an empty or non-numeric port,
        ' and that exception reaches the caller.
        Dim csb As New NpgsqlConnectionStringBuilder
        csb.Host = strORCAIPAddress
        csb.Port = CInt(strORCAPort)
        csb.Database = strORCADBName
        csb.Username = strORCAUser
        csb.Password = strORCAPassword
        Return csb.ConnectionString
    End Function

    'intMode 1: 検索を実行して結果を NpgsqlDataRdr に置く。実行できないときは例外を呼び出し元へ返す
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        '前回の検索で開いたままの結果は閉じる
        If Not (NpgsqlDataRdr Is Nothing) AndAlso Not NpgsqlDataRdr.IsClosed Then NpgsqlDataRdr.Close()
        ' The field is cleared even when intMode is not 1. A call with any other mode therefore
        ' only releases the previous result and returns -1.
        NpgsqlDataRdr = Nothing
        If intMode <> 1 Then Return -1

        ' The connection is not opened here. If NpgsqlConn is not already open, ExecuteReader
        ' throws to the caller.
        NpgsqlCmd.Connection = NpgsqlConn
        NpgsqlCmd.CommandText = strSQL
        ' The reader stays open after return so the caller can read rows from NpgsqlDataRdr. The
        ' next call closes it.
        NpgsqlDataRdr = NpgsqlCmd.ExecuteReader()
        Return 0
    End Function

    '文字種: 0 空, 1 ASCIIのみ, 2 カナを含む, 3 漢字などを含む
    Public Function Check_CharacterSet(ByVal strText As String) As Integer
        Dim intSet As Integer = 0
        For Each chr As Char In strText
            If chr = " "c OrElse chr = "　"c OrElse AscW(chr) < &H80 Then
                intSet = Math.Max(intSet, 1)
            ElseIf (chr >= "ぁ"c AndAlso chr <= "ヿ"c) OrElse (chr >= "｡"c AndAlso chr <= "ﾟ"c) Then
                intSet = 2
            Else
                Return 3
            End If
        Next
        Return intSet
    End Function

    '"20261201" → "2026/12/01"
    Public Function Convert_ORCADate(ByVal strDate As String) As String
        ' The first eight characters are taken as yyyyMMdd without checking them. A shorter or
        ' empty string gives an empty result.
        If strDate.Length < 8 Then Return ""
        Return strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)
    End Function

    '"19650412" → "S40.04.12" (和暦の略記)
    Public Function Convert_ORCADate_Wareki2(ByVal strDate As String) As String
        Dim strGengo As String() = {"R", "H", "S", "T", "M"}
        ' Era start days are listed newest first, so the first one not after the date picks the
        ' era. An ordinal comparison of yyyyMMdd strings orders them like dates. Example: 19890107
        ' is below 19890108, so it falls to S with year 1989 − 1926 + 1 = 64, giving S64.01.07. A
        ' date before 18680908 gives "".
        Dim strStart As String() = {"20190501", "19890108", "19261225", "19120730", "18680908"}
        Dim i As Integer

        If strDate.Length < 8 Then Return ""
        For i = 0 To strStart.Length - 1
            If String.CompareOrdinal(strDate, strStart(i)) >= 0 Then
                Return strGengo(i) & (CInt(strDate.Substring(0, 4)) - CInt(strStart(i).Substring(0, 4)) + 1).ToString("00") & _
                       "." & strDate.Substring(4, 2) & "." & strDate.Substring(6, 2)
            End If
        Next
        Return ""
    End Function

    '日付(yyyy/MM/dd)から intMonth か月先の月末日を yyyy/MM/dd で返す
    Public Function Add_Month_lastday(ByVal strDate As String, ByVal intMonth As Integer) As String
        ' CDate parses with the current culture. AddMonths clamps the day to the target month, and
        ' the day is then replaced by that month's last day. Example: 2024/01/31 plus 1 month
        ' gives 2024/02/29.
        Dim dtmDay As Date = CDate(strDate).AddMonths(intMonth)
        ' The escaped slashes keep "/" in the result even where the culture's date separator is
        ' something else.
        Return New Date(dtmDay.Year, dtmDay.Month, Date.DaysInMonth(dtmDay.Year, dtmDay.Month)).ToString("yyyy\/MM\/dd")
    End Function

    '日付(yyyy/MM/dd)の月の月末日を yyyy/MM/dd で返す
    Public Function Get_GetumatuDay(ByVal strDate As String) As String
        Return Add_Month_lastday(strDate, 0)
    End Function

    '保存先ファイルを選ばせる。キャンセルなら空
    Public Function Get_FileName(ByVal strDefaultName As String, ByVal strInitialDir As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using dlgSave As New SaveFileDialog
            dlgSave.FileName = strDefaultName
            dlgSave.InitialDirectory = strInitialDir
            dlgSave.Filter = strFilter
            dlgSave.Title = strTitle
            ' With the overwrite prompt off, the dialog asks nothing when an existing file is
            ' chosen. Using disposes the dialog on the early return too.
            dlgSave.OverwritePrompt = False
            If dlgSave.ShowDialog() = DialogResult.OK Then Return dlgSave.FileName
        End Using
        Return ""
    End Function

    'グリッドの見出しと全行を Shift_JIS の CSV としてファイルに追記する
    Public Function DGV2CSV(ByVal dgv As DataGridView, ByVal strPath As String) As Integer
        Try
            ' The file is opened for appending, so an existing file gains another header and rows
            ' instead of being replaced. A caller that wants a fresh file must delete it first.
            Using sw As New IO.StreamWriter(strPath, True, Text.Encoding.GetEncoding("shift_jis"))
                sw.NewLine = vbCrLf
                Dim strFields As New List(Of String)
                For Each col As DataGridViewColumn In dgv.Columns
                    strFields.Add(col.HeaderText)
                Next
                sw.WriteLine(Join_CSV(strFields))
                For Each row As DataGridViewRow In dgv.Rows
                    strFields.Clear()
                    For Each cell As DataGridViewCell In row.Cells
                        ' Values are written with ToString, not with the grid's display format. A
                        ' cell with no value becomes an empty field.
                        strFields.Add(If(cell.Value Is Nothing, "", cell.Value.ToString))
                    Next
                    sw.WriteLine(Join_CSV(strFields))
                Next
            End Using
            Return 0
        Catch ex As Exception
            ' Any failure, such as a file in use, returns -1 without a message, so the caller must
            ' report it.
            Return -1
        End Try
    End Function

    '各値を二重引用符で囲み(中の引用符は二重にする)、カンマでつなぐ
    Private Function Join_CSV(ByVal strFields As List(Of String)) As String
        ' Example: 要連絡,"至急" becomes "要連絡,""至急""", so commas and quotes survive a CSV reader.
        Return String.Join(",", strFields.ConvertAll(Function(s) """" & s.Replace("""", """""") & """"))
    End Function

    '更新情報ページの最新バージョンと比べ、新しければページを開くか尋ねる
    Public Function Auto_Update() As Integer
        Dim strPage As String
        Dim verNew As Version
        Try
            Using wc As New Net.WebClient
                wc.Encoding = Text.Encoding.UTF8
                strPage = wc.DownloadString(strUpdateURL)
            End Using
            verNew = New Version(Text.RegularExpressions.Regex.Match(strPage, "\d+(\.\d+){1,3}").Value)

            If verNew > My.Application.Info.Version Then
                If MessageBox.Show("新しいバージョン " & verNew.ToString & " があります。" & vbCrLf & "ダウンロードページを開きますか？", _
                                   "新バージョンのお知らせ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Process.Start(strUpdateURL)
                End If
            Else
                MessageBox.Show("お使いのバージョン " & My.Application.Info.Version.ToString & " は最新です。", _
                                "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return 0
        Catch ex As Exception
            ' Download, parse and browser-launch failures all end here and return -1.
            MessageBox.Show("バージョンアップ確認に失敗しました。" & vbCrLf & ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

End Module
