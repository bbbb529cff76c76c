''' <summary>
''' Drives searches on the shared frmMain through the fixture and checks the grid rows returned from
''' the test database. It covers combined conditions, name matching by script, last-visit month
''' matching, terminal-digit sorting, a search after an empty result, and era conversion of birth
''' days. Each search resets all conditions before applying its own, so the tests don't depend on
''' order. They do all rely on the same seven patients being in the database.
''' </summary>
<Collection("Program")>
Public Class SearchTests
    Private ReadOnly fx As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        fx = fixture
    End Sub

    ''' <summary>
    ''' Women whose allergy contains 卵 give three rows in the order shown under sort option 1. The
    ''' expected cells keep their leading and trailing spaces exactly as the grid shows them.
    ''' </summary>
    <Fact>
    Public Sub SearchCombinesConditionsAndFillsTheRows()
        fx.Search(Sub(f)
                      f.cmbSex.Text = "女"
                      f.txtAllergie.Text = "卵"
                      f.cmbAllergie.Text = "部分一致"
                  End Sub)
        Assert.Empty(fx.Messages)
        Assert.Equal({"00211", "00020", "00101"}, fx.Cells(0))
        Dim rows = fx.Main.dgvData.Rows
        Assert.Equal({"00211", "サトウ　ハナコ", "佐藤　花子", "女", "H01.01.08", "2026/11/25", "アスピリン 造影剤", " 卵白", "ＨＣＶ ", " 午前のみ"},
                     rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
        Assert.Equal({"00101", "ヤマダ　ハナコ", "山田　花子", "女", "S64.01.07", "2026/10/20"},
                     rows(2).Cells.Cast(Of DataGridViewCell).Take(6).Select(Function(c) c.Value))
    End Sub

    ''' <summary>
    ''' Kanji text is matched against the name and katakana against the kana name, as
    ''' Check_CharacterSet tells them apart. 山田 at the start finds 00012 and 00101, and ハナコ at the
    ''' end finds 00211 and 00101.
    ''' </summary>
    <Fact>
    Public Sub KanjiSearchesTheNameAndKatakanaTheKanaName()
        fx.Search(Sub(f)
                      f.txtName.Text = "山田"
                      f.cmbName.Text = "先頭一致"
                  End Sub)
        Assert.Equal({"00012", "00101"}, fx.Cells(0))
        fx.Search(Sub(f)
                      f.txtName.Text = "ハナコ"
                      f.cmbName.Text = "最後一致"
                  End Sub)
        Assert.Equal({"00211", "00101"}, fx.Cells(0))
    End Sub

    ''' <summary>
    ''' 年月一致 with 2024/02/10 must reach a visit on 2024/02/29, the last day Get_GetumatuDay gives
    ''' for that leap-year month.
    ''' </summary>
    <Fact>
    Public Sub YearMonthMatchReachesTheLeapDay()
        fx.Search(Sub(f)
                      f.cmbLastDay.Text = "年月一致"
                      f.txtLDay.Value = New Date(2024, 2, 10)
                  End Sub)
        Assert.Equal({"00101"}, fx.Cells(0))
        Assert.Equal({"2024/02/29"}, fx.Cells(5))
    End Sub

    ''' <summary>
    ''' The order follows the last two digits: 00101 (01), 01003 (03), 00307 (07), 00211 (11), 00012
    ''' (12), 00020 (20), 12345 (45).
    ''' </summary>
    <Fact>
    Public Sub TerminalDigitOrderSortsOnTheLastTwoDigits()
        fx.Search(Sub(f) f.optSort3.Checked = True)
        Assert.Equal({"00101", "01003", "00307", "00211", "00012", "00020", "12345"}, fx.Cells(0))
    End Sub

    ''' <summary>
    ''' A search that finds nobody must not block the next query; Execute_QueryNpgSQL closing the
    ''' previous reader plays a part in this.
    ''' </summary>
    <Fact>
    Public Sub SearchAfterOneThatFoundNobodyStillRuns()
        fx.Search(Sub(f) f.txtName.Text = "該当なし")
        Assert.Empty(fx.Messages)
        Assert.Equal(0, fx.Main.dgvData.Rows.Count)
        fx.Search()
        Assert.Empty(fx.Messages)
        Assert.Equal(7, fx.Main.dgvData.Rows.Count)
    End Sub

    ''' <summary>
    ''' The day before an era's start stays in the old era, and the start day itself is year 01 of
    ''' the new one.
    ''' </summary>
    <Fact>
    Public Sub BirthdaysChangeEraOnTheEraFirstDay()
        Assert.Equal("S64.01.07", Convert_ORCADate_Wareki2("19890107"))
        Assert.Equal("H01.01.08", Convert_ORCADate_Wareki2("19890108"))
        Assert.Equal("H31.04.30", Convert_ORCADate_Wareki2("20190430"))
        Assert.Equal("R01.05.01", Convert_ORCADate_Wareki2("20190501"))
    End Sub
End Class
