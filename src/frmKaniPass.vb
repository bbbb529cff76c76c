'体験版・パス登録の確認
Public Class frmKaniPass

    ''' <summary>
    ''' Sets intUserComplet to -1 first, so closing the form other than by a button counts as
    ''' ending. The buttons then leave it at 1 after an accepted pass, 0 after the trial button and
    ''' -1 after cancel.
    ''' </summary>
    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFirstDay As String
        Dim intNokori As Integer

        'ボタンで閉じない限り終了扱い
        intUserComplet = -1

        '初回起動日は最初の起動時に保存し、以後は変えない
        strFirstDay = GetSetting(APP_NAME, "KaniPass", "FirstDay", "")
        If strFirstDay.Length = 0 Then
            strFirstDay = Date.Today.ToString("yyyyMMdd")
            SaveSetting(APP_NAME, "KaniPass", "FirstDay", strFirstDay)
        End If
        ' Days left are intFreeDay minus the whole days since the stored first day. A first day
        ' eleven days back gives intFreeDay − 11, and the trial button stays enabled only while
        ' that result is above zero. A stored value that is not yyyyMMdd makes ParseExact throw
        ' here.
        intNokori = intFreeDay - CInt(Date.Today.Subtract(Date.ParseExact(strFirstDay, "yyyyMMdd", Nothing)).TotalDays)

        lblProductID.Text = "製品ID: " & strProductID1 & "-" & strProductID2
        If intNokori > 0 Then
            lblNokori.Text = "試用期間の残り: " & intNokori & " 日"
        Else
            lblNokori.Text = "試用期間は終了しました。"
            cmdTrial.Enabled = False
        End If
        lnkMemberHP.Text = strMemberHP
    End Sub

    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click
        If txtPass.Text.Trim.Length = 0 Then
            MessageBox.Show("パスを入力して下さい。", "パス未入力", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The two product ID parts are joined without the hyphen shown on the label. Check_Pass
        ' returns 0 for an accepted pass. Any other result keeps the form open with intUserComplet
        ' unchanged.
        If Check_Pass(strProductID1 & strProductID2, intPassHoushiki, txtPass.Text.Trim) = 0 Then
            intUserComplet = 1
            Me.Close()
        Else
            MessageBox.Show("パスが正しくありません。", "パス認証エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        intUserComplet = -1
        Me.Close()
    End Sub

    Private Sub lnkMemberHP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemberHP.LinkClicked
        Try
            ' A failure to open the page is shown in a message box instead of leaving the click
            ' handler.
            Process.Start(strMemberHP)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
