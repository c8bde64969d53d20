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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolORCA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpVerup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkZero = New System.Windows.Forms.CheckBox()
        Me.txtToyo2 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtToyo1 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtMonthToyo2 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMonthToyo1 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKigenDay2 = New GarrolioDateTimePicker.GarrolioDateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtJyogen2 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtJyogen1 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtKigenDay1 = New GarrolioDateTimePicker.GarrolioDateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbGenericName = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSNissu2 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSNissu1 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.optKubun2 = New System.Windows.Forms.RadioButton()
        Me.optKubun1 = New System.Windows.Forms.RadioButton()
        Me.cmbSDrugKubun = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtSName = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSCode = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbSYakko = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSMadoku = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdOut = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTool, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1113, 26)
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
        Me.mnuToolORCA.Text = "ORCA設定(&S)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpManual, Me.ToolStripMenuItem2, Me.mnuHelpAbout, Me.ToolStripMenuItem3, Me.mnuHelpVerup})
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
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpAbout.Text = "バージョン情報(&A)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(213, 6)
        '
        'mnuHelpVerup
        '
        Me.mnuHelpVerup.Name = "mnuHelpVerup"
        Me.mnuHelpVerup.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpVerup.Text = "バージョンアップ確認(&U)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 122.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 162.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1113, 685)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkZero)
        Me.GroupBox1.Controls.Add(Me.txtToyo2)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtToyo1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtMonthToyo2)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtMonthToyo1)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtKigenDay2)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtJyogen2)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtJyogen1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtKigenDay1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cmbGenericName)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtSNissu2)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtSNissu1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.optKubun2)
        Me.GroupBox1.Controls.Add(Me.optKubun1)
        Me.GroupBox1.Controls.Add(Me.cmbSDrugKubun)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdSearch)
        Me.GroupBox1.Controls.Add(Me.txtSName)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtSCode)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbSYakko)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbSMadoku)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(985, 156)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索条件"
        '
        'chkZero
        '
        Me.chkZero.AutoSize = True
        Me.chkZero.Checked = True
        Me.chkZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZero.Location = New System.Drawing.Point(762, 130)
        Me.chkZero.Name = "chkZero"
        Me.chkZero.Size = New System.Drawing.Size(187, 19)
        Me.chkZero.TabIndex = 35
        Me.chkZero.Text = "投与量などゼロサプレスする"
        Me.chkZero.UseVisualStyleBackColor = True
        '
        'txtToyo2
        '
        Me.txtToyo2.BackColor = System.Drawing.Color.White
        Me.txtToyo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtToyo2.Location = New System.Drawing.Point(632, 128)
        Me.txtToyo2.Name = "txtToyo2"
        Me.txtToyo2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtToyo2.OutBackColor = System.Drawing.Color.White
        Me.txtToyo2.Size = New System.Drawing.Size(56, 22)
        Me.txtToyo2.TabIndex = 33
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(602, 131)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 15)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "から"
        '
        'txtToyo1
        '
        Me.txtToyo1.BackColor = System.Drawing.Color.White
        Me.txtToyo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtToyo1.Location = New System.Drawing.Point(544, 128)
        Me.txtToyo1.Name = "txtToyo1"
        Me.txtToyo1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtToyo1.OutBackColor = System.Drawing.Color.White
        Me.txtToyo1.Size = New System.Drawing.Size(56, 22)
        Me.txtToyo1.TabIndex = 31
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(490, 131)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 15)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "投与量"
        '
        'txtMonthToyo2
        '
        Me.txtMonthToyo2.BackColor = System.Drawing.Color.White
        Me.txtMonthToyo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMonthToyo2.Location = New System.Drawing.Point(406, 128)
        Me.txtMonthToyo2.Name = "txtMonthToyo2"
        Me.txtMonthToyo2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtMonthToyo2.OutBackColor = System.Drawing.Color.White
        Me.txtMonthToyo2.Size = New System.Drawing.Size(56, 22)
        Me.txtMonthToyo2.TabIndex = 29
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(376, 131)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 15)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "から"
        '
        'txtMonthToyo1
        '
        Me.txtMonthToyo1.BackColor = System.Drawing.Color.White
        Me.txtMonthToyo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMonthToyo1.Location = New System.Drawing.Point(318, 128)
        Me.txtMonthToyo1.Name = "txtMonthToyo1"
        Me.txtMonthToyo1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtMonthToyo1.OutBackColor = System.Drawing.Color.White
        Me.txtMonthToyo1.Size = New System.Drawing.Size(56, 22)
        Me.txtMonthToyo1.TabIndex = 27
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(229, 131)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 15)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "月総投与量"
        '
        'txtKigenDay2
        '
        Me.txtKigenDay2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtKigenDay2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKigenDay2.Location = New System.Drawing.Point(548, 100)
        Me.txtKigenDay2.Name = "txtKigenDay2"
        Me.txtKigenDay2.Size = New System.Drawing.Size(128, 22)
        Me.txtKigenDay2.TabIndex = 21
        Me.txtKigenDay2.Value = New Date(2016, 11, 18, 18, 52, 23, 73)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(518, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 15)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "から"
        '
        'txtJyogen2
        '
        Me.txtJyogen2.BackColor = System.Drawing.Color.White
        Me.txtJyogen2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtJyogen2.Location = New System.Drawing.Point(155, 128)
        Me.txtJyogen2.Name = "txtJyogen2"
        Me.txtJyogen2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJyogen2.OutBackColor = System.Drawing.Color.White
        Me.txtJyogen2.Size = New System.Drawing.Size(44, 22)
        Me.txtJyogen2.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(125, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 15)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "から"
        '
        'txtJyogen1
        '
        Me.txtJyogen1.BackColor = System.Drawing.Color.White
        Me.txtJyogen1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtJyogen1.Location = New System.Drawing.Point(79, 128)
        Me.txtJyogen1.Name = "txtJyogen1"
        Me.txtJyogen1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJyogen1.OutBackColor = System.Drawing.Color.White
        Me.txtJyogen1.Size = New System.Drawing.Size(44, 22)
        Me.txtJyogen1.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(-1, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 15)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "月上限回数"
        '
        'txtKigenDay1
        '
        Me.txtKigenDay1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtKigenDay1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKigenDay1.Location = New System.Drawing.Point(391, 100)
        Me.txtKigenDay1.Name = "txtKigenDay1"
        Me.txtKigenDay1.Size = New System.Drawing.Size(128, 22)
        Me.txtKigenDay1.TabIndex = 19
        Me.txtKigenDay1.Value = New Date(2016, 11, 18, 18, 52, 23, 73)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(288, 103)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 15)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "長期投与期限"
        '
        'cmbGenericName
        '
        Me.cmbGenericName.BackColor = System.Drawing.Color.White
        Me.cmbGenericName.FormattingEnabled = True
        Me.cmbGenericName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbGenericName.Location = New System.Drawing.Point(76, 71)
        Me.cmbGenericName.Name = "cmbGenericName"
        Me.cmbGenericName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbGenericName.OutBackColor = System.Drawing.Color.White
        Me.cmbGenericName.Size = New System.Drawing.Size(386, 23)
        Me.cmbGenericName.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "一般名"
        '
        'txtSNissu2
        '
        Me.txtSNissu2.BackColor = System.Drawing.Color.White
        Me.txtSNissu2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSNissu2.Location = New System.Drawing.Point(182, 100)
        Me.txtSNissu2.Name = "txtSNissu2"
        Me.txtSNissu2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSNissu2.OutBackColor = System.Drawing.Color.White
        Me.txtSNissu2.Size = New System.Drawing.Size(44, 22)
        Me.txtSNissu2.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(152, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 15)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "から"
        '
        'txtSNissu1
        '
        Me.txtSNissu1.BackColor = System.Drawing.Color.White
        Me.txtSNissu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSNissu1.Location = New System.Drawing.Point(106, 100)
        Me.txtSNissu1.Name = "txtSNissu1"
        Me.txtSNissu1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSNissu1.OutBackColor = System.Drawing.Color.White
        Me.txtSNissu1.Size = New System.Drawing.Size(44, 22)
        Me.txtSNissu1.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "長期投与日数"
        '
        'optKubun2
        '
        Me.optKubun2.AutoSize = True
        Me.optKubun2.Location = New System.Drawing.Point(682, 44)
        Me.optKubun2.Name = "optKubun2"
        Me.optKubun2.Size = New System.Drawing.Size(52, 19)
        Me.optKubun2.TabIndex = 11
        Me.optKubun2.TabStop = True
        Me.optKubun2.Text = "含む"
        Me.optKubun2.UseVisualStyleBackColor = True
        '
        'optKubun1
        '
        Me.optKubun1.AutoSize = True
        Me.optKubun1.Checked = True
        Me.optKubun1.Location = New System.Drawing.Point(591, 44)
        Me.optKubun1.Name = "optKubun1"
        Me.optKubun1.Size = New System.Drawing.Size(85, 19)
        Me.optKubun1.TabIndex = 10
        Me.optKubun1.TabStop = True
        Me.optKubun1.Text = "先頭一致"
        Me.optKubun1.UseVisualStyleBackColor = True
        '
        'cmbSDrugKubun
        '
        Me.cmbSDrugKubun.BackColor = System.Drawing.Color.White
        Me.cmbSDrugKubun.FormattingEnabled = True
        Me.cmbSDrugKubun.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbSDrugKubun.Items.AddRange(New Object() {"1-内服薬", "3-その他", "4-注射薬", "6-外用薬", "8-歯科用薬剤"})
        Me.cmbSDrugKubun.Location = New System.Drawing.Point(74, 14)
        Me.cmbSDrugKubun.Name = "cmbSDrugKubun"
        Me.cmbSDrugKubun.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbSDrugKubun.OutBackColor = System.Drawing.Color.White
        Me.cmbSDrugKubun.Size = New System.Drawing.Size(134, 23)
        Me.cmbSDrugKubun.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "薬剤区分"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(897, 20)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(81, 42)
        Me.cmdSearch.TabIndex = 34
        Me.cmdSearch.Text = "検索(&S)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtSName
        '
        Me.txtSName.BackColor = System.Drawing.Color.White
        Me.txtSName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSName.Location = New System.Drawing.Point(297, 43)
        Me.txtSName.Name = "txtSName"
        Me.txtSName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSName.OutBackColor = System.Drawing.Color.White
        Me.txtSName.Size = New System.Drawing.Size(282, 22)
        Me.txtSName.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "薬品名"
        '
        'txtSCode
        '
        Me.txtSCode.BackColor = System.Drawing.Color.White
        Me.txtSCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSCode.Location = New System.Drawing.Point(75, 43)
        Me.txtSCode.Name = "txtSCode"
        Me.txtSCode.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSCode.OutBackColor = System.Drawing.Color.White
        Me.txtSCode.Size = New System.Drawing.Size(134, 22)
        Me.txtSCode.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "コード"
        '
        'cmbSYakko
        '
        Me.cmbSYakko.BackColor = System.Drawing.Color.White
        Me.cmbSYakko.FormattingEnabled = True
        Me.cmbSYakko.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbSYakko.Location = New System.Drawing.Point(494, 14)
        Me.cmbSYakko.Name = "cmbSYakko"
        Me.cmbSYakko.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbSYakko.OutBackColor = System.Drawing.Color.White
        Me.cmbSYakko.Size = New System.Drawing.Size(391, 23)
        Me.cmbSYakko.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(451, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "薬効"
        '
        'cmbSMadoku
        '
        Me.cmbSMadoku.BackColor = System.Drawing.Color.White
        Me.cmbSMadoku.FormattingEnabled = True
        Me.cmbSMadoku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbSMadoku.Items.AddRange(New Object() {"0-一般", "1-麻薬", "2-毒薬", "3-覚せい剤原料", "5-向精神薬"})
        Me.cmbSMadoku.Location = New System.Drawing.Point(297, 14)
        Me.cmbSMadoku.Name = "cmbSMadoku"
        Me.cmbSMadoku.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbSMadoku.OutBackColor = System.Drawing.Color.White
        Me.cmbSMadoku.Size = New System.Drawing.Size(134, 23)
        Me.cmbSMadoku.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "麻毒区分"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdEnd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(994, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 156)
        Me.Panel1.TabIndex = 1
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(3, 3)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(108, 42)
        Me.cmdEnd.TabIndex = 0
        Me.cmdEnd.Text = "終了(&X)"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvData)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 165)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(985, 517)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "結果"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(3, 18)
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 21
        Me.dgvData.Size = New System.Drawing.Size(979, 496)
        Me.dgvData.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdOut)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(994, 165)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(116, 517)
        Me.Panel2.TabIndex = 3
        '
        'cmdOut
        '
        Me.cmdOut.Location = New System.Drawing.Point(3, 109)
        Me.cmdOut.Name = "cmdOut"
        Me.cmdOut.Size = New System.Drawing.Size(107, 42)
        Me.cmdOut.TabIndex = 2
        Me.cmdOut.Text = "CSV出力(&O)"
        Me.cmdOut.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1113, 711)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.Text = "薬品マスタ　投与チェック検索"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolORCA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpVerup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdOut As System.Windows.Forms.Button
    Friend WithEvents cmbSMadoku As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSYakko As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents txtSName As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSCode As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSDrugKubun As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optKubun2 As System.Windows.Forms.RadioButton
    Friend WithEvents optKubun1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSNissu2 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSNissu1 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbGenericName As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtKigenDay1 As GarrolioDateTimePicker.GarrolioDateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtJyogen2 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtJyogen1 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtKigenDay2 As GarrolioDateTimePicker.GarrolioDateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMonthToyo2 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtMonthToyo1 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtToyo2 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtToyo1 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkZero As System.Windows.Forms.CheckBox

End Class
