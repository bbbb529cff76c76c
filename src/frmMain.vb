' Runs a patient search form over a PostgreSQL database reached through Npgsql, then lets the
' results be saved as CSV. On load it shows the pass dialog, reads settings, builds the ten grid
' columns and opens one shared connection. cmdSearch_Click calls Set_Data, which builds a SELECT
' from the filled-in search boxes and fills dgvData from the shared reader. cmdOut_Click writes
' whatever the grid holds, so a search must run first. mnuToolORCA_Click reopens the shared
' connection after the settings dialog, and NpgsqlConnOpen records whether the last open
' succeeded.
Imports Npgsql
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Closing the form is the only action, the same as mnuFileEnd_Click.
    ''' </summary>
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the current grid rows to a user-chosen CSV file, asking before replacing an existing
    ''' file.
    ''' </summary>
    Private Sub cmdOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOut.Click
        Dim intRtn As Integer

        Dim strFile As String

        ' Zero rows means either no search has run yet or the last search found nothing; both are
        ' refused here.
        If dgvData.Rows.Count = 0 Then
            MessageBox.Show("検索実行後にCSV出力を実行して下さい。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Proposes a name stamped with the current time to the second, starting in the application
        ' folder; an empty result is treated as no file chosen.
        strFile = Get_FileName("患者検索結果" & DateTime.Now.ToString("yyyyMMdd-HHmmss") & ".csv", _
                                Get_AppPath, "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*", "保存先の指定")

        If strFile.Length = 0 Then
            MessageBox.Show("ファイル指定が必要です。", "ファイル名未指定", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' If the user answers No, the existing file is kept and the export stops.
        If System.IO.File.Exists(strFile) Then
            If MessageBox.Show("同一名のファイルがあります。削除後に実施しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                System.IO.File.Delete(strFile)
            Else
                Exit Sub
            End If
        End If
        Cursor.Current = Cursors.WaitCursor

        ' DGV2CSV receives the grid itself, so the file holds the ten columns in the order
        ' Set_Grid created them; a return of 0 is taken as success and any other value as failure.
        intRtn = DGV2CSV(dgvData, strFile)

        If intRtn = 0 Then
            MessageBox.Show(strFile & "で出力しました。", "CSVファイル出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("CSVファイルに失敗しました。", "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        ' The cursor is reset after either message, so both the success and failure paths end
        ' here.
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The result of Set_Data is not checked because Set_Data shows its own error message.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim intRtn As Integer

        Cursor.Current = Cursors.WaitCursor

        ' Set_Data lets clicks through while it reads, so 検索 is off until it returns.
        cmdSearch.Enabled = False
        intRtn = Set_Data()
        cmdSearch.Enabled = True

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Startup order matters: pass dialog, command line check, settings read, first-run connection
    ''' settings, grid build, default filters, then the connection open.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intRtn As Integer
        Try
            Dim CmdLine As String

            '体験版記述
            intFreeDay = 10
            ' These shared values are assigned before frmKaniPass is shown.
            strProductID1 = "PK"
            strProductID2 = "ER8"
            intPassHoushiki = 1
            strMemberHP = "http://www.eltenix.example/pass/member_orca_patient_search_biko.htm"
            '体験版記述終わり

            Dim dlgKaniPass As New frmKaniPass
            dlgKaniPass.ShowInTaskbar = False
            ' ShowDialog blocks until the pass dialog closes; intUserComplet is read only after
            ' that.
            dlgKaniPass.ShowDialog(Me)
            dlgKaniPass.Dispose()

            'コマンドライン取得
            CmdLine = Get_CommandLine()
            ' The argument must be exactly Debug55 after trimming; it sets intUserComplet to 1, so
            ' neither the End below nor the title suffix applies.
            If CmdLine.Length > 0 AndAlso CmdLine.Trim = "Debug55" Then
                intUserComplet = 1
            End If

            'キャンセルボタンが押された場合は終了
            If intUserComplet = -1 Then End

            ' Get_Sys_ORCA2 is called before strORCAIPAddress is tested, so the first-run check
            ' below sees the loaded settings.
            intRtn = Get_Sys_ORCA2()

            If intUserComplet = 0 Then
                Me.Text = Me.Text & " - 試用中"

            End If


            ' The manual menu is enabled only if manual.pdf sits in the application folder at load
            ' time.
            If IO.File.Exists(Get_AppPath() & "\manual.pdf") Then
                mnuHelpManual.Enabled = True
            Else
                mnuHelpManual.Enabled = False
            End If


            ' An empty address opens the connection settings dialog modally before any connection
            ' string is built.
            If strORCAIPAddress.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                My.Forms.frmORCASetting2_2.ShowDialog(Me)
            End If


            ' Columns are created once here; Set_Data writes cells by index 0 to 9 and relies on
            ' this layout.
            intRtn = Set_Grid()

            ' These texts must match exactly the mode strings Set_Data compares against.
            Me.cmbCode.Text = "完全一致"
            Me.cmbName.Text = "完全一致"
            Me.cmbKinki.Text = "完全一致"
            Me.cmbAllergie.Text = "完全一致"
            Me.cmbKansen.Text = "完全一致"
            Me.cmbComment.Text = "完全一致"

            ' With 無視 the last-visit filter is left out of the query entirely.
            Me.cmbLastDay.Text = "無視"
            With Me.txtLDay
                ' The default date is whatever Add_Month_lastday returns for today and -2, parsed
                ' with CDate.
                .Value = CDate(Add_Month_lastday(Date.Today.ToString("yyyy/MM/dd"), -2))
            End With

            ' The connection stays open in shared fields for later searches; NpgsqlConnOpen is set
            ' only after Open succeeds, so a failure leaves it False for mnuToolORCA_Click.
            strNpgsqlConnection = Create_Connection_Npgsql()
            NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
            NpgsqlCmd = New NpgsqlCommand
            NpgsqlConn.Open()
            NpgsqlConnOpen = True

        Catch ex As Exception
            ' Connection failures are recognised by their Npgsql exception, or by this Japanese text
            ' in the exception message. Any other error shows the raw message.
            If TypeOf ex Is NpgsqlException OrElse ex.Message.IndexOf("接続の確立に失敗") > 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NpgsqlConnOpen = False
            Else
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End Try

    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the connection settings dialog, then rebuilds the shared connection from the settings
    ''' as they stand after the dialog closes.
    ''' </summary>
    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click
        Dim dlgORCASetting As New frmORCASetting2_2
        Try
            dlgORCASetting.ShowInTaskbar = False
            dlgORCASetting.ShowDialog(Me)
            dlgORCASetting.Dispose()

            ' Both branches build a new connection and command; the second first closes the
            ' existing one so it is not left open when replaced.
            If NpgsqlConnOpen = False Then
                strNpgsqlConnection = Create_Connection_Npgsql()
                NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
                NpgsqlCmd = New NpgsqlCommand
                NpgsqlConn.Open()
                NpgsqlConnOpen = True
            Else
                'ORCAに接続している場合は一旦切断する
                NpgsqlConn.Close()
                strNpgsqlConnection = Create_Connection_Npgsql()
                NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
                NpgsqlCmd = New NpgsqlCommand
                NpgsqlConn.Open()
                NpgsqlConnOpen = True
            End If

        Catch ex As Exception
            ' Same handling as at load: a connection error clears NpgsqlConnOpen, any other error
            ' shows its raw message and leaves the flag as it was.
            If TypeOf ex Is NpgsqlException OrElse ex.Message.IndexOf("接続の確立に失敗") > 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NpgsqlConnOpen = False
            Else
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End Try

    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim dlgAbout As New frmAbout2
        dlgAbout.ShowInTaskbar = False
        dlgAbout.ShowDialog(Me)
        dlgAbout.Dispose()
    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' Process.Start hands the PDF path to the shell, which opens it with the associated
        ' viewer.
        System.Diagnostics.Process.Start(Get_AppPath() & "\manual.pdf")
    End Sub

    Private Sub mnuHelpVerUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVerup.Click
        Dim intRtn As Integer = 0
        ' strUpdateURL is set just before Auto_Update is called, and the return value is not
        ' checked.
        strUpdateURL = "http://www.eltenix.example/update/ORCA_Patient_Search_Biko.html"
        intRtn = Auto_Update()

    End Sub

    ''' <summary>
    ''' Builds one SELECT from the search boxes, runs it, and fills dgvData row by row from
    ''' NpgsqlDataRdr; returns 0 when no exception occurred.
    ''' </summary>
    Private Function Set_Data() As Integer
        Dim intRtn As Integer = -1
        Dim i As Integer
        Dim intCnt As Integer = 0
        Dim strOrder As String

        Dim strStartDay As String = ""
        Dim strEndDay As String

        Dim strGroupBy As String
        Dim strMainSQL As String
        Dim strWHERE As String
        Dim strCOND As String

        Dim strPtnum As String
        Dim strKanaName As String
        Dim strName As String
        Dim strSex As String
        Dim strBirth As String
        Dim strLastDay As String
        Dim strAllergy As String
        Dim strKansen As String
        Dim strComment As String
        Dim strTaboo As String

        strGroupBy = ""
        strMainSQL = ""
        strWHERE = ""

        Try

            Cursor.Current = Cursors.WaitCursor
            ' One row per patient: nlastday and glastday are the latest sryymd per nyugaikbn
            ' value, and the LEFT JOIN keeps patients with no tbl_jyurrk rows, leaving both as
            ' NULL.
            strMainSQL = "SELECT tbl_ptnum.ptnum, tbl_ptinf.ptid, tbl_ptinf.kananame, tbl_ptinf.name, tbl_ptinf.sex, tbl_ptinf.birthday," & _
                          "tbl_ptinf.taboo_1,tbl_ptinf.taboo_2,tbl_ptinf.allergy_1,tbl_ptinf.allergy_2,tbl_ptinf.kansensyo_1,tbl_ptinf.kansensyo_2," & _
                          "tbl_ptinf.comment_1,tbl_ptinf.comment_2, " & _
                          "Max(case when nyugaikbn='1' then sryymd else Null end)  AS nlastday, " & _
                          "Max(case when nyugaikbn='2' then sryymd else Null end) AS glastday " & _
                          "FROM (tbl_ptinf INNER JOIN tbl_ptnum ON tbl_ptinf.ptid = tbl_ptnum.ptid) " & _
                          "LEFT JOIN tbl_jyurrk ON tbl_ptinf.ptid = tbl_jyurrk.ptid"

            ' Every non-aggregated SELECT column is listed here; a column added to strMainSQL must
            ' be added here too or the GROUP BY query will not run.
            strGroupBy = " GROUP BY tbl_ptnum.ptnum, tbl_ptinf.ptid,  tbl_ptinf.kananame, tbl_ptinf.name, tbl_ptinf.sex, tbl_ptinf.birthday," & _
                     "tbl_ptinf.taboo_1,tbl_ptinf.taboo_2,tbl_ptinf.allergy_1,tbl_ptinf.allergy_2,tbl_ptinf.kansensyo_1,tbl_ptinf.kansensyo_2," & _
                     "tbl_ptinf.comment_1,tbl_ptinf.comment_2"

            ' intCnt marks whether WHERE has been written yet: the first condition is prefixed
            ' with WHERE, each later one with AND.
            intCnt = 0


            'コード検索
            If txtCode.Text.Length > 0 Then
                If Me.cmbCode.Text = "完全一致" Then
                    strWHERE = " WHERE ptnum='" & Escape_SQL(txtCode.Text) & "'"
                    intCnt = 1
                ElseIf Me.cmbCode.Text = "先頭一致" Then
                    strWHERE = " WHERE ptnum Like '" & Escape_SQL(txtCode.Text) & "%'"
                    intCnt = 1
                ElseIf Me.cmbCode.Text = "最後一致" Then
                    strWHERE = " WHERE ptnum Like '%" & Escape_SQL(txtCode.Text) & "'"
                    intCnt = 1
                ElseIf Me.cmbCode.Text = "部分一致" Then
                    strWHERE = " WHERE ptnum Like '%" & Escape_SQL(txtCode.Text) & "%'"
                    intCnt = 1
                End If
            End If

            '性別検索（性別は完全一致のみ）

            If Me.cmbSex.Text.Length > 0 Then
                If Me.cmbSex.Text = "男" Then
                    strCOND = " sex='1'"

                ElseIf Me.cmbSex.Text = "女" Then
                    strCOND = " sex='2'"

                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strCOND = ""

            '患者名検索
            If txtName.Text.Length > 0 Then

                ' When Check_CharacterSet returns 3 the text is matched against name, for any
                ' other result against kananame.
                intRtn = Check_CharacterSet(Me.txtName.Text)
                If intRtn = 3 Then
                    If Me.cmbName.Text = "完全一致" Then
                        strCOND = " name='" & Escape_SQL(Me.txtName.Text) & "'"

                    ElseIf Me.cmbName.Text = "先頭一致" Then
                        strCOND = " name Like '" & Escape_SQL(Me.txtName.Text) & "%'"

                    ElseIf Me.cmbName.Text = "最後一致" Then
                        strCOND = " name Like '%" & Escape_SQL(Me.txtName.Text) & "'"

                    ElseIf Me.cmbName.Text = "部分一致" Then
                        strCOND = " name Like '%" & Escape_SQL(Me.txtName.Text) & "%'"

                    End If
                Else
                    If Me.cmbName.Text = "完全一致" Then
                        strCOND = " kananame='" & Escape_SQL(Me.txtName.Text) & "'"

                    ElseIf Me.cmbName.Text = "先頭一致" Then
                        strCOND = " kananame Like '" & Escape_SQL(Me.txtName.Text) & "%'"

                    ElseIf Me.cmbName.Text = "最後一致" Then
                        strCOND = " kananame Like '%" & Escape_SQL(Me.txtName.Text) & "'"

                    ElseIf Me.cmbName.Text = "部分一致" Then
                        strCOND = " kananame Like '%" & Escape_SQL(Me.txtName.Text) & "%'"

                    End If
                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strCOND = ""

            '頭文字
            If cmbKashira1.Text.Length > 0 OrElse cmbKashira2.Text.Length > 0 Then
                ' With both boxes set, for example ア and イ, the pattern is ア%イ%: kananame starts
                ' with ア and has イ somewhere later; only the second box gives %イ%, matching
                ' anywhere.
                If cmbKashira1.Text.Length > 0 AndAlso cmbKashira2.Text.Length > 0 Then
                    strCOND = " kananame Like '" & Escape_SQL(Me.cmbKashira1.Text) & "%" & Escape_SQL(Me.cmbKashira2.Text) & "%'"
                ElseIf cmbKashira1.Text.Length > 0 AndAlso cmbKashira2.Text.Length = 0 Then
                    strCOND = " kananame Like '" & Escape_SQL(Me.cmbKashira1.Text) & "%'"

                ElseIf cmbKashira1.Text.Length = 0 AndAlso cmbKashira2.Text.Length > 0 Then
                    strCOND = " kananame Like '%" & Escape_SQL(Me.cmbKashira2.Text) & "%'"
                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strCOND = ""
            '禁忌条件
            If txtKinki.Text.Length > 0 Then
                ' One text is matched against both columns joined by OR, so a hit in either column
                ' counts; the parentheses keep the OR from binding with the other AND conditions.
                If Me.cmbKinki.Text = "完全一致" Then
                    strCOND = " (taboo_1='" & Escape_SQL(Me.txtKinki.Text) & "' or taboo_2='" & Escape_SQL(Me.txtKinki.Text) & "')"

                ElseIf Me.cmbKinki.Text = "先頭一致" Then
                    strCOND = " (taboo_1 Like '" & Escape_SQL(Me.txtKinki.Text) & "%' or taboo_2 Like '" & Escape_SQL(Me.txtKinki.Text) & "%')"

                ElseIf Me.cmbKinki.Text = "最後一致" Then
                    strCOND = " (taboo_1 Like '%" & Escape_SQL(Me.txtKinki.Text) & "' or taboo_2 Like '%" & Escape_SQL(Me.txtKinki.Text) & "')"

                ElseIf Me.cmbKinki.Text = "部分一致" Then
                    strCOND = " (taboo_1 Like '%" & Escape_SQL(Me.txtKinki.Text) & "%' or taboo_2 Like '%" & Escape_SQL(Me.txtKinki.Text) & "%')"

                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strCOND = ""

            'アレルギー条件
            If txtAllergie.Text.Length > 0 Then
                If Me.cmbAllergie.Text = "完全一致" Then
                    ' Same two-column OR pattern as the taboo filter, on the allergy columns.
                    strCOND = " (allergy_1='" & Escape_SQL(Me.txtAllergie.Text) & "' or allergy_2='" & Escape_SQL(Me.txtAllergie.Text) & "')"

                ElseIf Me.cmbAllergie.Text = "先頭一致" Then
                    strCOND = " (allergy_1 Like '" & Escape_SQL(Me.txtAllergie.Text) & "%' or allergy_2 Like '" & Escape_SQL(Me.txtAllergie.Text) & "%')"

                ElseIf Me.cmbAllergie.Text = "最後一致" Then
                    strCOND = " (allergy_1 Like '%" & Escape_SQL(Me.txtAllergie.Text) & "' or allergy_2 Like '%" & Escape_SQL(Me.txtAllergie.Text) & "')"

                ElseIf Me.cmbAllergie.Text = "部分一致" Then
                    strCOND = " (allergy_1 Like '%" & Escape_SQL(Me.txtAllergie.Text) & "%' or allergy_2 Like '%" & Escape_SQL(Me.txtAllergie.Text) & "%')"

                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strCOND = ""

            '感染症条件
            If txtKansen.Text.Length > 0 Then
                If Me.cmbKansen.Text = "完全一致" Then
                    ' Same two-column OR pattern, on the infection columns.
                    strCOND = " (kansensyo_1='" & Escape_SQL(Me.txtKansen.Text) & "' or kansensyo_2='" & Escape_SQL(Me.txtKansen.Text) & "')"

                ElseIf Me.cmbKansen.Text = "先頭一致" Then
                    strCOND = " (kansensyo_1 Like '" & Escape_SQL(Me.txtKansen.Text) & "%' or kansensyo_2 Like '" & Escape_SQL(Me.txtKansen.Text) & "%')"

                ElseIf Me.cmbKansen.Text = "最後一致" Then
                    strCOND = " (kansensyo_1 Like '%" & Escape_SQL(Me.txtKansen.Text) & "' or kansensyo_2 Like '%" & Escape_SQL(Me.txtKansen.Text) & "')"

                ElseIf Me.cmbKansen.Text = "部分一致" Then
                    strCOND = " (kansensyo_1 Like '%" & Escape_SQL(Me.txtKansen.Text) & "%' or kansensyo_2 Like '%" & Escape_SQL(Me.txtKansen.Text) & "%')"

                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strCOND = ""

            '備考条件
            If txtComment.Text.Length > 0 Then
                If Me.cmbComment.Text = "完全一致" Then
                    ' Same two-column OR pattern, on the comment columns.
                    strCOND = " (comment_1='" & Escape_SQL(Me.txtComment.Text) & "' or comment_2='" & Escape_SQL(Me.txtComment.Text) & "')"

                ElseIf Me.cmbComment.Text = "先頭一致" Then
                    strCOND = " (comment_1 Like '" & Escape_SQL(Me.txtComment.Text) & "%' or comment_2 Like '" & Escape_SQL(Me.txtComment.Text) & "%')"

                ElseIf Me.cmbComment.Text = "最後一致" Then
                    strCOND = " (comment_1 Like '%" & Escape_SQL(Me.txtComment.Text) & "' or comment_2 Like '%" & Escape_SQL(Me.txtComment.Text) & "')"

                ElseIf Me.cmbComment.Text = "部分一致" Then
                    strCOND = " (comment_1 Like '%" & Escape_SQL(Me.txtComment.Text) & "%' or comment_2 Like '%" & Escape_SQL(Me.txtComment.Text) & "%')"

                End If

                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If


            '最終来院日条件
            If Me.cmbLastDay.Text <> "無視" Then
                ' This filters tbl_jyurrk rows before GROUP BY, so glastday becomes the latest
                ' nyugaikbn 2 visit inside the range, and patients with no such row drop out;
                ' sryymd is compared as yyyyMMdd text.
                strCOND = " (nyugaikbn='2' AND sryymd"
                '以前
                If Me.cmbLastDay.Text = "以前" Then
                    strCOND = strCOND & "<='" & Me.txtLDay.Value.ToString("yyyyMMdd") & "')"
                ElseIf Me.cmbLastDay.Text = "完全一致" Then   '完全一致
                    strCOND = strCOND & "='" & Me.txtLDay.Value.ToString("yyyyMMdd") & "')"
                ElseIf Me.cmbLastDay.Text = "年月一致" Then
                    ' For a picked day in month MM of year yyyy the start is yyyyMM01, and the end
                    ' is Get_GetumatuDay's result with the slashes removed, giving an inclusive
                    ' whole-month range.
                    strStartDay = Me.txtLDay.Value.ToString("yyyyMM01")
                    strEndDay = Get_GetumatuDay(Me.txtLDay.Value.ToString("yyyy/MM/dd"))
                    strEndDay = strEndDay.Replace("/", "")
                    strCOND = strCOND & ">='" & strStartDay & "' AND sryymd<='" & strEndDay & "')"
                ElseIf Me.cmbLastDay.Text = "以後" Then
                    strCOND = strCOND & ">='" & Me.txtLDay.Value.ToString("yyyyMMdd") & "')"
                End If


                If intCnt = 0 Then
                    strWHERE = " WHERE " & strCOND
                    intCnt = 1
                Else
                    strWHERE = strWHERE & " AND " & strCOND
                End If

            End If

            strOrder = ""
            If optSort1.Checked = True Then
                strOrder = " ORDER BY kananame"
            ElseIf optSort2.Checked = True Then
                strOrder = " ORDER BY ptnum"
            ElseIf optSort3.Checked = True Then
                ' Sorts by the last two characters of ptnum, then by the full number: for 00123,
                ' LENGTH is 5, the substring starts at 4 and gives 23.
                strOrder = " ORDER BY SUBSTR(ptnum,LENGTH(ptnum)-2+1,LENGTH(ptnum)),ptnum"
            End If

            ' Rows.Count is read once when the loop starts, so removing row 0 that many times
            ' empties the grid; hiding it first avoids redrawing after each removal.
            With Me.dgvData
                .Visible = False
                If .Rows.Count > 0 Then
                    For i = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With

            ' The parts go in SQL order: SELECT and FROM, WHERE, GROUP BY, ORDER BY; the result
            ' comes back through the shared NpgsqlDataRdr.
            intRtn = Execute_QueryNpgSQL(strMainSQL & strWHERE & strGroupBy & strOrder, 1)

            Cursor.Current = Cursors.WaitCursor

            If Not (NpgsqlDataRdr Is Nothing) AndAlso NpgsqlDataRdr.HasRows Then
                ' i starts at -1 and is raised before each Rows.Add, so it indexes the row just
                ' added, given the grid was emptied above.
                i = -1
                intCnt = 0
                With dgvData
                    .Visible = False

                    Do While NpgsqlDataRdr.Read

                        i = i + 1
                        .Rows.Add()

                        strPtnum = NpgsqlDataRdr("ptnum").ToString.Trim
                        .Rows(i).Cells(0).Value = strPtnum

                        strKanaName = NpgsqlDataRdr("kananame").ToString.Trim
                        .Rows(i).Cells(1).Value = strKanaName

                        strName = NpgsqlDataRdr("name").ToString.Trim
                        .Rows(i).Cells(2).Value = strName

                        ' Any sex value other than 2 is shown as 男.
                        strSex = "男"
                        If NpgsqlDataRdr("sex").ToString = "2" Then
                            strSex = "女"
                        End If
                        .Rows(i).Cells(3).Value = strSex

                        ' A NULL column gives an empty string through ToString, which is then
                        ' passed to the converter.
                        strBirth = Convert_ORCADate_Wareki2(NpgsqlDataRdr("birthday").ToString.Trim)
                        .Rows(i).Cells(4).Value = strBirth

                        ' glastday is NULL for patients without a nyugaikbn 2 visit, so the
                        ' converter receives an empty string.
                        strLastDay = Convert_ORCADate(NpgsqlDataRdr("glastday").ToString.Trim)
                        .Rows(i).Cells(5).Value = strLastDay

                        ' The two parts are always joined by a space, so an empty second part
                        ' leaves a trailing space and two empty parts give a single space.
                        strTaboo = NpgsqlDataRdr("taboo_1").ToString.Trim & " " & NpgsqlDataRdr("taboo_2").ToString.Trim
                        .Rows(i).Cells(6).Value = strTaboo

                        strAllergy = NpgsqlDataRdr("allergy_1").ToString.Trim & " " & NpgsqlDataRdr("allergy_2").ToString.Trim
                        .Rows(i).Cells(7).Value = strAllergy

                        strKansen = NpgsqlDataRdr("kansensyo_1").ToString.Trim & " " & NpgsqlDataRdr("kansensyo_2").ToString.Trim
                        .Rows(i).Cells(8).Value = strKansen

                        strComment = NpgsqlDataRdr("comment_1").ToString.Trim & " " & NpgsqlDataRdr("comment_2").ToString.Trim
                        .Rows(i).Cells(9).Value = strComment

                        intCnt = intCnt + 1

                        ' Runs after every row, so the window stays responsive during long result
                        ' sets.
                        Application.DoEvents()
                    Loop
                    .Visible = True
                End With

                NpgsqlDataRdr.Close()

            End If

            ' Reached only without an exception; otherwise intRtn keeps whatever was last assigned
            ' before the error.
            intRtn = 0

        Catch ex As Exception
            ' The grid may have been hidden mid-fill, so it is shown again before the message.
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Cursor.Current = Cursors.Default

        Return intRtn

    End Function

    ''' <summary>
    ''' Adds the ten result columns in the fixed order that Set_Data's cell indexes and the CSV
    ''' export depend on; returns 0 on success and -1 on error.
    ''' </summary>
    Private Function Set_Grid() As Integer

        Set_Grid = 0

        Cursor.Current = Cursors.WaitCursor

        Try
            With Me.dgvData
                .Visible = False
                ' The row height is set on the template, so it applies to rows added later by
                ' Set_Data.
                .RowTemplate.Height = 30
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Columns.Add appends, so calling this method a second time would add another ten
                ' columns after these.
                .Columns.Add("column1", "患者番号")
                .Columns(0).HeaderText = "患者番号"
                .Columns(0).Width = 90
                .Columns(0).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column2", "フリガナ")
                .Columns(1).HeaderText = "フリガナ"
                .Columns(1).Width = 160
                .Columns(1).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column3", "患者名")
                .Columns(2).HeaderText = "患者名"
                .Columns(2).Width = 140
                .Columns(2).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column4", "性別")
                ' HeaderText replaces the header given to Columns.Add, so this column is headed 性.
                .Columns(3).HeaderText = "性"
                .Columns(3).Width = 30
                .Columns(3).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column5", "生年月日")
                .Columns(4).HeaderText = "生年月日"
                .Columns(4).Width = 90
                .Columns(4).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column6", "最終来院")
                .Columns(5).HeaderText = "最終来院"
                .Columns(5).Width = 90
                .Columns(5).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column7", "禁忌")
                .Columns(6).HeaderText = "禁忌"
                .Columns(6).Width = 200
                .Columns(6).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column8", "アレルギー")
                .Columns(7).HeaderText = "アレルギー"
                .Columns(7).Width = 200
                .Columns(7).DefaultCellStyle.Alignment = _
                    DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column9", "感染症")
                .Columns(8).HeaderText = "感染症"
                .Columns(8).Width = 200
                .Columns(8).DefaultCellStyle.Alignment = _
                     DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column10", "コメント")
                .Columns(9).HeaderText = "コメント"
                .Columns(9).Width = 200
                .Columns(9).DefaultCellStyle.Alignment = _
                     DataGridViewContentAlignment.MiddleLeft

            End With

            With Me.dgvData
                ' A click selects the whole row rather than a single cell.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .Visible = True
            End With

            Set_Grid = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Set_Grid = -1
        End Try

    End Function

    'SQL文字列リテラル用に単一引用符をエスケープする
    Private Function Escape_SQL(ByVal strValue As String) As String
        ' Nothing becomes an empty string; each single quote is doubled, so O'Brien becomes
        ' O''Brien, while % and _ are left as they are and still act as LIKE wildcards.
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function

End Class
