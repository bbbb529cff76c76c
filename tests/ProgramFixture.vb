Imports System.Threading
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Marks the "Program" collection, so xUnit creates one ProgramFixture and shares it with every
''' class in that collection.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

' Starts the program once as the README starts it (frmMain, trial taken in its dialog, first-start
' settings typed into the dialog) on one UI thread, and answers the dialogs it opens.
Public Class ProgramFixture
    Public Const DB_PORT As String = "55432"
    Public Main As frmMain
    ''' <summary>
    ''' Values Drive types into the ORCA settings dialog, in order: host, port, database, user,
    ''' password. A test that changes one restores it afterwards.
    ''' </summary>
    Public Setting As String() = {"127.0.0.1", DB_PORT, "orca", "orca", "orca"}
    ''' <summary>
    ''' Titles of the message boxes shown during the last Run, in the order they appeared.
    ''' </summary>
    Public Messages As New List(Of String)
    ''' <summary>
    ''' Answers for the coming message boxes, one taken per box. When the queue is empty a box gets
    ''' OK.
    ''' </summary>
    Public Answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' Path that Drive types into the save-file dialog.
    ''' </summary>
    Public SaveAs As String = ""
    Private ctlUI As Control

    Public Sub New()
        ' SaveSetting values are kept under ~/.mono, so deleting it makes this a first start with
        ' no stored FirstDay or ORCA settings. The settings dialog then appears.
        Dim strRegistry As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono")
        If IO.Directory.Exists(strRegistry) Then IO.Directory.Delete(strRegistry, True)
        Dim evtReady As New ManualResetEvent(False)
        ' The UI thread owns a hidden control, which serves as the Invoke target, and a timer that
        ' runs Drive every 100 ms. The timer answers modal dialogs, because Invoke does not return
        ' while one is open.
        Dim thrUI As New Thread(Sub()
                                    ctlUI = New Control
                                    ctlUI.CreateControl()
                                    Dim tmrDriver As New Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler tmrDriver.Tick, AddressOf Drive
                                    tmrDriver.Start()
                                    ' The signal comes before Application.Run. Invoke calls made
                                    ' earlier wait in the queue until the message loop starts.
                                    evtReady.Set()
                                    Application.Run()
                                End Sub)
        ' Windows Forms dialogs such as the save-file dialog need a single-threaded apartment.
        thrUI.SetApartmentState(ApartmentState.STA)
        thrUI.IsBackground = True
        thrUI.Start()
        evtReady.WaitOne()
        ' frmMain's start opens its dialogs modally. This Run returns only after Drive has
        ' answered all of them.
        Run(Sub()
                Main = New frmMain
                Main.Show()
            End Sub)
    End Sub

    ' Runs on the UI thread and waits for it, modal dialogs included.
    Public Sub Run(ByVal act As Action)
        Messages.Clear()
        ' Invoke blocks until act finishes. A modal dialog opened inside act runs its own message
        ' loop, where the timer keeps calling Drive.
        ctlUI.Invoke(act)
    End Sub

    ' Clears the search conditions, sets the given ones and presses 検索.
    Public Sub Search(Optional ByVal actConditions As Action(Of frmMain) = Nothing)
        ' Every condition is reset to its neutral value first (完全一致, 無視, sort 1), so conditions
        ' left by an earlier test don't narrow this search.
        Run(Sub()
                For Each txt In {Main.txtCode, Main.txtName, Main.txtKinki, Main.txtAllergie, Main.txtKansen, Main.txtComment}
                    txt.Text = ""
                Next
                For Each cmb In {Main.cmbCode, Main.cmbName, Main.cmbKinki, Main.cmbAllergie, Main.cmbKansen, Main.cmbComment}
                    cmb.Text = "完全一致"
                Next
                Main.cmbSex.Text = ""
                Main.cmbKashira1.Text = ""
                Main.cmbKashira2.Text = ""
                Main.cmbLastDay.Text = "無視"
                Main.optSort1.Checked = True
                If actConditions IsNot Nothing Then actConditions(Main)
                Main.cmdSearch.PerformClick()
            End Sub)
    End Sub

    Public Function Cells(ByVal intColumn As Integer) As String()
        Return Main.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(intColumn).Value)).ToArray
    End Function

    Private Sub Drive(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            ' The "driven" tag makes each modal form handled once, so later ticks don't click a
            ' dialog again while it is closing.
            If Not frm.Visible OrElse Not frm.Modal OrElse frm.Tag Is "driven" Then Continue For
            frm.Tag = "driven"
            If TypeOf frm Is frmKaniPass Then
                ' Always takes the trial, so frmMain starts in trial mode.
                DirectCast(frm, frmKaniPass).cmdTrial.PerformClick()
            ElseIf TypeOf frm Is frmORCASetting2_2 Then
                With DirectCast(frm, frmORCASetting2_2)
                    .txtIPAddress.Text = Setting(0)
                    .txtPort.Text = Setting(1)
                    .txtDBName.Text = Setting(2)
                    .txtUser.Text = Setting(3)
                    .txtPassword.Text = Setting(4)
                    .cmdSave.PerformClick()
                End With
            ElseIf frm.GetType.Name = "MessageBoxForm" Then
                Messages.Add(frm.Text)
                ' The answer's name (Yes, No, OK) is matched against the button text with &
                ' removed. If no button matches, the first button is pressed.
                Dim strAnswer As String = If(Answers.Count > 0, Answers.Dequeue, DialogResult.OK).ToString
                Dim btns = Descendants(frm).OfType(Of Button)
                Dim btn = btns.FirstOrDefault(Function(b) b.Text.Replace("&", "") = strAnswer)
                If btn Is Nothing Then btn = btns.First
                btn.PerformClick()
            Else
                ' Any other modal form is taken to be the save-file dialog. Its file-name box is
                ' found by the suggested name beginning 患者検索結果, replaced with SaveAs, and then
                ' Save is pressed.
                Dim cmbName = Descendants(frm).OfType(Of ComboBox).First(Function(c) c.Text.StartsWith("患者検索結果"))
                cmbName.Text = SaveAs
                Descendants(frm).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
            End If
        Next
    End Sub

    Private Function Descendants(ByVal ctl As Control) As IEnumerable(Of Control)
        ' Lists every nested control depth-first, each parent before its children.
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function
End Class
