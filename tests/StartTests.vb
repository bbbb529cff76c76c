<Collection("Program")>
Public Class StartTests
    Private ReadOnly fx As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        fx = fixture
    End Sub

    <Fact>
    Public Sub FirstStartStoresTheSettingsAndConnects()
        Assert.EndsWith(" - 試用中", fx.Main.Text)
        Assert.Equal(10, fx.Main.dgvData.Columns.Count)
        Assert.True(NpgsqlConnOpen)
        Assert.Equal(Data.ConnectionState.Open, NpgsqlConn.State)
        Assert.Equal(ProgramFixture.DB_PORT, GetSetting(APP_NAME, "ORCA", "Port"))
    End Sub
End Class
