Namespace PCMeasurement
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    Private components As System.ComponentModel.IContainer

    '重要: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSendData As System.Windows.Forms.TextBox
    Friend WithEvents txtFreq As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMasterClock As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtResultValue As System.Windows.Forms.TextBox
    Public WithEvents fraBulkTransfer As System.Windows.Forms.GroupBox
    Public WithEvents chkTestSendAndRecive As System.Windows.Forms.CheckBox
    Public WithEvents txtTestSendData As System.Windows.Forms.TextBox
    Public WithEvents cmdTestSend As System.Windows.Forms.Button
    Friend WithEvents FrmMainBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents FrmMainBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkTriangle = New System.Windows.Forms.CheckBox()
        Me.chkControlOut = New System.Windows.Forms.CheckBox()
        Me.chkReset = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWaitTimeToControl = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd正弦波出力1000回 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmd正弦波出力 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFreqHexBin = New System.Windows.Forms.TextBox()
        Me.txtFreqHex = New System.Windows.Forms.TextBox()
        Me.txtSendData = New System.Windows.Forms.TextBox()
        Me.txtFreq = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt周波数計測送信コマンド = New System.Windows.Forms.TextBox()
        Me.cmd周波数計測開始 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt計測待機 = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtHex最多 = New System.Windows.Forms.TextBox()
        Me.txt計測結果 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lst受信生データ = New System.Windows.Forms.ListBox()
        Me.grp周波数データ分布 = New ZedGraph.ZedGraphControl()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txt波高補正c = New System.Windows.Forms.TextBox()
        Me.txt波高補正b = New System.Windows.Forms.TextBox()
        Me.txt波高補正a = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt波高補正X3 = New System.Windows.Forms.TextBox()
        Me.txt波高補正X2 = New System.Windows.Forms.TextBox()
        Me.txt波高補正X1 = New System.Windows.Forms.TextBox()
        Me.txt波高補正Y3 = New System.Windows.Forms.TextBox()
        Me.txt波高補正Y2 = New System.Windows.Forms.TextBox()
        Me.txt波高補正Y1 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt波高ResultHex = New System.Windows.Forms.TextBox()
        Me.txt波高Result = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkPRSET = New System.Windows.Forms.CheckBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPRESTIME = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt波高Send = New System.Windows.Forms.TextBox()
        Me.cmd波高計測 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cmdフィルタ特性計測開始 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txt計測密度倍率 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txt上限周波数 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt下限周波数 = New System.Windows.Forms.TextBox()
        Me.btnGraphClear = New System.Windows.Forms.Button()
        Me.grpフィルタ特性 = New ZedGraph.ZedGraphControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMasterClock = New System.Windows.Forms.TextBox()
        Me.txtFreqStep = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtResultValue = New System.Windows.Forms.TextBox()
        Me.lstResults = New System.Windows.Forms.ListBox()
        Me.fraBulkTransfer = New System.Windows.Forms.GroupBox()
        Me.chkTestSendAndRecive = New System.Windows.Forms.CheckBox()
        Me.txtTestSendData = New System.Windows.Forms.TextBox()
        Me.cmdTestSend = New System.Windows.Forms.Button()
        Me.FrmMainBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.FrmMainBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnResultClear = New System.Windows.Forms.Button()
        Me.btnResultValueClear = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.fraBulkTransfer.SuspendLayout()
        CType(Me.FrmMainBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmMainBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(884, 360)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Linen
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(876, 330)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "正弦波出力"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkTriangle)
        Me.GroupBox4.Controls.Add(Me.chkControlOut)
        Me.GroupBox4.Controls.Add(Me.chkReset)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtWaitTimeToControl)
        Me.GroupBox4.Location = New System.Drawing.Point(678, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(193, 153)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "　　　　　　　　"
        '
        'chkTriangle
        '
        Me.chkTriangle.AutoSize = True
        Me.chkTriangle.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkTriangle.Location = New System.Drawing.Point(11, 51)
        Me.chkTriangle.Name = "chkTriangle"
        Me.chkTriangle.Size = New System.Drawing.Size(62, 19)
        Me.chkTriangle.TabIndex = 6
        Me.chkTriangle.Text = "三角波"
        Me.chkTriangle.UseVisualStyleBackColor = True
        '
        'chkControlOut
        '
        Me.chkControlOut.AutoSize = True
        Me.chkControlOut.BackColor = System.Drawing.Color.Coral
        Me.chkControlOut.Checked = True
        Me.chkControlOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkControlOut.Location = New System.Drawing.Point(11, -1)
        Me.chkControlOut.Name = "chkControlOut"
        Me.chkControlOut.Size = New System.Drawing.Size(83, 16)
        Me.chkControlOut.TabIndex = 6
        Me.chkControlOut.Text = "制御コマンド"
        Me.chkControlOut.UseVisualStyleBackColor = False
        '
        'chkReset
        '
        Me.chkReset.AutoSize = True
        Me.chkReset.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkReset.Location = New System.Drawing.Point(11, 25)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(58, 19)
        Me.chkReset.TabIndex = 6
        Me.chkReset.Text = "リセット"
        Me.chkReset.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "周波数設定までの待機時間[μ秒]"
        '
        'txtWaitTimeToControl
        '
        Me.txtWaitTimeToControl.Font = New System.Drawing.Font("Arial", 20.0!)
        Me.txtWaitTimeToControl.Location = New System.Drawing.Point(6, 96)
        Me.txtWaitTimeToControl.Name = "txtWaitTimeToControl"
        Me.txtWaitTimeToControl.Size = New System.Drawing.Size(181, 38)
        Me.txtWaitTimeToControl.TabIndex = 0
        Me.txtWaitTimeToControl.Text = "500"
        Me.txtWaitTimeToControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd正弦波出力1000回)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cmd正弦波出力)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtFreqHexBin)
        Me.GroupBox1.Controls.Add(Me.txtFreqHex)
        Me.GroupBox1.Controls.Add(Me.txtSendData)
        Me.GroupBox1.Controls.Add(Me.txtFreq)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(663, 324)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力周波数設定"
        '
        'cmd正弦波出力1000回
        '
        Me.cmd正弦波出力1000回.BackColor = System.Drawing.SystemColors.Control
        Me.cmd正弦波出力1000回.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd正弦波出力1000回.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmd正弦波出力1000回.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd正弦波出力1000回.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd正弦波出力1000回.Location = New System.Drawing.Point(471, 282)
        Me.cmd正弦波出力1000回.Name = "cmd正弦波出力1000回"
        Me.cmd正弦波出力1000回.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd正弦波出力1000回.Size = New System.Drawing.Size(90, 36)
        Me.cmd正弦波出力1000回.TabIndex = 9
        Me.cmd正弦波出力1000回.Text = "1000回連続"
        Me.cmd正弦波出力1000回.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(2, 212)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(149, 16)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "生成した送信コマンド文"
        '
        'cmd正弦波出力
        '
        Me.cmd正弦波出力.BackColor = System.Drawing.SystemColors.Control
        Me.cmd正弦波出力.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd正弦波出力.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmd正弦波出力.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd正弦波出力.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd正弦波出力.Location = New System.Drawing.Point(567, 282)
        Me.cmd正弦波出力.Name = "cmd正弦波出力"
        Me.cmd正弦波出力.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd正弦波出力.Size = New System.Drawing.Size(90, 36)
        Me.cmd正弦波出力.TabIndex = 9
        Me.cmd正弦波出力.Text = "設定実行"
        Me.cmd正弦波出力.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 16)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "出力"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "設定周波数[Hz]"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(392, 47)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(169, 16)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "周波数デジタルデータ[28bit]"
        '
        'txtFreqHexBin
        '
        Me.txtFreqHexBin.Enabled = False
        Me.txtFreqHexBin.Font = New System.Drawing.Font("Arial", 36.0!)
        Me.txtFreqHexBin.Location = New System.Drawing.Point(391, 139)
        Me.txtFreqHexBin.Name = "txtFreqHexBin"
        Me.txtFreqHexBin.Size = New System.Drawing.Size(266, 63)
        Me.txtFreqHexBin.TabIndex = 2
        Me.txtFreqHexBin.Text = "1234567"
        Me.txtFreqHexBin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFreqHex
        '
        Me.txtFreqHex.Enabled = False
        Me.txtFreqHex.Font = New System.Drawing.Font("Arial", 36.0!)
        Me.txtFreqHex.Location = New System.Drawing.Point(391, 68)
        Me.txtFreqHex.Name = "txtFreqHex"
        Me.txtFreqHex.Size = New System.Drawing.Size(266, 63)
        Me.txtFreqHex.TabIndex = 2
        Me.txtFreqHex.Text = "1234567"
        Me.txtFreqHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSendData
        '
        Me.txtSendData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSendData.Location = New System.Drawing.Point(6, 234)
        Me.txtSendData.Name = "txtSendData"
        Me.txtSendData.Size = New System.Drawing.Size(651, 26)
        Me.txtSendData.TabIndex = 5
        Me.txtSendData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFreq
        '
        Me.txtFreq.Font = New System.Drawing.Font("Arial", 36.0!)
        Me.txtFreq.Location = New System.Drawing.Point(9, 68)
        Me.txtFreq.Name = "txtFreq"
        Me.txtFreq.Size = New System.Drawing.Size(376, 63)
        Me.txtFreq.TabIndex = 0
        Me.txtFreq.Text = "1.000"
        Me.txtFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.MistyRose
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(876, 330)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "周波数計測"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txt周波数計測送信コマンド)
        Me.GroupBox5.Controls.Add(Me.cmd周波数計測開始)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txt計測待機)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(291, 122)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "計測実行"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(149, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "生成した送信コマンド文"
        '
        'txt周波数計測送信コマンド
        '
        Me.txt周波数計測送信コマンド.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt周波数計測送信コマンド.Location = New System.Drawing.Point(9, 90)
        Me.txt周波数計測送信コマンド.Name = "txt周波数計測送信コマンド"
        Me.txt周波数計測送信コマンド.Size = New System.Drawing.Size(274, 26)
        Me.txt周波数計測送信コマンド.TabIndex = 12
        Me.txt周波数計測送信コマンド.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd周波数計測開始
        '
        Me.cmd周波数計測開始.BackColor = System.Drawing.SystemColors.Control
        Me.cmd周波数計測開始.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd周波数計測開始.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmd周波数計測開始.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd周波数計測開始.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd周波数計測開始.Location = New System.Drawing.Point(150, 21)
        Me.cmd周波数計測開始.Name = "cmd周波数計測開始"
        Me.cmd周波数計測開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd周波数計測開始.Size = New System.Drawing.Size(133, 48)
        Me.cmd周波数計測開始.TabIndex = 10
        Me.cmd周波数計測開始.Text = "計測開始"
        Me.cmd周波数計測開始.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "収集時間[μ秒]"
        '
        'txt計測待機
        '
        Me.txt計測待機.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.txt計測待機.Location = New System.Drawing.Point(6, 37)
        Me.txt計測待機.Name = "txt計測待機"
        Me.txt計測待機.Size = New System.Drawing.Size(115, 32)
        Me.txt計測待機.TabIndex = 7
        Me.txt計測待機.Text = "10000"
        Me.txt計測待機.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.txtHex最多)
        Me.GroupBox11.Controls.Add(Me.txt計測結果)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(291, 193)
        Me.GroupBox11.TabIndex = 7
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "計測結果"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "計測結果[Hz]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "最多HEX"
        '
        'txtHex最多
        '
        Me.txtHex最多.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txtHex最多.Location = New System.Drawing.Point(6, 39)
        Me.txtHex最多.Name = "txtHex最多"
        Me.txtHex最多.Size = New System.Drawing.Size(277, 53)
        Me.txtHex最多.TabIndex = 4
        Me.txtHex最多.Text = "FFFF0000"
        Me.txtHex最多.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt計測結果
        '
        Me.txt計測結果.Enabled = False
        Me.txt計測結果.Font = New System.Drawing.Font("Arial", 40.0!)
        Me.txt計測結果.Location = New System.Drawing.Point(6, 114)
        Me.txt計測結果.Name = "txt計測結果"
        Me.txt計測結果.Size = New System.Drawing.Size(277, 69)
        Me.txt計測結果.TabIndex = 6
        Me.txt計測結果.Text = "0.000"
        Me.txt計測結果.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lst受信生データ)
        Me.GroupBox2.Controls.Add(Me.grp周波数データ分布)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(303, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(565, 318)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "受信データ分析"
        '
        'lst受信生データ
        '
        Me.lst受信生データ.FormattingEnabled = True
        Me.lst受信生データ.ItemHeight = 16
        Me.lst受信生データ.Location = New System.Drawing.Point(9, 37)
        Me.lst受信生データ.Name = "lst受信生データ"
        Me.lst受信生データ.Size = New System.Drawing.Size(87, 276)
        Me.lst受信生データ.TabIndex = 11
        '
        'grp周波数データ分布
        '
        Me.grp周波数データ分布.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp周波数データ分布.Location = New System.Drawing.Point(102, 37)
        Me.grp周波数データ分布.Name = "grp周波数データ分布"
        Me.grp周波数データ分布.ScrollGrace = 0.0R
        Me.grp周波数データ分布.ScrollMaxX = 0.0R
        Me.grp周波数データ分布.ScrollMaxY = 0.0R
        Me.grp周波数データ分布.ScrollMaxY2 = 0.0R
        Me.grp周波数データ分布.ScrollMinX = 0.0R
        Me.grp周波数データ分布.ScrollMinY = 0.0R
        Me.grp周波数データ分布.ScrollMinY2 = 0.0R
        Me.grp周波数データ分布.Size = New System.Drawing.Size(456, 276)
        Me.grp周波数データ分布.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(316, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "データ分布"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "生データ(HEX)"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox13)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(876, 330)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "波高計測"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txt波高補正c)
        Me.GroupBox13.Controls.Add(Me.txt波高補正b)
        Me.GroupBox13.Controls.Add(Me.txt波高補正a)
        Me.GroupBox13.Controls.Add(Me.Label48)
        Me.GroupBox13.Controls.Add(Me.Label47)
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Controls.Add(Me.Label46)
        Me.GroupBox13.Controls.Add(Me.Label45)
        Me.GroupBox13.Controls.Add(Me.Label44)
        Me.GroupBox13.Controls.Add(Me.Label43)
        Me.GroupBox13.Controls.Add(Me.Label22)
        Me.GroupBox13.Controls.Add(Me.txt波高補正X3)
        Me.GroupBox13.Controls.Add(Me.txt波高補正X2)
        Me.GroupBox13.Controls.Add(Me.txt波高補正X1)
        Me.GroupBox13.Controls.Add(Me.txt波高補正Y3)
        Me.GroupBox13.Controls.Add(Me.txt波高補正Y2)
        Me.GroupBox13.Controls.Add(Me.txt波高補正Y1)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 13)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(444, 281)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "AD変換 校正（３値補正）"
        '
        'txt波高補正c
        '
        Me.txt波高補正c.Enabled = False
        Me.txt波高補正c.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txt波高補正c.Location = New System.Drawing.Point(329, 228)
        Me.txt波高補正c.Name = "txt波高補正c"
        Me.txt波高補正c.Size = New System.Drawing.Size(72, 23)
        Me.txt波高補正c.TabIndex = 0
        Me.txt波高補正c.Text = "c"
        Me.txt波高補正c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正b
        '
        Me.txt波高補正b.Enabled = False
        Me.txt波高補正b.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txt波高補正b.Location = New System.Drawing.Point(206, 228)
        Me.txt波高補正b.Name = "txt波高補正b"
        Me.txt波高補正b.Size = New System.Drawing.Size(74, 23)
        Me.txt波高補正b.TabIndex = 0
        Me.txt波高補正b.Text = "b"
        Me.txt波高補正b.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正a
        '
        Me.txt波高補正a.Enabled = False
        Me.txt波高補正a.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txt波高補正a.Location = New System.Drawing.Point(72, 228)
        Me.txt波高補正a.Name = "txt波高補正a"
        Me.txt波高補正a.Size = New System.Drawing.Size(90, 23)
        Me.txt波高補正a.TabIndex = 0
        Me.txt波高補正a.Text = "a"
        Me.txt波高補正a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label48.Location = New System.Drawing.Point(178, 220)
        Me.Label48.Margin = New System.Windows.Forms.Padding(0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 17)
        Me.Label48.TabIndex = 5
        Me.Label48.Text = "2"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(24, 242)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(21, 14)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "[V]"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(151, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 14)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "実測電圧[V]"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label46.Location = New System.Drawing.Point(6, 221)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(336, 35)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "y  =             x +          x + "
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 173)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(55, 14)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "下限付近"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 114)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(55, 14)
        Me.Label44.TabIndex = 5
        Me.Label44.Text = "中央付近"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 55)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(55, 14)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "上限付近"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(64, 22)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 14)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "AD出力値[HEX]"
        '
        'txt波高補正X3
        '
        Me.txt波高補正X3.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高補正X3.Location = New System.Drawing.Point(67, 157)
        Me.txt波高補正X3.Name = "txt波高補正X3"
        Me.txt波高補正X3.Size = New System.Drawing.Size(81, 53)
        Me.txt波高補正X3.TabIndex = 0
        Me.txt波高補正X3.Text = "1"
        Me.txt波高補正X3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正X2
        '
        Me.txt波高補正X2.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高補正X2.Location = New System.Drawing.Point(67, 98)
        Me.txt波高補正X2.Name = "txt波高補正X2"
        Me.txt波高補正X2.Size = New System.Drawing.Size(81, 53)
        Me.txt波高補正X2.TabIndex = 0
        Me.txt波高補正X2.Text = "1FF"
        Me.txt波高補正X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正X1
        '
        Me.txt波高補正X1.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高補正X1.Location = New System.Drawing.Point(67, 39)
        Me.txt波高補正X1.Name = "txt波高補正X1"
        Me.txt波高補正X1.Size = New System.Drawing.Size(81, 53)
        Me.txt波高補正X1.TabIndex = 0
        Me.txt波高補正X1.Text = "3FF"
        Me.txt波高補正X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正Y3
        '
        Me.txt波高補正Y3.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高補正Y3.Location = New System.Drawing.Point(154, 157)
        Me.txt波高補正Y3.Name = "txt波高補正Y3"
        Me.txt波高補正Y3.Size = New System.Drawing.Size(140, 53)
        Me.txt波高補正Y3.TabIndex = 0
        Me.txt波高補正Y3.Text = "0.1"
        Me.txt波高補正Y3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正Y2
        '
        Me.txt波高補正Y2.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高補正Y2.Location = New System.Drawing.Point(154, 98)
        Me.txt波高補正Y2.Name = "txt波高補正Y2"
        Me.txt波高補正Y2.Size = New System.Drawing.Size(140, 53)
        Me.txt波高補正Y2.TabIndex = 0
        Me.txt波高補正Y2.Text = "1.66"
        Me.txt波高補正Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高補正Y1
        '
        Me.txt波高補正Y1.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高補正Y1.Location = New System.Drawing.Point(154, 39)
        Me.txt波高補正Y1.Name = "txt波高補正Y1"
        Me.txt波高補正Y1.Size = New System.Drawing.Size(140, 53)
        Me.txt波高補正Y1.TabIndex = 0
        Me.txt波高補正Y1.Text = "3.32"
        Me.txt波高補正Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.txt波高ResultHex)
        Me.GroupBox12.Controls.Add(Me.txt波高Result)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox12.Location = New System.Drawing.Point(458, 170)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(358, 157)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "計測結果"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 16)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "計測結果[V] (=y)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 16)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "HEX (=x)"
        '
        'txt波高ResultHex
        '
        Me.txt波高ResultHex.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txt波高ResultHex.Location = New System.Drawing.Point(149, 20)
        Me.txt波高ResultHex.Name = "txt波高ResultHex"
        Me.txt波高ResultHex.Size = New System.Drawing.Size(197, 53)
        Me.txt波高ResultHex.TabIndex = 4
        Me.txt波高ResultHex.Text = "3FF"
        Me.txt波高ResultHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt波高Result
        '
        Me.txt波高Result.Enabled = False
        Me.txt波高Result.Font = New System.Drawing.Font("Arial", 40.0!)
        Me.txt波高Result.Location = New System.Drawing.Point(149, 79)
        Me.txt波高Result.Name = "txt波高Result"
        Me.txt波高Result.Size = New System.Drawing.Size(197, 69)
        Me.txt波高Result.TabIndex = 6
        Me.txt波高Result.Text = "0.000"
        Me.txt波高Result.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkPRSET)
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.txtPRESTIME)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.txt波高Send)
        Me.GroupBox9.Controls.Add(Me.cmd波高計測)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox9.Location = New System.Drawing.Point(458, 13)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(358, 151)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "計測実行"
        '
        'chkPRSET
        '
        Me.chkPRSET.AutoSize = True
        Me.chkPRSET.Location = New System.Drawing.Point(9, 17)
        Me.chkPRSET.Name = "chkPRSET"
        Me.chkPRSET.Size = New System.Drawing.Size(148, 20)
        Me.chkPRSET.TabIndex = 15
        Me.chkPRSET.Text = "ピークホールドリセット"
        Me.chkPRSET.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 39)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(184, 16)
        Me.Label49.TabIndex = 14
        Me.Label49.Text = "リセット後計測待機時間[μ秒]"
        '
        'txtPRESTIME
        '
        Me.txtPRESTIME.Font = New System.Drawing.Font("Arial", 20.0!)
        Me.txtPRESTIME.Location = New System.Drawing.Point(9, 59)
        Me.txtPRESTIME.Name = "txtPRESTIME"
        Me.txtPRESTIME.Size = New System.Drawing.Size(181, 38)
        Me.txtPRESTIME.TabIndex = 13
        Me.txtPRESTIME.Text = "200"
        Me.txtPRESTIME.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 16)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "生成した送信コマンド文"
        '
        'txt波高Send
        '
        Me.txt波高Send.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt波高Send.Location = New System.Drawing.Point(9, 119)
        Me.txt波高Send.Name = "txt波高Send"
        Me.txt波高Send.Size = New System.Drawing.Size(337, 26)
        Me.txt波高Send.TabIndex = 12
        Me.txt波高Send.Text = "<508><500><1000C8><30>"
        Me.txt波高Send.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd波高計測
        '
        Me.cmd波高計測.BackColor = System.Drawing.SystemColors.Control
        Me.cmd波高計測.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd波高計測.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmd波高計測.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd波高計測.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd波高計測.Location = New System.Drawing.Point(213, 37)
        Me.cmd波高計測.Name = "cmd波高計測"
        Me.cmd波高計測.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd波高計測.Size = New System.Drawing.Size(133, 48)
        Me.cmd波高計測.TabIndex = 10
        Me.cmd波高計測.Text = "計測開始"
        Me.cmd波高計測.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.DimGray
        Me.TabPage4.Controls.Add(Me.cmdフィルタ特性計測開始)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.btnGraphClear)
        Me.TabPage4.Controls.Add(Me.grpフィルタ特性)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(876, 330)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "フィルタ特性計測"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cmdフィルタ特性計測開始
        '
        Me.cmdフィルタ特性計測開始.BackColor = System.Drawing.SystemColors.Control
        Me.cmdフィルタ特性計測開始.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdフィルタ特性計測開始.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdフィルタ特性計測開始.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdフィルタ特性計測開始.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdフィルタ特性計測開始.Location = New System.Drawing.Point(676, 276)
        Me.cmdフィルタ特性計測開始.Name = "cmdフィルタ特性計測開始"
        Me.cmdフィルタ特性計測開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdフィルタ特性計測開始.Size = New System.Drawing.Size(194, 48)
        Me.cmdフィルタ特性計測開始.TabIndex = 11
        Me.cmdフィルタ特性計測開始.Text = "計測開始"
        Me.cmdフィルタ特性計測開始.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txt計測密度倍率)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox8.Location = New System.Drawing.Point(676, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(197, 267)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "動作レンジ設定"
        '
        'txt計測密度倍率
        '
        Me.txt計測密度倍率.Font = New System.Drawing.Font("Arial", 20.0!)
        Me.txt計測密度倍率.Location = New System.Drawing.Point(12, 195)
        Me.txt計測密度倍率.Name = "txt計測密度倍率"
        Me.txt計測密度倍率.Size = New System.Drawing.Size(171, 38)
        Me.txt計測密度倍率.TabIndex = 1
        Me.txt計測密度倍率.Text = "2"
        Me.txt計測密度倍率.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 16)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "計測密度倍率"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txt上限周波数)
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.Label10)
        Me.GroupBox10.Controls.Add(Me.txt下限周波数)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(183, 147)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "計測周波数[kHz]"
        '
        'txt上限周波数
        '
        Me.txt上限周波数.Font = New System.Drawing.Font("Arial", 20.0!)
        Me.txt上限周波数.Location = New System.Drawing.Point(6, 103)
        Me.txt上限周波数.Name = "txt上限周波数"
        Me.txt上限周波数.Size = New System.Drawing.Size(171, 38)
        Me.txt上限周波数.TabIndex = 1
        Me.txt上限周波数.Text = "3000"
        Me.txt上限周波数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 16)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "上限周波数"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "下限周波数"
        '
        'txt下限周波数
        '
        Me.txt下限周波数.Font = New System.Drawing.Font("Arial", 20.0!)
        Me.txt下限周波数.Location = New System.Drawing.Point(6, 37)
        Me.txt下限周波数.Name = "txt下限周波数"
        Me.txt下限周波数.Size = New System.Drawing.Size(171, 38)
        Me.txt下限周波数.TabIndex = 1
        Me.txt下限周波数.Text = "0.02"
        Me.txt下限周波数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGraphClear
        '
        Me.btnGraphClear.Location = New System.Drawing.Point(584, 301)
        Me.btnGraphClear.Name = "btnGraphClear"
        Me.btnGraphClear.Size = New System.Drawing.Size(86, 23)
        Me.btnGraphClear.TabIndex = 1
        Me.btnGraphClear.Text = "GraphClear"
        Me.btnGraphClear.UseVisualStyleBackColor = True
        '
        'grpフィルタ特性
        '
        Me.grpフィルタ特性.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpフィルタ特性.Location = New System.Drawing.Point(6, 6)
        Me.grpフィルタ特性.Name = "grpフィルタ特性"
        Me.grpフィルタ特性.ScrollGrace = 0.0R
        Me.grpフィルタ特性.ScrollMaxX = 0.0R
        Me.grpフィルタ特性.ScrollMaxY = 0.0R
        Me.grpフィルタ特性.ScrollMaxY2 = 0.0R
        Me.grpフィルタ特性.ScrollMinX = 0.0R
        Me.grpフィルタ特性.ScrollMinY = 0.0R
        Me.grpフィルタ特性.ScrollMinY2 = 0.0R
        Me.grpフィルタ特性.Size = New System.Drawing.Size(664, 305)
        Me.grpフィルタ特性.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtMasterClock)
        Me.GroupBox3.Controls.Add(Me.txtFreqStep)
        Me.GroupBox3.Location = New System.Drawing.Point(686, 458)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(193, 196)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "AD9833 マスタークロック"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "周波数分解能[Hz]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(151, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "MHz"
        '
        'txtMasterClock
        '
        Me.txtMasterClock.Font = New System.Drawing.Font("Arial", 30.0!)
        Me.txtMasterClock.Location = New System.Drawing.Point(12, 47)
        Me.txtMasterClock.Name = "txtMasterClock"
        Me.txtMasterClock.Size = New System.Drawing.Size(132, 53)
        Me.txtMasterClock.TabIndex = 0
        Me.txtMasterClock.Text = "20"
        Me.txtMasterClock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFreqStep
        '
        Me.txtFreqStep.Enabled = False
        Me.txtFreqStep.Font = New System.Drawing.Font("Arial", 20.0!)
        Me.txtFreqStep.Location = New System.Drawing.Point(8, 152)
        Me.txtFreqStep.Name = "txtFreqStep"
        Me.txtFreqStep.Size = New System.Drawing.Size(181, 38)
        Me.txtFreqStep.TabIndex = 0
        Me.txtFreqStep.Text = "0.000"
        Me.txtFreqStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(5, 441)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(96, 14)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "ＵＳＢ／通信モニタ"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(327, 440)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(222, 14)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "受信データ（コピー＆ペーストでＥｘｃｅｌに出力）"
        '
        'txtResultValue
        '
        Me.txtResultValue.Location = New System.Drawing.Point(330, 458)
        Me.txtResultValue.Multiline = True
        Me.txtResultValue.Name = "txtResultValue"
        Me.txtResultValue.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResultValue.Size = New System.Drawing.Size(350, 196)
        Me.txtResultValue.TabIndex = 9
        '
        'lstResults
        '
        Me.lstResults.BackColor = System.Drawing.SystemColors.Window
        Me.lstResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstResults.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstResults.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstResults.HorizontalScrollbar = True
        Me.lstResults.ItemHeight = 16
        Me.lstResults.Location = New System.Drawing.Point(5, 458)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstResults.Size = New System.Drawing.Size(318, 196)
        Me.lstResults.TabIndex = 6
        '
        'fraBulkTransfer
        '
        Me.fraBulkTransfer.BackColor = System.Drawing.SystemColors.Control
        Me.fraBulkTransfer.Controls.Add(Me.chkTestSendAndRecive)
        Me.fraBulkTransfer.Controls.Add(Me.txtTestSendData)
        Me.fraBulkTransfer.Controls.Add(Me.cmdTestSend)
        Me.fraBulkTransfer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBulkTransfer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBulkTransfer.Location = New System.Drawing.Point(8, 362)
        Me.fraBulkTransfer.Name = "fraBulkTransfer"
        Me.fraBulkTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBulkTransfer.Size = New System.Drawing.Size(871, 75)
        Me.fraBulkTransfer.TabIndex = 5
        Me.fraBulkTransfer.TabStop = False
        Me.fraBulkTransfer.Text = "テスト送信コマンド文"
        '
        'chkTestSendAndRecive
        '
        Me.chkTestSendAndRecive.AutoSize = True
        Me.chkTestSendAndRecive.Location = New System.Drawing.Point(715, 49)
        Me.chkTestSendAndRecive.Name = "chkTestSendAndRecive"
        Me.chkTestSendAndRecive.Size = New System.Drawing.Size(129, 20)
        Me.chkTestSendAndRecive.TabIndex = 9
        Me.chkTestSendAndRecive.Text = "送信後受信待つ"
        Me.chkTestSendAndRecive.UseVisualStyleBackColor = True
        '
        'txtTestSendData
        '
        Me.txtTestSendData.AcceptsReturn = True
        Me.txtTestSendData.BackColor = System.Drawing.SystemColors.Window
        Me.txtTestSendData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTestSendData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestSendData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestSendData.Location = New System.Drawing.Point(16, 19)
        Me.txtTestSendData.MaxLength = 0
        Me.txtTestSendData.Multiline = True
        Me.txtTestSendData.Name = "txtTestSendData"
        Me.txtTestSendData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTestSendData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTestSendData.Size = New System.Drawing.Size(656, 41)
        Me.txtTestSendData.TabIndex = 5
        Me.txtTestSendData.Text = "<402100><100010><4044324000>"
        '
        'cmdTestSend
        '
        Me.cmdTestSend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTestSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTestSend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTestSend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestSend.Location = New System.Drawing.Point(707, 12)
        Me.cmdTestSend.Name = "cmdTestSend"
        Me.cmdTestSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTestSend.Size = New System.Drawing.Size(137, 36)
        Me.cmdTestSend.TabIndex = 8
        Me.cmdTestSend.Text = "テスト送信"
        Me.cmdTestSend.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 107)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(230, 74)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "A/D 入力 (10bit分解能)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(177, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 12)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "V/FS"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 12)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "AD0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(177, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 12)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "mA/FS"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 12)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "AD1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(230, 80)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "D/A 出力 (8bit分解能)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(177, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 12)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "V/FS"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 53)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 12)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "DA0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(177, 27)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 12)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "mA/FS"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(9, 27)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(27, 12)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "DA1"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(169, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(90, 36)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "計測実行"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(265, 155)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(68, 16)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "動作結果"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(265, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(103, 16)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "量子化誤差(%)"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 180)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 16)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "入力"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 16)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "出力"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(102, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 16)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "設定値"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(226, 155)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 16)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "HEX"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(226, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 16)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "HEX"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(50, 208)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(50, 16)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "AD0(V)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(50, 74)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 16)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "DA0(V)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(50, 180)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(61, 16)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "AD1(mA)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(50, 46)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(61, 16)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "DA1(mA)"
        '
        'btnResultClear
        '
        Me.btnResultClear.Location = New System.Drawing.Point(269, 631)
        Me.btnResultClear.Name = "btnResultClear"
        Me.btnResultClear.Size = New System.Drawing.Size(54, 23)
        Me.btnResultClear.TabIndex = 12
        Me.btnResultClear.Text = "消去"
        Me.btnResultClear.UseVisualStyleBackColor = True
        '
        'btnResultValueClear
        '
        Me.btnResultValueClear.Location = New System.Drawing.Point(626, 631)
        Me.btnResultValueClear.Name = "btnResultValueClear"
        Me.btnResultValueClear.Size = New System.Drawing.Size(54, 23)
        Me.btnResultValueClear.TabIndex = 12
        Me.btnResultValueClear.Text = "消去"
        Me.btnResultValueClear.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(884, 662)
        Me.Controls.Add(Me.btnResultValueClear)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnResultClear)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.fraBulkTransfer)
        Me.Controls.Add(Me.txtResultValue)
        Me.Controls.Add(Me.lstResults)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(21, 28)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PC measure ver2.0"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.fraBulkTransfer.ResumeLayout(False)
        Me.fraBulkTransfer.PerformLayout()
        CType(Me.FrmMainBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrmMainBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
