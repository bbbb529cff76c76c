''' <summary>
''' Runs the update check against the local UpdateServer, reached by pointing the default web proxy
''' at it. The page file must carry the update URL's last name, since that name alone picks the
''' file. It checks the box each page gives: a newer version, the same version, and an error once
''' the server is stopped. Each check pre-answers No so the download page isn't opened.
''' </summary>
<Collection("Program")>
Public Class UpdateTests
    Private ReadOnly fx As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        fx = fixture
    End Sub

    Private Sub CheckUpdate(ByVal strExpected As String)
        fx.Answers.Enqueue(DialogResult.No)
        fx.Run(Sub() fx.Main.mnuHelpVerup.PerformClick())
        Assert.Equal({strExpected}, fx.Messages)
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesThePageWithTheProgramVersion()
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "orca-patient-search-update")
        Dim strPage As String = IO.Path.Combine(IO.Directory.CreateDirectory(strFolder).FullName, "ORCA_Patient_Search_Biko.html")
        Dim lsnServer = UpdateServer.Start(18081, strFolder)
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:18081")
        Try
            IO.File.WriteAllText(strPage, "<html><body><p>最新バージョン 1.0.1.0</p></body></html>")
            CheckUpdate("新バージョンのお知らせ")
            IO.File.WriteAllText(strPage, "<html><body><p>最新バージョン 1.0.0.0</p></body></html>")
            CheckUpdate("バージョンアップ確認")
        Finally
            lsnServer.Stop()
        End Try
        CheckUpdate("エラー発生")
    End Sub
End Class
