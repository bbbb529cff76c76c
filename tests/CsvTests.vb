Imports System.Text
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' One ProgramFixture, and so one running frmMain, is shared with every class in this collection.
''' Test parallelization is disabled for the assembly.
''' </summary>
<Collection("Program")>
Public Class CsvTests
    Private ReadOnly fx As ProgramFixture
    ''' <summary>
    ''' xUnit builds a new instance for each test, so the constructor deletes this file and hands
    ''' its path to the fixture for the save dialog. Each test therefore starts without the file.
    ''' </summary>
    Private ReadOnly strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "orca-patient-search-test.csv")

    Public Sub New(ByVal fixture As ProgramFixture)
        fx = fixture
        IO.File.Delete(strPath)
        fx.SaveAs = strPath
    End Sub

    ''' <summary>
    ''' Reads the file back with the same Shift_JIS encoding and quoting that DGV2CSV writes, with
    ''' trimming off, so trailing spaces in fields are kept for the comparison.
    ''' </summary>
    Private Function ReadCsv() As List(Of String())
        Dim lstRows As New List(Of String())
        Using prs As New TextFieldParser(strPath, Encoding.GetEncoding("shift_jis"))
            prs.SetDelimiters(",")
            prs.HasFieldsEnclosedInQuotes = True
            prs.TrimWhiteSpace = False
            Do Until prs.EndOfData
                lstRows.Add(prs.ReadFields())
            Loop
        End Using
        Return lstRows
    End Function

    <Fact>
    Public Sub CsvOutputWritesTheSearchResultInShiftJis()
        fx.Search()
        fx.Run(Sub() fx.Main.cmdOut.PerformClick())
        ' Only the export notice appears: with no existing file there is no deletion question.
        Assert.Equal({"CSVファイル出力"}, fx.Messages)
        Dim lstRows = ReadCsv()
        ' One header row plus the seven patients of the unfiltered search.
        Assert.Equal(8, lstRows.Count)
        Assert.Equal({"患者番号", "フリガナ", "患者名", "性", "生年月日", "最終来院", "禁忌", "アレルギー", "感染症", "コメント"}, lstRows(0))
        Dim strYamada = lstRows.Single(Function(r) r(0) = "00012")
        ' The era birth date, the slash last-visit date, and the comment with its comma and quotes
        ' all come back unchanged after quoting.
        Assert.Equal({"00012", "ヤマダ　タロウ", "山田　太郎", "男", "S40.04.12", "2026/12/01", "ワルファリン ", "ペニシリン ", "ＨＢＶ ", "要連絡,""至急"" "}, strYamada)
        ' Confirms the CRLF line ends set on the writer.
        Assert.Contains(vbCrLf, IO.File.ReadAllText(strPath))
    End Sub

    <Fact>
    Public Sub ExistingFileIsReplacedOnYesAndKeptOnNo()
        fx.Search(Sub(f) f.txtCode.Text = "00012")
        fx.Run(Sub() fx.Main.cmdOut.PerformClick())
        ' The second export finds the file and asks 削除確認. Yes replaces it, leaving two rows
        ' (header and 00012), where appending would leave four.
        fx.Answers.Enqueue(DialogResult.Yes)
        fx.Run(Sub() fx.Main.cmdOut.PerformClick())
        Assert.Equal({"削除確認", "CSVファイル出力"}, fx.Messages)
        Assert.Equal(2, ReadCsv().Count)
        ' After No the file still holds exactly two rows.
        fx.Answers.Enqueue(DialogResult.No)
        fx.Run(Sub() fx.Main.cmdOut.PerformClick())
        Assert.Equal(2, ReadCsv().Count)
    End Sub
End Class
