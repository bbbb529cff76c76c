''' <summary>
''' Checks the program's start and connection handling, beginning with the fixture's first start:
''' the trial title, the grid columns, an open connection and the stored port. It then opens a
''' second frmMain that reads the stored settings without error. Other tests reconnect through the
''' ORCA menu with a wrong and then a right port, and check the pass dialog's refusals and cancel.
''' The last one checks the trial button after the trial has run out. Tests that change shared
''' state, such as the fixture's Setting or the stored FirstDay, restore it in Finally so later
''' tests still start normally.
''' </summary>
<Collection("Program")>
Public Class StartTests
    Private ReadOnly fx As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        fx = fixture
    End Sub

    <Fact>
    Public Sub FirstStartStoresTheSettingsAndConnects()
        ' The trial suffix follows from Drive taking the trial in the pass dialog.
        Assert.EndsWith(" - 試用中", fx.Main.Text)
        Assert.Equal(10, fx.Main.dgvData.Columns.Count)
        Assert.True(NpgsqlConnOpen)
        Assert.Equal(Data.ConnectionState.Open, NpgsqlConn.State)
        ' The port can only have reached the cleared settings store through the dialog Drive
        ' filled in.
        Assert.Equal(ProgramFixture.DB_PORT, GetSetting(APP_NAME, "ORCA", "Port"))

        ' The next start reads the stored settings and shows no settings dialog.
        Dim frmNext As frmMain = Nothing
        fx.Run(Sub()
                   frmNext = New frmMain
                   frmNext.Show()
               End Sub)
        ' An empty list means the second start raised no error box while connecting with the
        ' stored settings.
        Assert.Empty(fx.Messages)
        Assert.True(NpgsqlConnOpen)
        fx.Run(Sub() frmNext.Close())
    End Sub

    <Fact>
    Public Sub WrongPortGivesTheErrorAndTheRightPortReconnects()
        Try
            ' Port 1 makes the connection fail. Drive types it into the settings dialog that the
            ' menu opens.
            fx.Setting(1) = "1"
            fx.Run(Sub() fx.Main.mnuToolORCA.PerformClick())
            Assert.Equal({"ORCA接続エラー"}, fx.Messages)
            Assert.False(NpgsqlConnOpen)
        Finally
            fx.Setting(1) = ProgramFixture.DB_PORT
        End Try
        fx.Run(Sub() fx.Main.mnuToolORCA.PerformClick())
        Assert.True(NpgsqlConnOpen)
        fx.Search()
        Assert.Empty(fx.Messages)
        Assert.Equal(7, fx.Main.dgvData.Rows.Count)
    End Sub

    <Fact>
    Public Sub PassDialogRefusesEmptyAndWrongPassesAndCancelEnds()
        Dim dlg As frmKaniPass = Nothing
        fx.Run(Sub()
                   dlg = New frmKaniPass
                   dlg.Show()
                   ' The first click has empty text and the second a pass that Check_Pass refuses.
                   ' Both error boxes appear in order, and the dialog stays open.
                   dlg.cmdEntry.PerformClick()
                   dlg.txtPass.Text = "ABCD-1234"
                   dlg.cmdEntry.PerformClick()
               End Sub)
        Assert.Equal({"パス未入力", "パス認証エラー"}, fx.Messages)
        Assert.True(dlg.Visible)
        Assert.NotEqual(1, intUserComplet)
        fx.Run(Sub() dlg.cmdCancel.PerformClick())
        Assert.Equal(-1, intUserComplet)
    End Sub

    <Fact>
    Public Sub ExpiredTrialDisablesTheTrialButton()
        Dim strFirstDay As String = GetSetting(APP_NAME, "KaniPass", "FirstDay")
        Dim dlg As frmKaniPass = Nothing
        Try
            ' A first day eleven days back is expected to use up the trial.
            SaveSetting(APP_NAME, "KaniPass", "FirstDay", Date.Today.AddDays(-11).ToString("yyyyMMdd"))
            fx.Run(Sub()
                       dlg = New frmKaniPass
                       dlg.Show()
                   End Sub)
            Assert.False(dlg.cmdTrial.Enabled)
            Assert.Equal("試用期間は終了しました。", dlg.lblNokori.Text)
        Finally
            ' Restores the stored first day so later starts still see a running trial.
            SaveSetting(APP_NAME, "KaniPass", "FirstDay", strFirstDay)
            fx.Run(Sub() dlg.Close())
        End Try
    End Sub
End Class
