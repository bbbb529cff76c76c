<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmbComment = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtComment = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbKansen = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtKansen = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbLastDay = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtLDay = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.optSort3 = New System.Windows.Forms.RadioButton
        Me.optSort2 = New System.Windows.Forms.RadioButton
        Me.optSort1 = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbAllergie = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtAllergie = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbKinki = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtKinki = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbKashira2 = New WakoCombBoxEx.WakoComboBoxEx
        Me.cmbKashira1 = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbName = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbSex = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbCode = New WakoCombBoxEx.WakoComboBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCode = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdEnd = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdOut = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvData = New System.Windows.Forms.DataGridView
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolORCA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpManual = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpVerup = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 229.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(963, 667)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSearch)
        Me.GroupBox1.Controls.Add(Me.cmbComment)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtComment)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cmbKansen)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtKansen)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmbLastDay)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtLDay)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.optSort3)
        Me.GroupBox1.Controls.Add(Me.optSort2)
        Me.GroupBox1.Controls.Add(Me.optSort1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.cmbAllergie)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtAllergie)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmbKinki)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtKinki)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmbKashira2)
        Me.GroupBox1.Controls.Add(Me.cmbKashira1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbSex)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbCode)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(845, 221)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索条件"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(724, 139)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(91, 39)
        Me.cmdSearch.TabIndex = 37
        Me.cmdSearch.Text = "検索(&S)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmbComment
        '
        Me.cmbComment.BackColor = System.Drawing.Color.White
        Me.cmbComment.FormattingEnabled = True
        Me.cmbComment.Items.AddRange(New Object() {"完全一致", "先頭一致", "最後一致", "部分一致"})
        Me.cmbComment.Location = New System.Drawing.Point(402, 163)
        Me.cmbComment.Name = "cmbComment"
        Me.cmbComment.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbComment.OutBackColor = System.Drawing.Color.White
        Me.cmbComment.Size = New System.Drawing.Size(167, 23)
        Me.cmbComment.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(273, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 26)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "コメントの条件"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtComment
        '
        Me.txtComment.BackColor = System.Drawing.Color.White
        Me.txtComment.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtComment.Location = New System.Drawing.Point(100, 164)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtComment.OutBackColor = System.Drawing.Color.White
        Me.txtComment.Size = New System.Drawing.Size(156, 22)
        Me.txtComment.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(17, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 26)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "コメント"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbKansen
        '
        Me.cmbKansen.BackColor = System.Drawing.Color.White
        Me.cmbKansen.FormattingEnabled = True
        Me.cmbKansen.Items.AddRange(New Object() {"完全一致", "先頭一致", "最後一致", "部分一致"})
        Me.cmbKansen.Location = New System.Drawing.Point(402, 135)
        Me.cmbKansen.Name = "cmbKansen"
        Me.cmbKansen.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKansen.OutBackColor = System.Drawing.Color.White
        Me.cmbKansen.Size = New System.Drawing.Size(167, 23)
        Me.cmbKansen.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(273, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 26)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "感染症の条件"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKansen
        '
        Me.txtKansen.BackColor = System.Drawing.Color.White
        Me.txtKansen.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKansen.Location = New System.Drawing.Point(100, 136)
        Me.txtKansen.Name = "txtKansen"
        Me.txtKansen.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKansen.OutBackColor = System.Drawing.Color.White
        Me.txtKansen.Size = New System.Drawing.Size(156, 22)
        Me.txtKansen.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(17, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 26)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "感染症"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbLastDay
        '
        Me.cmbLastDay.BackColor = System.Drawing.Color.White
        Me.cmbLastDay.FormattingEnabled = True
        Me.cmbLastDay.Items.AddRange(New Object() {"無視", "以前", "完全一致", "年月一致", "以後"})
        Me.cmbLastDay.Location = New System.Drawing.Point(278, 193)
        Me.cmbLastDay.Name = "cmbLastDay"
        Me.cmbLastDay.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbLastDay.OutBackColor = System.Drawing.Color.White
        Me.cmbLastDay.Size = New System.Drawing.Size(94, 23)
        Me.cmbLastDay.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(225, 197)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 19)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "条件"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLDay
        '
        Me.txtLDay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtLDay.Location = New System.Drawing.Point(102, 195)
        Me.txtLDay.Name = "txtLDay"
        Me.txtLDay.Size = New System.Drawing.Size(117, 22)
        Me.txtLDay.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 194)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 23)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "最終来院"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optSort3
        '
        Me.optSort3.AutoSize = True
        Me.optSort3.Location = New System.Drawing.Point(628, 195)
        Me.optSort3.Name = "optSort3"
        Me.optSort3.Size = New System.Drawing.Size(194, 19)
        Me.optSort3.TabIndex = 36
        Me.optSort3.Text = "患者番号(ターミナルデジット)"
        Me.optSort3.UseVisualStyleBackColor = True
        '
        'optSort2
        '
        Me.optSort2.AutoSize = True
        Me.optSort2.Location = New System.Drawing.Point(537, 195)
        Me.optSort2.Name = "optSort2"
        Me.optSort2.Size = New System.Drawing.Size(85, 19)
        Me.optSort2.TabIndex = 35
        Me.optSort2.Text = "患者番号"
        Me.optSort2.UseVisualStyleBackColor = True
        '
        'optSort1
        '
        Me.optSort1.AutoSize = True
        Me.optSort1.Checked = True
        Me.optSort1.Location = New System.Drawing.Point(453, 196)
        Me.optSort1.Name = "optSort1"
        Me.optSort1.Size = New System.Drawing.Size(78, 19)
        Me.optSort1.TabIndex = 34
        Me.optSort1.TabStop = True
        Me.optSort1.Text = "カナ氏名"
        Me.optSort1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(370, 197)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 19)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "表示順"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbAllergie
        '
        Me.cmbAllergie.BackColor = System.Drawing.Color.White
        Me.cmbAllergie.FormattingEnabled = True
        Me.cmbAllergie.Items.AddRange(New Object() {"完全一致", "先頭一致", "最後一致", "部分一致"})
        Me.cmbAllergie.Location = New System.Drawing.Point(402, 106)
        Me.cmbAllergie.Name = "cmbAllergie"
        Me.cmbAllergie.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbAllergie.OutBackColor = System.Drawing.Color.White
        Me.cmbAllergie.Size = New System.Drawing.Size(167, 23)
        Me.cmbAllergie.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(273, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(123, 26)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "アレルギーの条件"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAllergie
        '
        Me.txtAllergie.BackColor = System.Drawing.Color.White
        Me.txtAllergie.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAllergie.Location = New System.Drawing.Point(100, 107)
        Me.txtAllergie.Name = "txtAllergie"
        Me.txtAllergie.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtAllergie.OutBackColor = System.Drawing.Color.White
        Me.txtAllergie.Size = New System.Drawing.Size(156, 22)
        Me.txtAllergie.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(17, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 26)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "アレルギー"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbKinki
        '
        Me.cmbKinki.BackColor = System.Drawing.Color.White
        Me.cmbKinki.FormattingEnabled = True
        Me.cmbKinki.Items.AddRange(New Object() {"完全一致", "先頭一致", "最後一致", "部分一致"})
        Me.cmbKinki.Location = New System.Drawing.Point(402, 77)
        Me.cmbKinki.Name = "cmbKinki"
        Me.cmbKinki.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKinki.OutBackColor = System.Drawing.Color.White
        Me.cmbKinki.Size = New System.Drawing.Size(167, 23)
        Me.cmbKinki.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(273, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 26)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "禁忌の条件"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKinki
        '
        Me.txtKinki.BackColor = System.Drawing.Color.White
        Me.txtKinki.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKinki.Location = New System.Drawing.Point(100, 78)
        Me.txtKinki.Name = "txtKinki"
        Me.txtKinki.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKinki.OutBackColor = System.Drawing.Color.White
        Me.txtKinki.Size = New System.Drawing.Size(156, 22)
        Me.txtKinki.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(17, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 26)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "禁忌"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbKashira2
        '
        Me.cmbKashira2.BackColor = System.Drawing.Color.White
        Me.cmbKashira2.FormattingEnabled = True
        Me.cmbKashira2.Items.AddRange(New Object() {"ア", "イ", "ウ", "エ", "オ", "カ", "キ", "ク", "ケ", "コ", "サ", "シ", "ス", "セ", "ソ", "タ", "チ", "ツ", "テ", "ト", "ナ", "ニ", "ヌ", "ネ", "ノ", "ハ", "ヒ", "フ", "ヘ", "ホ", "ヤ", "ユ", "ヨ", "ラ", "リ", "ル", "レ", "ロ", "ワ", "ン"})
        Me.cmbKashira2.Location = New System.Drawing.Point(728, 48)
        Me.cmbKashira2.Name = "cmbKashira2"
        Me.cmbKashira2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKashira2.OutBackColor = System.Drawing.Color.White
        Me.cmbKashira2.Size = New System.Drawing.Size(60, 23)
        Me.cmbKashira2.TabIndex = 12
        '
        'cmbKashira1
        '
        Me.cmbKashira1.BackColor = System.Drawing.Color.White
        Me.cmbKashira1.FormattingEnabled = True
        Me.cmbKashira1.Items.AddRange(New Object() {"ア", "イ", "ウ", "エ", "オ", "カ", "キ", "ク", "ケ", "コ", "サ", "シ", "ス", "セ", "ソ", "タ", "チ", "ツ", "テ", "ト", "ナ", "ニ", "ヌ", "ネ", "ノ", "ハ", "ヒ", "フ", "ヘ", "ホ", "ヤ", "ユ", "ヨ", "ラ", "リ", "ル", "レ", "ロ", "ワ", "ン"})
        Me.cmbKashira1.Location = New System.Drawing.Point(649, 48)
        Me.cmbKashira1.Name = "cmbKashira1"
        Me.cmbKashira1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKashira1.OutBackColor = System.Drawing.Color.White
        Me.cmbKashira1.Size = New System.Drawing.Size(60, 23)
        Me.cmbKashira1.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(575, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 26)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "頭文字"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbName
        '
        Me.cmbName.BackColor = System.Drawing.Color.White
        Me.cmbName.FormattingEnabled = True
        Me.cmbName.Items.AddRange(New Object() {"完全一致", "先頭一致", "最後一致", "部分一致"})
        Me.cmbName.Location = New System.Drawing.Point(402, 48)
        Me.cmbName.Name = "cmbName"
        Me.cmbName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbName.OutBackColor = System.Drawing.Color.White
        Me.cmbName.Size = New System.Drawing.Size(167, 23)
        Me.cmbName.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(273, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 26)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "患者名の条件"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtName.Location = New System.Drawing.Point(100, 49)
        Me.txtName.Name = "txtName"
        Me.txtName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtName.OutBackColor = System.Drawing.Color.White
        Me.txtName.Size = New System.Drawing.Size(156, 22)
        Me.txtName.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 26)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "患者名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.White
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.Items.AddRange(New Object() {"男", "女"})
        Me.cmbSex.Location = New System.Drawing.Point(649, 21)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbSex.OutBackColor = System.Drawing.Color.White
        Me.cmbSex.Size = New System.Drawing.Size(60, 23)
        Me.cmbSex.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(602, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 26)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "性別"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCode
        '
        Me.cmbCode.BackColor = System.Drawing.Color.White
        Me.cmbCode.FormattingEnabled = True
        Me.cmbCode.Items.AddRange(New Object() {"完全一致", "先頭一致", "最後一致", "部分一致"})
        Me.cmbCode.Location = New System.Drawing.Point(402, 20)
        Me.cmbCode.Name = "cmbCode"
        Me.cmbCode.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbCode.OutBackColor = System.Drawing.Color.White
        Me.cmbCode.Size = New System.Drawing.Size(167, 23)
        Me.cmbCode.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(273, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "患者番号の条件"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCode.Location = New System.Drawing.Point(100, 21)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCode.OutBackColor = System.Drawing.Color.White
        Me.txtCode.Size = New System.Drawing.Size(156, 22)
        Me.txtCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "患者番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdEnd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(856, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(104, 223)
        Me.Panel1.TabIndex = 1
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(3, 13)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(98, 39)
        Me.cmdEnd.TabIndex = 0
        Me.cmdEnd.Text = "終了(&X)"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdOut)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(856, 232)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 432)
        Me.Panel2.TabIndex = 2
        '
        'cmdOut
        '
        Me.cmdOut.Location = New System.Drawing.Point(3, 3)
        Me.cmdOut.Name = "cmdOut"
        Me.cmdOut.Size = New System.Drawing.Size(99, 39)
        Me.cmdOut.TabIndex = 1
        Me.cmdOut.Text = "CSV出力(&O)"
        Me.cmdOut.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvData)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 232)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(847, 432)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "検索結果"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(3, 18)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 21
        Me.dgvData.Size = New System.Drawing.Size(841, 411)
        Me.dgvData.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTool, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(963, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileEnd})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(85, 22)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileEnd
        '
        Me.mnuFileEnd.Name = "mnuFileEnd"
        Me.mnuFileEnd.Size = New System.Drawing.Size(118, 22)
        Me.mnuFileEnd.Text = "終了(&X)"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolORCA})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(74, 22)
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuToolORCA
        '
        Me.mnuToolORCA.Name = "mnuToolORCA"
        Me.mnuToolORCA.Size = New System.Drawing.Size(152, 22)
        Me.mnuToolORCA.Text = "ORCA設定(&O)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpManual, Me.ToolStripMenuItem1, Me.mnuHelpAbout, Me.ToolStripMenuItem2, Me.mnuHelpVerup})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpManual
        '
        Me.mnuHelpManual.Name = "mnuHelpManual"
        Me.mnuHelpManual.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpManual.Text = "オンラインマニュアル(&M)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpAbout.Text = "バージョン情報(&A)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
        '
        'mnuHelpVerup
        '
        Me.mnuHelpVerup.Name = "mnuHelpVerup"
        Me.mnuHelpVerup.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpVerup.Text = "バージョンアップ確認(&V)"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 693)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ORCA 患者備考他検索 "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolORCA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents cmbCode As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCode As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdOut As System.Windows.Forms.Button
    Friend WithEvents txtName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSex As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbKashira1 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbName As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbKashira2 As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents cmbKinki As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKinki As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbAllergie As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtAllergie As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents optSort2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSort1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents optSort3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtLDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbLastDay As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbComment As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtComment As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbKansen As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtKansen As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpVerup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSearch As System.Windows.Forms.Button

End Class
