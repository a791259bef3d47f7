Partial Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabPBFS = New System.Windows.Forms.TabControl()
        Me.picBackLeft = New System.Windows.Forms.PictureBox()
        Me.picBackRight = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblFilterName = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PBarMain = New System.Windows.Forms.ProgressBar()
        Me.picWait = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Current_Time = New System.Windows.Forms.Label()
        Me.EndLbl_Time = New System.Windows.Forms.Label()
        Me.Elapse_Time = New System.Windows.Forms.Label()
        Me.lblRemaining_Time = New System.Windows.Forms.Label()
        Me.lblPerSecond = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.tabMain = New System.Windows.Forms.TabPage()
        Me.tabFilters = New System.Windows.Forms.TabPage()
        Me.tabCheck_Results = New System.Windows.Forms.TabPage()
        Me.tabUpdate = New System.Windows.Forms.TabPage()
        Me.tabSetings = New System.Windows.Forms.TabPage()
        Me.tabStats = New System.Windows.Forms.TabPage()
        Me.tabAbout = New System.Windows.Forms.TabPage()
        Me.gViewResults = New CodeVendor.Controls.Grouper()
        Me.dgvViewResults = New System.Windows.Forms.DataGridView()
        Me.Button10 = New System.Windows.Forms.Button()
        Me._lbl_0 = New System.Windows.Forms.Label()
        Me.lblDT = New System.Windows.Forms.Label()
        Me._lbl_1 = New System.Windows.Forms.Label()
        Me.lblFT = New System.Windows.Forms.Label()
        Me._lbl_2 = New System.Windows.Forms.Label()
        Me.lblFNM = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMatch = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblB1 = New System.Windows.Forms.Label()
        Me.lblB2 = New System.Windows.Forms.Label()
        Me.lblB3 = New System.Windows.Forms.Label()
        Me.lblB4 = New System.Windows.Forms.Label()
        Me.lblB5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblB6 = New System.Windows.Forms.Label()
        Me.cmbViewResults = New System.Windows.Forms.ComboBox()
        Me.btnViewResults = New System.Windows.Forms.Button()
        Me.ChkFilter1 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter2 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter3 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter4 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter5 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter6 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter7 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter8 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter9 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter10 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter11 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter12 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter13 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter14 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter15 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter16 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter17 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter18 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter19 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter20 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter21 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter22 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter23 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter24 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter25 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter26 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter27 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter28 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter29 = New System.Windows.Forms.CheckBox()
        Me.picCheck01 = New System.Windows.Forms.PictureBox()
        Me.picCheck02 = New System.Windows.Forms.PictureBox()
        Me.picCheck03 = New System.Windows.Forms.PictureBox()
        Me.picCheck04 = New System.Windows.Forms.PictureBox()
        Me.picCheck05 = New System.Windows.Forms.PictureBox()
        Me.picCheck06 = New System.Windows.Forms.PictureBox()
        Me.picCheck07 = New System.Windows.Forms.PictureBox()
        Me.picCheck08 = New System.Windows.Forms.PictureBox()
        Me.picCheck09 = New System.Windows.Forms.PictureBox()
        Me.picCheck10 = New System.Windows.Forms.PictureBox()
        Me.picCheck11 = New System.Windows.Forms.PictureBox()
        Me.picCheck12 = New System.Windows.Forms.PictureBox()
        Me.picCheck13 = New System.Windows.Forms.PictureBox()
        Me.picCheck14 = New System.Windows.Forms.PictureBox()
        Me.picCheck15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.picCheck16 = New System.Windows.Forms.PictureBox()
        Me.picCheck17 = New System.Windows.Forms.PictureBox()
        Me.picCheck18 = New System.Windows.Forms.PictureBox()
        Me.picCheck19 = New System.Windows.Forms.PictureBox()
        Me.picCheck20 = New System.Windows.Forms.PictureBox()
        Me.picCheck21 = New System.Windows.Forms.PictureBox()
        Me.picCheck22 = New System.Windows.Forms.PictureBox()
        Me.picCheck23 = New System.Windows.Forms.PictureBox()
        Me.picCheck24 = New System.Windows.Forms.PictureBox()
        Me.picCheck25 = New System.Windows.Forms.PictureBox()
        Me.picCheck26 = New System.Windows.Forms.PictureBox()
        Me.picCheck27 = New System.Windows.Forms.PictureBox()
        Me.picCheck28 = New System.Windows.Forms.PictureBox()
        Me.picCheck29 = New System.Windows.Forms.PictureBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.cmdStartm = New System.Windows.Forms.Button()
        Me.Prize_Chart = New CodeVendor.Controls.Grouper()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.MonthClendar_Drraw_Date = New System.Windows.Forms.MonthCalendar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbFilter = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.WB1 = New System.Windows.Forms.TextBox()
        Me.WB2 = New System.Windows.Forms.TextBox()
        Me.WB3 = New System.Windows.Forms.TextBox()
        Me.WB4 = New System.Windows.Forms.TextBox()
        Me.WB5 = New System.Windows.Forms.TextBox()
        Me.PBR = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbPP = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.T3 = New System.Windows.Forms.TextBox()
        Me.T4 = New System.Windows.Forms.TextBox()
        Me.T5 = New System.Windows.Forms.TextBox()
        Me.T6 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblMatchR = New System.Windows.Forms.Label()
        Me.pgBar = New System.Windows.Forms.ProgressBar()
        Me.btnCheck_Results_Start = New System.Windows.Forms.Button()
        Me.btnCheck_Results_Close = New System.Windows.Forms.Button()
        Me.btnView_Results = New System.Windows.Forms.Button()
        Me.btnPrize_Chart = New System.Windows.Forms.Button()
        Me._Label6_0 = New System.Windows.Forms.Label()
        Me._lblNumbers_0 = New System.Windows.Forms.Label()
        Me._Label6_1 = New System.Windows.Forms.Label()
        Me._lblNumbers_1 = New System.Windows.Forms.Label()
        Me._Label6_2 = New System.Windows.Forms.Label()
        Me._lblNumbers_2 = New System.Windows.Forms.Label()
        Me._Label6_3 = New System.Windows.Forms.Label()
        Me._lblNumbers_3 = New System.Windows.Forms.Label()
        Me._Label6_4 = New System.Windows.Forms.Label()
        Me._lblNumbers_4 = New System.Windows.Forms.Label()
        Me._Label6_5 = New System.Windows.Forms.Label()
        Me._lblNumbers_5 = New System.Windows.Forms.Label()
        Me._Label6_6 = New System.Windows.Forms.Label()
        Me._lblNumbers_6 = New System.Windows.Forms.Label()
        Me._Label6_7 = New System.Windows.Forms.Label()
        Me._lblNumbers_7 = New System.Windows.Forms.Label()
        Me._Label6_8 = New System.Windows.Forms.Label()
        Me._lblNumbers_8 = New System.Windows.Forms.Label()
        Me._Label8_0 = New System.Windows.Forms.Label()
        Me.lblTotalF = New System.Windows.Forms.Label()
        Me._Label8_1 = New System.Windows.Forms.Label()
        Me.lblCost = New System.Windows.Forms.Label()
        Me._Label8_2 = New System.Windows.Forms.Label()
        Me.lblCostPP = New System.Windows.Forms.Label()
        Me._Label8_3 = New System.Windows.Forms.Label()
        Me.lblw = New System.Windows.Forms.Label()
        Me.lblPowerPlay = New System.Windows.Forms.Label()
        Me.lblwpp = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RsTotal = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdUpdateDB = New System.Windows.Forms.Button()
        Me.btnUpdatePB_Numbers = New System.Windows.Forms.Button()
        Me.picUpdateWait = New System.Windows.Forms.PictureBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblDrawDate = New System.Windows.Forms.Label()
        Me.lblDd = New System.Windows.Forms.Label()
        Me.lblWb1 = New System.Windows.Forms.Label()
        Me.lblWb2 = New System.Windows.Forms.Label()
        Me.lblWb3 = New System.Windows.Forms.Label()
        Me.lblWb4 = New System.Windows.Forms.Label()
        Me.lblWb5 = New System.Windows.Forms.Label()
        Me.lblPb = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblPp = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblNext_Drawing = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkBoxMD = New System.Windows.Forms.CheckBox()
        Me.chkBoxSD = New System.Windows.Forms.CheckBox()
        Me.chkBoxSL = New System.Windows.Forms.CheckBox()
        Me.chkBoxTM = New System.Windows.Forms.CheckBox()
        Me.chkBoxCA = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CmbResume = New System.Windows.Forms.ComboBox()
        Me.btnSelectResume = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btnSetAanswers = New System.Windows.Forms.Button()
        Me.btnSAO = New System.Windows.Forms.Button()
        Me.btnAutoSA = New System.Windows.Forms.Button()
        Me.btnPrintTcks = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFirstNumberMinMD = New System.Windows.Forms.TextBox()
        Me.txtFirstNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSecondNumberMinMD = New System.Windows.Forms.TextBox()
        Me.txtSecondNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtThirdNumberMinMD = New System.Windows.Forms.TextBox()
        Me.txtThirdNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtForthNumberMinMD = New System.Windows.Forms.TextBox()
        Me.txtForthNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtFifthNumberMinMD = New System.Windows.Forms.TextBox()
        Me.txtFifthNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPoweBallMaxMD = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.TabShowStats = New System.Windows.Forms.TabControl()
        Me.Tab_Count = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DgvCounts = New System.Windows.Forms.DataGridView()
        Me.Tab_BetweenLast = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.DgvAverages = New System.Windows.Forms.DataGridView()
        Me.Tab_BetweenAverage = New System.Windows.Forms.TabPage()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.DgvValue = New System.Windows.Forms.DataGridView()
        Me.Tab_Probability = New System.Windows.Forms.TabPage()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.DgbProbability = New System.Windows.Forms.DataGridView()
        Me.Tab_History = New System.Windows.Forms.TabPage()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.DgvHistory = New System.Windows.Forms.DataGridView()
        Me.Tab_HotCold = New System.Windows.Forms.TabPage()
        Me.txtBoxHotCold = New System.Windows.Forms.TextBox()
        Me.DgvHotCold = New System.Windows.Forms.DataGridView()
        Me.TabHot_Cold_All = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DgvHotColdWB1 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DgvHotColdWB2 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DgvHotColdWB3 = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DgvHotColdWB4 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DgvHotColdWB5 = New System.Windows.Forms.DataGridView()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Tab_Pairs = New System.Windows.Forms.TabPage()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.DgvPairs = New System.Windows.Forms.DataGridView()
        Me.TabSCount = New System.Windows.Forms.TabPage()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.DgvSCount = New System.Windows.Forms.DataGridView()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblAboutVersion = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.tabPBFS.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabFilters.SuspendLayout()
        Me.tabCheck_Results.SuspendLayout()
        Me.tabUpdate.SuspendLayout()
        Me.tabSetings.SuspendLayout()
        Me.tabStats.SuspendLayout()
        Me.tabAbout.SuspendLayout()
        Me.gViewResults.SuspendLayout()
        Me.Prize_Chart.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabShowStats.SuspendLayout()
        Me.Tab_Count.SuspendLayout()
        Me.Tab_BetweenLast.SuspendLayout()
        Me.Tab_BetweenAverage.SuspendLayout()
        Me.Tab_Probability.SuspendLayout()
        Me.Tab_History.SuspendLayout()
        Me.Tab_HotCold.SuspendLayout()
        Me.TabHot_Cold_All.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Tab_Pairs.SuspendLayout()
        Me.TabSCount.SuspendLayout()
        CType(Me.picBackLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUpdateWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvCounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvAverages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgbProbability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotCold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotColdWB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotColdWB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotColdWB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotColdWB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotColdWB5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvPairs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvSCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(640, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mega Millions Filter System"
        '
        'tabPBFS
        '
        Me.tabPBFS.Controls.Add(Me.tabMain)
        Me.tabPBFS.Controls.Add(Me.tabFilters)
        Me.tabPBFS.Controls.Add(Me.tabCheck_Results)
        Me.tabPBFS.Controls.Add(Me.tabUpdate)
        Me.tabPBFS.Controls.Add(Me.tabSetings)
        Me.tabPBFS.Controls.Add(Me.tabStats)
        Me.tabPBFS.Controls.Add(Me.tabAbout)
        Me.tabPBFS.Location = New System.Drawing.Point(12, 40)
        Me.tabPBFS.Name = "tabPBFS"
        Me.tabPBFS.Size = New System.Drawing.Size(976, 500)
        Me.tabPBFS.TabIndex = 1
        '
        'picBackLeft
        '
        Me.picBackLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBackLeft.Location = New System.Drawing.Point(12, 552)
        Me.picBackLeft.Name = "picBackLeft"
        Me.picBackLeft.Size = New System.Drawing.Size(32, 32)
        Me.picBackLeft.TabIndex = 2
        Me.picBackLeft.TabStop = False
        '
        'picBackRight
        '
        Me.picBackRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBackRight.Location = New System.Drawing.Point(52, 552)
        Me.picBackRight.Name = "picBackRight"
        Me.picBackRight.Size = New System.Drawing.Size(32, 32)
        Me.picBackRight.TabIndex = 3
        Me.picBackRight.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 588)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Back"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(52, 588)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Next"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(100, 552)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Status:"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(190, 550)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(410, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Select Filters to Run... (Ready)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(100, 576)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Filter:"
        '
        'lblFilterName
        '
        Me.lblFilterName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFilterName.Location = New System.Drawing.Point(190, 574)
        Me.lblFilterName.Name = "lblFilterName"
        Me.lblFilterName.Size = New System.Drawing.Size(410, 20)
        Me.lblFilterName.TabIndex = 9
        Me.lblFilterName.Text = "Mega Millions Filter System"
        Me.lblFilterName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(100, 600)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Information:"
        '
        'lblInformation
        '
        Me.lblInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInformation.Location = New System.Drawing.Point(190, 598)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(410, 20)
        Me.lblInformation.TabIndex = 11
        Me.lblInformation.Text = "Please Wait..."
        Me.lblInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(100, 624)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(500, 18)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Combinations:"
        '
        'PBarMain
        '
        Me.PBarMain.Location = New System.Drawing.Point(100, 646)
        Me.PBarMain.Name = "PBarMain"
        Me.PBarMain.Size = New System.Drawing.Size(500, 22)
        Me.PBarMain.TabIndex = 13
        '
        'picWait
        '
        Me.picWait.Location = New System.Drawing.Point(612, 552)
        Me.picWait.Name = "picWait"
        Me.picWait.Size = New System.Drawing.Size(48, 48)
        Me.picWait.TabIndex = 14
        Me.picWait.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Current_Time)
        Me.Panel2.Controls.Add(Me.EndLbl_Time)
        Me.Panel2.Controls.Add(Me.Elapse_Time)
        Me.Panel2.Controls.Add(Me.lblRemaining_Time)
        Me.Panel2.Controls.Add(Me.lblPerSecond)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(672, 548)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(208, 122)
        Me.Panel2.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Time:"
        '
        'Current_Time
        '
        Me.Current_Time.Location = New System.Drawing.Point(60, 6)
        Me.Current_Time.Name = "Current_Time"
        Me.Current_Time.Size = New System.Drawing.Size(140, 16)
        Me.Current_Time.TabIndex = 1
        Me.Current_Time.Text = ""
        '
        'EndLbl_Time
        '
        Me.EndLbl_Time.Location = New System.Drawing.Point(6, 28)
        Me.EndLbl_Time.Name = "EndLbl_Time"
        Me.EndLbl_Time.Size = New System.Drawing.Size(194, 16)
        Me.EndLbl_Time.TabIndex = 2
        Me.EndLbl_Time.Text = ""
        '
        'Elapse_Time
        '
        Me.Elapse_Time.Location = New System.Drawing.Point(6, 50)
        Me.Elapse_Time.Name = "Elapse_Time"
        Me.Elapse_Time.Size = New System.Drawing.Size(194, 16)
        Me.Elapse_Time.TabIndex = 3
        Me.Elapse_Time.Text = "Elapsed Time: 0:0:0:0"
        Me.Elapse_Time.Visible = False
        '
        'lblRemaining_Time
        '
        Me.lblRemaining_Time.Location = New System.Drawing.Point(6, 72)
        Me.lblRemaining_Time.Name = "lblRemaining_Time"
        Me.lblRemaining_Time.Size = New System.Drawing.Size(194, 16)
        Me.lblRemaining_Time.TabIndex = 4
        Me.lblRemaining_Time.Text = "Remaining Time: 00:00:00"
        Me.lblRemaining_Time.Visible = False
        '
        'lblPerSecond
        '
        Me.lblPerSecond.Location = New System.Drawing.Point(6, 94)
        Me.lblPerSecond.Name = "lblPerSecond"
        Me.lblPerSecond.Size = New System.Drawing.Size(194, 16)
        Me.lblPerSecond.TabIndex = 5
        Me.lblPerSecond.Text = "Calculations Second: (0)"
        Me.lblPerSecond.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(888, 638)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 30)
        Me.cmdClose.TabIndex = 16
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.gViewResults)
        Me.tabMain.Controls.Add(Me._lbl_0)
        Me.tabMain.Controls.Add(Me.lblDT)
        Me.tabMain.Controls.Add(Me._lbl_1)
        Me.tabMain.Controls.Add(Me.lblFT)
        Me.tabMain.Controls.Add(Me._lbl_2)
        Me.tabMain.Controls.Add(Me.lblFNM)
        Me.tabMain.Controls.Add(Me.Label6)
        Me.tabMain.Controls.Add(Me.lblMatch)
        Me.tabMain.Controls.Add(Me.Label2)
        Me.tabMain.Controls.Add(Me.lblB1)
        Me.tabMain.Controls.Add(Me.lblB2)
        Me.tabMain.Controls.Add(Me.lblB3)
        Me.tabMain.Controls.Add(Me.lblB4)
        Me.tabMain.Controls.Add(Me.lblB5)
        Me.tabMain.Controls.Add(Me.Label4)
        Me.tabMain.Controls.Add(Me.lblB6)
        Me.tabMain.Controls.Add(Me.cmbViewResults)
        Me.tabMain.Controls.Add(Me.btnViewResults)
        Me.tabMain.Location = New System.Drawing.Point(4, 22)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMain.Size = New System.Drawing.Size(968, 474)
        Me.tabMain.TabIndex = 0
        Me.tabMain.Text = "Main"
        Me.tabMain.UseVisualStyleBackColor = True
        '
        'tabFilters
        '
        Me.tabFilters.Controls.Add(Me.ChkFilter1)
        Me.tabFilters.Controls.Add(Me.ChkFilter2)
        Me.tabFilters.Controls.Add(Me.ChkFilter3)
        Me.tabFilters.Controls.Add(Me.ChkFilter4)
        Me.tabFilters.Controls.Add(Me.ChkFilter5)
        Me.tabFilters.Controls.Add(Me.ChkFilter6)
        Me.tabFilters.Controls.Add(Me.ChkFilter7)
        Me.tabFilters.Controls.Add(Me.ChkFilter8)
        Me.tabFilters.Controls.Add(Me.ChkFilter9)
        Me.tabFilters.Controls.Add(Me.ChkFilter10)
        Me.tabFilters.Controls.Add(Me.ChkFilter11)
        Me.tabFilters.Controls.Add(Me.ChkFilter12)
        Me.tabFilters.Controls.Add(Me.ChkFilter13)
        Me.tabFilters.Controls.Add(Me.ChkFilter14)
        Me.tabFilters.Controls.Add(Me.ChkFilter15)
        Me.tabFilters.Controls.Add(Me.ChkFilter16)
        Me.tabFilters.Controls.Add(Me.ChkFilter17)
        Me.tabFilters.Controls.Add(Me.ChkFilter18)
        Me.tabFilters.Controls.Add(Me.ChkFilter19)
        Me.tabFilters.Controls.Add(Me.ChkFilter20)
        Me.tabFilters.Controls.Add(Me.ChkFilter21)
        Me.tabFilters.Controls.Add(Me.ChkFilter22)
        Me.tabFilters.Controls.Add(Me.ChkFilter23)
        Me.tabFilters.Controls.Add(Me.ChkFilter24)
        Me.tabFilters.Controls.Add(Me.ChkFilter25)
        Me.tabFilters.Controls.Add(Me.ChkFilter26)
        Me.tabFilters.Controls.Add(Me.ChkFilter27)
        Me.tabFilters.Controls.Add(Me.ChkFilter28)
        Me.tabFilters.Controls.Add(Me.ChkFilter29)
        Me.tabFilters.Controls.Add(Me.picCheck01)
        Me.tabFilters.Controls.Add(Me.picCheck02)
        Me.tabFilters.Controls.Add(Me.picCheck03)
        Me.tabFilters.Controls.Add(Me.picCheck04)
        Me.tabFilters.Controls.Add(Me.picCheck05)
        Me.tabFilters.Controls.Add(Me.picCheck06)
        Me.tabFilters.Controls.Add(Me.picCheck07)
        Me.tabFilters.Controls.Add(Me.picCheck08)
        Me.tabFilters.Controls.Add(Me.picCheck09)
        Me.tabFilters.Controls.Add(Me.picCheck10)
        Me.tabFilters.Controls.Add(Me.picCheck11)
        Me.tabFilters.Controls.Add(Me.picCheck12)
        Me.tabFilters.Controls.Add(Me.picCheck13)
        Me.tabFilters.Controls.Add(Me.picCheck14)
        Me.tabFilters.Controls.Add(Me.picCheck15)
        Me.tabFilters.Controls.Add(Me.PictureBox2)
        Me.tabFilters.Controls.Add(Me.picCheck16)
        Me.tabFilters.Controls.Add(Me.picCheck17)
        Me.tabFilters.Controls.Add(Me.picCheck18)
        Me.tabFilters.Controls.Add(Me.picCheck19)
        Me.tabFilters.Controls.Add(Me.picCheck20)
        Me.tabFilters.Controls.Add(Me.picCheck21)
        Me.tabFilters.Controls.Add(Me.picCheck22)
        Me.tabFilters.Controls.Add(Me.picCheck23)
        Me.tabFilters.Controls.Add(Me.picCheck24)
        Me.tabFilters.Controls.Add(Me.picCheck25)
        Me.tabFilters.Controls.Add(Me.picCheck26)
        Me.tabFilters.Controls.Add(Me.picCheck27)
        Me.tabFilters.Controls.Add(Me.picCheck28)
        Me.tabFilters.Controls.Add(Me.picCheck29)
        Me.tabFilters.Controls.Add(Me.chkAll)
        Me.tabFilters.Controls.Add(Me.cmdStartm)
        Me.tabFilters.Location = New System.Drawing.Point(4, 22)
        Me.tabFilters.Name = "tabFilters"
        Me.tabFilters.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFilters.Size = New System.Drawing.Size(968, 474)
        Me.tabFilters.TabIndex = 1
        Me.tabFilters.Text = "Filters"
        Me.tabFilters.UseVisualStyleBackColor = True
        '
        'tabCheck_Results
        '
        Me.tabCheck_Results.Controls.Add(Me.Prize_Chart)
        Me.tabCheck_Results.Controls.Add(Me.MonthClendar_Drraw_Date)
        Me.tabCheck_Results.Controls.Add(Me.Label14)
        Me.tabCheck_Results.Controls.Add(Me.cmbFilter)
        Me.tabCheck_Results.Controls.Add(Me.Label9)
        Me.tabCheck_Results.Controls.Add(Me.WB1)
        Me.tabCheck_Results.Controls.Add(Me.WB2)
        Me.tabCheck_Results.Controls.Add(Me.WB3)
        Me.tabCheck_Results.Controls.Add(Me.WB4)
        Me.tabCheck_Results.Controls.Add(Me.WB5)
        Me.tabCheck_Results.Controls.Add(Me.PBR)
        Me.tabCheck_Results.Controls.Add(Me.Label10)
        Me.tabCheck_Results.Controls.Add(Me.CmbPP)
        Me.tabCheck_Results.Controls.Add(Me.Label15)
        Me.tabCheck_Results.Controls.Add(Me.T1)
        Me.tabCheck_Results.Controls.Add(Me.T2)
        Me.tabCheck_Results.Controls.Add(Me.T3)
        Me.tabCheck_Results.Controls.Add(Me.T4)
        Me.tabCheck_Results.Controls.Add(Me.T5)
        Me.tabCheck_Results.Controls.Add(Me.T6)
        Me.tabCheck_Results.Controls.Add(Me.Label16)
        Me.tabCheck_Results.Controls.Add(Me.lblMatchR)
        Me.tabCheck_Results.Controls.Add(Me.pgBar)
        Me.tabCheck_Results.Controls.Add(Me.btnCheck_Results_Start)
        Me.tabCheck_Results.Controls.Add(Me.btnCheck_Results_Close)
        Me.tabCheck_Results.Controls.Add(Me.btnView_Results)
        Me.tabCheck_Results.Controls.Add(Me.btnPrize_Chart)
        Me.tabCheck_Results.Controls.Add(Me._Label6_0)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_0)
        Me.tabCheck_Results.Controls.Add(Me._Label6_1)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_1)
        Me.tabCheck_Results.Controls.Add(Me._Label6_2)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_2)
        Me.tabCheck_Results.Controls.Add(Me._Label6_3)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_3)
        Me.tabCheck_Results.Controls.Add(Me._Label6_4)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_4)
        Me.tabCheck_Results.Controls.Add(Me._Label6_5)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_5)
        Me.tabCheck_Results.Controls.Add(Me._Label6_6)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_6)
        Me.tabCheck_Results.Controls.Add(Me._Label6_7)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_7)
        Me.tabCheck_Results.Controls.Add(Me._Label6_8)
        Me.tabCheck_Results.Controls.Add(Me._lblNumbers_8)
        Me.tabCheck_Results.Controls.Add(Me._Label8_0)
        Me.tabCheck_Results.Controls.Add(Me.lblTotalF)
        Me.tabCheck_Results.Controls.Add(Me._Label8_1)
        Me.tabCheck_Results.Controls.Add(Me.lblCost)
        Me.tabCheck_Results.Controls.Add(Me._Label8_2)
        Me.tabCheck_Results.Controls.Add(Me.lblCostPP)
        Me.tabCheck_Results.Controls.Add(Me._Label8_3)
        Me.tabCheck_Results.Controls.Add(Me.lblw)
        Me.tabCheck_Results.Controls.Add(Me.lblPowerPlay)
        Me.tabCheck_Results.Controls.Add(Me.lblwpp)
        Me.tabCheck_Results.Controls.Add(Me.Label12)
        Me.tabCheck_Results.Controls.Add(Me.RsTotal)
        Me.tabCheck_Results.Location = New System.Drawing.Point(4, 22)
        Me.tabCheck_Results.Name = "tabCheck_Results"
        Me.tabCheck_Results.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCheck_Results.Size = New System.Drawing.Size(968, 474)
        Me.tabCheck_Results.TabIndex = 2
        Me.tabCheck_Results.Text = "Check Results"
        Me.tabCheck_Results.UseVisualStyleBackColor = True
        '
        'tabUpdate
        '
        Me.tabUpdate.Controls.Add(Me.Label20)
        Me.tabUpdate.Controls.Add(Me.Label8)
        Me.tabUpdate.Controls.Add(Me.cmdUpdateDB)
        Me.tabUpdate.Controls.Add(Me.btnUpdatePB_Numbers)
        Me.tabUpdate.Controls.Add(Me.picUpdateWait)
        Me.tabUpdate.Controls.Add(Me.lblDate)
        Me.tabUpdate.Controls.Add(Me.lblDrawDate)
        Me.tabUpdate.Controls.Add(Me.lblDd)
        Me.tabUpdate.Controls.Add(Me.lblWb1)
        Me.tabUpdate.Controls.Add(Me.lblWb2)
        Me.tabUpdate.Controls.Add(Me.lblWb3)
        Me.tabUpdate.Controls.Add(Me.lblWb4)
        Me.tabUpdate.Controls.Add(Me.lblWb5)
        Me.tabUpdate.Controls.Add(Me.lblPb)
        Me.tabUpdate.Controls.Add(Me.Label41)
        Me.tabUpdate.Controls.Add(Me.lblPp)
        Me.tabUpdate.Controls.Add(Me.Label28)
        Me.tabUpdate.Controls.Add(Me.Label11)
        Me.tabUpdate.Controls.Add(Me.lblNext_Drawing)
        Me.tabUpdate.Location = New System.Drawing.Point(4, 22)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUpdate.Size = New System.Drawing.Size(968, 474)
        Me.tabUpdate.TabIndex = 3
        Me.tabUpdate.Text = "Update"
        Me.tabUpdate.UseVisualStyleBackColor = True
        '
        'tabSetings
        '
        Me.tabSetings.Controls.Add(Me.Label40)
        Me.tabSetings.Controls.Add(Me.chkBoxMD)
        Me.tabSetings.Controls.Add(Me.chkBoxSD)
        Me.tabSetings.Controls.Add(Me.chkBoxSL)
        Me.tabSetings.Controls.Add(Me.chkBoxTM)
        Me.tabSetings.Controls.Add(Me.chkBoxCA)
        Me.tabSetings.Controls.Add(Me.Label37)
        Me.tabSetings.Controls.Add(Me.Label42)
        Me.tabSetings.Controls.Add(Me.CmbResume)
        Me.tabSetings.Controls.Add(Me.btnSelectResume)
        Me.tabSetings.Controls.Add(Me.Label43)
        Me.tabSetings.Controls.Add(Me.btnSetAanswers)
        Me.tabSetings.Controls.Add(Me.btnSAO)
        Me.tabSetings.Controls.Add(Me.btnAutoSA)
        Me.tabSetings.Controls.Add(Me.btnPrintTcks)
        Me.tabSetings.Controls.Add(Me.Panel1)
        Me.tabSetings.Location = New System.Drawing.Point(4, 22)
        Me.tabSetings.Name = "tabSetings"
        Me.tabSetings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSetings.Size = New System.Drawing.Size(968, 474)
        Me.tabSetings.TabIndex = 4
        Me.tabSetings.Text = "Settings"
        Me.tabSetings.UseVisualStyleBackColor = True
        '
        'tabStats
        '
        Me.tabStats.Controls.Add(Me.TabShowStats)
        Me.tabStats.Location = New System.Drawing.Point(4, 22)
        Me.tabStats.Name = "tabStats"
        Me.tabStats.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStats.Size = New System.Drawing.Size(968, 474)
        Me.tabStats.TabIndex = 5
        Me.tabStats.Text = "Statistics"
        Me.tabStats.UseVisualStyleBackColor = True
        '
        'tabAbout
        '
        Me.tabAbout.Controls.Add(Me.PictureBox3)
        Me.tabAbout.Controls.Add(Me.Label29)
        Me.tabAbout.Controls.Add(Me.lblAboutVersion)
        Me.tabAbout.Controls.Add(Me.Label31)
        Me.tabAbout.Controls.Add(Me.Label32)
        Me.tabAbout.Controls.Add(Me.Label30)
        Me.tabAbout.Controls.Add(Me.Label33)
        Me.tabAbout.Controls.Add(Me.TextBox6)
        Me.tabAbout.Location = New System.Drawing.Point(4, 22)
        Me.tabAbout.Name = "tabAbout"
        Me.tabAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAbout.Size = New System.Drawing.Size(968, 474)
        Me.tabAbout.TabIndex = 6
        Me.tabAbout.Text = "About"
        Me.tabAbout.UseVisualStyleBackColor = True
        '
        'gViewResults
        '
        Me.gViewResults.Controls.Add(Me.dgvViewResults)
        Me.gViewResults.Controls.Add(Me.Button10)
        Me.gViewResults.GroupTitle = "Filter Results"
        Me.gViewResults.Location = New System.Drawing.Point(420, 56)
        Me.gViewResults.Name = "gViewResults"
        Me.gViewResults.Size = New System.Drawing.Size(530, 400)
        Me.gViewResults.TabIndex = 0
        Me.gViewResults.Visible = False
        '
        'dgvViewResults
        '
        Me.dgvViewResults.AllowUserToAddRows = False
        Me.dgvViewResults.AllowUserToDeleteRows = False
        Me.dgvViewResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvViewResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvViewResults.Location = New System.Drawing.Point(10, 24)
        Me.dgvViewResults.Name = "dgvViewResults"
        Me.dgvViewResults.ReadOnly = True
        Me.dgvViewResults.Size = New System.Drawing.Size(510, 328)
        Me.dgvViewResults.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(420, 360)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 30)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "Close"
        Me.Button10.UseVisualStyleBackColor = True
        '
        '_lbl_0
        '
        Me._lbl_0.AutoSize = True
        Me._lbl_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_0.Location = New System.Drawing.Point(20, 24)
        Me._lbl_0.Name = "_lbl_0"
        Me._lbl_0.Size = New System.Drawing.Size(121, 13)
        Me._lbl_0.TabIndex = 1
        Me._lbl_0.Text = "Total Combinations:"
        '
        'lblDT
        '
        Me.lblDT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDT.Location = New System.Drawing.Point(200, 20)
        Me.lblDT.Name = "lblDT"
        Me.lblDT.Size = New System.Drawing.Size(150, 22)
        Me.lblDT.TabIndex = 2
        Me.lblDT.Text = "0"
        Me.lblDT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_1
        '
        Me._lbl_1.AutoSize = True
        Me._lbl_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_1.Location = New System.Drawing.Point(20, 56)
        Me._lbl_1.Name = "_lbl_1"
        Me._lbl_1.Size = New System.Drawing.Size(97, 13)
        Me._lbl_1.TabIndex = 3
        Me._lbl_1.Text = "Matched (Kept):"
        '
        'lblFT
        '
        Me.lblFT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFT.Location = New System.Drawing.Point(200, 52)
        Me.lblFT.Name = "lblFT"
        Me.lblFT.Size = New System.Drawing.Size(150, 22)
        Me.lblFT.TabIndex = 4
        Me.lblFT.Text = "0"
        Me.lblFT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_2
        '
        Me._lbl_2.AutoSize = True
        Me._lbl_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_2.Location = New System.Drawing.Point(20, 88)
        Me._lbl_2.Name = "_lbl_2"
        Me._lbl_2.Size = New System.Drawing.Size(121, 13)
        Me._lbl_2.TabIndex = 5
        Me._lbl_2.Text = "No Match (Removed):"
        '
        'lblFNM
        '
        Me.lblFNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFNM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFNM.Location = New System.Drawing.Point(200, 84)
        Me.lblFNM.Name = "lblFNM"
        Me.lblFNM.Size = New System.Drawing.Size(150, 22)
        Me.lblFNM.TabIndex = 6
        Me.lblFNM.Text = "0"
        Me.lblFNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Last Result:"
        '
        'lblMatch
        '
        Me.lblMatch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMatch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatch.Location = New System.Drawing.Point(200, 116)
        Me.lblMatch.Name = "lblMatch"
        Me.lblMatch.Size = New System.Drawing.Size(150, 22)
        Me.lblMatch.TabIndex = 8
        Me.lblMatch.Text = "0"
        Me.lblMatch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "White Balls"
        '
        'lblB1
        '
        Me.lblB1.BackColor = System.Drawing.Color.White
        Me.lblB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblB1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB1.Location = New System.Drawing.Point(20, 184)
        Me.lblB1.Name = "lblB1"
        Me.lblB1.Size = New System.Drawing.Size(44, 32)
        Me.lblB1.TabIndex = 10
        Me.lblB1.Text = "00"
        Me.lblB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB2
        '
        Me.lblB2.BackColor = System.Drawing.Color.White
        Me.lblB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblB2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB2.Location = New System.Drawing.Point(70, 184)
        Me.lblB2.Name = "lblB2"
        Me.lblB2.Size = New System.Drawing.Size(44, 32)
        Me.lblB2.TabIndex = 11
        Me.lblB2.Text = "00"
        Me.lblB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB3
        '
        Me.lblB3.BackColor = System.Drawing.Color.White
        Me.lblB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblB3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB3.Location = New System.Drawing.Point(120, 184)
        Me.lblB3.Name = "lblB3"
        Me.lblB3.Size = New System.Drawing.Size(44, 32)
        Me.lblB3.TabIndex = 12
        Me.lblB3.Text = "00"
        Me.lblB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB4
        '
        Me.lblB4.BackColor = System.Drawing.Color.White
        Me.lblB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblB4.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB4.Location = New System.Drawing.Point(170, 184)
        Me.lblB4.Name = "lblB4"
        Me.lblB4.Size = New System.Drawing.Size(44, 32)
        Me.lblB4.TabIndex = 13
        Me.lblB4.Text = "00"
        Me.lblB4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB5
        '
        Me.lblB5.BackColor = System.Drawing.Color.White
        Me.lblB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblB5.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB5.Location = New System.Drawing.Point(220, 184)
        Me.lblB5.Name = "lblB5"
        Me.lblB5.Size = New System.Drawing.Size(44, 32)
        Me.lblB5.TabIndex = 14
        Me.lblB5.Text = "00"
        Me.lblB5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(280, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Mega Ball"
        '
        'lblB6
        '
        Me.lblB6.BackColor = System.Drawing.Color.Gold
        Me.lblB6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblB6.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB6.Location = New System.Drawing.Point(280, 184)
        Me.lblB6.Name = "lblB6"
        Me.lblB6.Size = New System.Drawing.Size(44, 32)
        Me.lblB6.TabIndex = 16
        Me.lblB6.Text = "00"
        Me.lblB6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbViewResults
        '
        Me.cmbViewResults.FormattingEnabled = True
        Me.cmbViewResults.Location = New System.Drawing.Point(420, 22)
        Me.cmbViewResults.Name = "cmbViewResults"
        Me.cmbViewResults.Size = New System.Drawing.Size(200, 21)
        Me.cmbViewResults.TabIndex = 17
        '
        'btnViewResults
        '
        Me.btnViewResults.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewResults.Location = New System.Drawing.Point(630, 18)
        Me.btnViewResults.Name = "btnViewResults"
        Me.btnViewResults.Size = New System.Drawing.Size(160, 28)
        Me.btnViewResults.TabIndex = 18
        Me.btnViewResults.Text = "View Filter Results"
        Me.btnViewResults.UseVisualStyleBackColor = True
        '
        'ChkFilter1
        '
        Me.ChkFilter1.Location = New System.Drawing.Point(48, 18)
        Me.ChkFilter1.Name = "ChkFilter1"
        Me.ChkFilter1.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter1.TabIndex = 0
        Me.ChkFilter1.Text = "Pattern Match"
        Me.ChkFilter1.UseVisualStyleBackColor = True
        '
        'ChkFilter2
        '
        Me.ChkFilter2.Location = New System.Drawing.Point(48, 48)
        Me.ChkFilter2.Name = "ChkFilter2"
        Me.ChkFilter2.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter2.TabIndex = 1
        Me.ChkFilter2.Text = "Reversed Numbers"
        Me.ChkFilter2.UseVisualStyleBackColor = True
        '
        'ChkFilter3
        '
        Me.ChkFilter3.Location = New System.Drawing.Point(48, 78)
        Me.ChkFilter3.Name = "ChkFilter3"
        Me.ChkFilter3.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter3.TabIndex = 2
        Me.ChkFilter3.Text = "Criss Cross"
        Me.ChkFilter3.UseVisualStyleBackColor = True
        '
        'ChkFilter4
        '
        Me.ChkFilter4.Location = New System.Drawing.Point(48, 108)
        Me.ChkFilter4.Name = "ChkFilter4"
        Me.ChkFilter4.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter4.TabIndex = 3
        Me.ChkFilter4.Text = "Leap Frog"
        Me.ChkFilter4.UseVisualStyleBackColor = True
        '
        'ChkFilter5
        '
        Me.ChkFilter5.Location = New System.Drawing.Point(48, 138)
        Me.ChkFilter5.Name = "ChkFilter5"
        Me.ChkFilter5.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter5.TabIndex = 4
        Me.ChkFilter5.Text = "Sum or Difference"
        Me.ChkFilter5.UseVisualStyleBackColor = True
        '
        'ChkFilter6
        '
        Me.ChkFilter6.Location = New System.Drawing.Point(48, 168)
        Me.ChkFilter6.Name = "ChkFilter6"
        Me.ChkFilter6.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter6.TabIndex = 5
        Me.ChkFilter6.Text = "Same Numbers From Last Drawings"
        Me.ChkFilter6.UseVisualStyleBackColor = True
        '
        'ChkFilter7
        '
        Me.ChkFilter7.Location = New System.Drawing.Point(48, 198)
        Me.ChkFilter7.Name = "ChkFilter7"
        Me.ChkFilter7.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter7.TabIndex = 6
        Me.ChkFilter7.Text = "Last Number / Digit"
        Me.ChkFilter7.UseVisualStyleBackColor = True
        '
        'ChkFilter8
        '
        Me.ChkFilter8.Location = New System.Drawing.Point(48, 228)
        Me.ChkFilter8.Name = "ChkFilter8"
        Me.ChkFilter8.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter8.TabIndex = 7
        Me.ChkFilter8.Text = "Last Drawing Powerball Number"
        Me.ChkFilter8.UseVisualStyleBackColor = True
        '
        'ChkFilter9
        '
        Me.ChkFilter9.Location = New System.Drawing.Point(48, 258)
        Me.ChkFilter9.Name = "ChkFilter9"
        Me.ChkFilter9.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter9.TabIndex = 8
        Me.ChkFilter9.Text = "Single Number"
        Me.ChkFilter9.UseVisualStyleBackColor = True
        '
        'ChkFilter10
        '
        Me.ChkFilter10.Location = New System.Drawing.Point(48, 288)
        Me.ChkFilter10.Name = "ChkFilter10"
        Me.ChkFilter10.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter10.TabIndex = 9
        Me.ChkFilter10.Text = "Numbers Add / Subtract From Last Drawings"
        Me.ChkFilter10.UseVisualStyleBackColor = True
        '
        'ChkFilter11
        '
        Me.ChkFilter11.Location = New System.Drawing.Point(360, 18)
        Me.ChkFilter11.Name = "ChkFilter11"
        Me.ChkFilter11.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter11.TabIndex = 10
        Me.ChkFilter11.Text = "First Filter"
        Me.ChkFilter11.UseVisualStyleBackColor = True
        '
        'ChkFilter12
        '
        Me.ChkFilter12.Location = New System.Drawing.Point(360, 48)
        Me.ChkFilter12.Name = "ChkFilter12"
        Me.ChkFilter12.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter12.TabIndex = 11
        Me.ChkFilter12.Text = "Consecutive Numbers"
        Me.ChkFilter12.UseVisualStyleBackColor = True
        '
        'ChkFilter13
        '
        Me.ChkFilter13.Location = New System.Drawing.Point(360, 78)
        Me.ChkFilter13.Name = "ChkFilter13"
        Me.ChkFilter13.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter13.TabIndex = 12
        Me.ChkFilter13.Text = "Last And 10"
        Me.ChkFilter13.UseVisualStyleBackColor = True
        '
        'ChkFilter14
        '
        Me.ChkFilter14.Location = New System.Drawing.Point(360, 108)
        Me.ChkFilter14.Name = "ChkFilter14"
        Me.ChkFilter14.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter14.TabIndex = 13
        Me.ChkFilter14.Text = "Prime Number Test"
        Me.ChkFilter14.UseVisualStyleBackColor = True
        '
        'ChkFilter15
        '
        Me.ChkFilter15.Location = New System.Drawing.Point(360, 138)
        Me.ChkFilter15.Name = "ChkFilter15"
        Me.ChkFilter15.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter15.TabIndex = 14
        Me.ChkFilter15.Text = "Sum Of Line"
        Me.ChkFilter15.UseVisualStyleBackColor = True
        '
        'ChkFilter16
        '
        Me.ChkFilter16.Location = New System.Drawing.Point(360, 168)
        Me.ChkFilter16.Name = "ChkFilter16"
        Me.ChkFilter16.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter16.TabIndex = 15
        Me.ChkFilter16.Text = "Double Digits"
        Me.ChkFilter16.UseVisualStyleBackColor = True
        '
        'ChkFilter17
        '
        Me.ChkFilter17.Location = New System.Drawing.Point(360, 198)
        Me.ChkFilter17.Name = "ChkFilter17"
        Me.ChkFilter17.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter17.TabIndex = 16
        Me.ChkFilter17.Text = "High Low"
        Me.ChkFilter17.UseVisualStyleBackColor = True
        '
        'ChkFilter18
        '
        Me.ChkFilter18.Location = New System.Drawing.Point(360, 228)
        Me.ChkFilter18.Name = "ChkFilter18"
        Me.ChkFilter18.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter18.TabIndex = 17
        Me.ChkFilter18.Text = "ODD / Even"
        Me.ChkFilter18.UseVisualStyleBackColor = True
        '
        'ChkFilter19
        '
        Me.ChkFilter19.Location = New System.Drawing.Point(360, 258)
        Me.ChkFilter19.Name = "ChkFilter19"
        Me.ChkFilter19.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter19.TabIndex = 18
        Me.ChkFilter19.Text = "Multiple"
        Me.ChkFilter19.UseVisualStyleBackColor = True
        '
        'ChkFilter20
        '
        Me.ChkFilter20.Location = New System.Drawing.Point(360, 288)
        Me.ChkFilter20.Name = "ChkFilter20"
        Me.ChkFilter20.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter20.TabIndex = 19
        Me.ChkFilter20.Text = "Add / Subtract from each other"
        Me.ChkFilter20.UseVisualStyleBackColor = True
        '
        'ChkFilter21
        '
        Me.ChkFilter21.Location = New System.Drawing.Point(672, 18)
        Me.ChkFilter21.Name = "ChkFilter21"
        Me.ChkFilter21.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter21.TabIndex = 20
        Me.ChkFilter21.Text = "Divide / Remainder"
        Me.ChkFilter21.UseVisualStyleBackColor = True
        '
        'ChkFilter22
        '
        Me.ChkFilter22.Location = New System.Drawing.Point(672, 48)
        Me.ChkFilter22.Name = "ChkFilter22"
        Me.ChkFilter22.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter22.TabIndex = 21
        Me.ChkFilter22.Text = "Half or Double"
        Me.ChkFilter22.UseVisualStyleBackColor = True
        '
        'ChkFilter23
        '
        Me.ChkFilter23.Location = New System.Drawing.Point(672, 78)
        Me.ChkFilter23.Name = "ChkFilter23"
        Me.ChkFilter23.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter23.TabIndex = 22
        Me.ChkFilter23.Text = "Frontwards / Backwards"
        Me.ChkFilter23.UseVisualStyleBackColor = True
        '
        'ChkFilter24
        '
        Me.ChkFilter24.Location = New System.Drawing.Point(672, 108)
        Me.ChkFilter24.Name = "ChkFilter24"
        Me.ChkFilter24.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter24.TabIndex = 23
        Me.ChkFilter24.Text = "Fibonacci Filter"
        Me.ChkFilter24.UseVisualStyleBackColor = True
        '
        'ChkFilter25
        '
        Me.ChkFilter25.Location = New System.Drawing.Point(672, 138)
        Me.ChkFilter25.Name = "ChkFilter25"
        Me.ChkFilter25.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter25.TabIndex = 24
        Me.ChkFilter25.Text = "Hot / Cold Filter"
        Me.ChkFilter25.UseVisualStyleBackColor = True
        '
        'ChkFilter26
        '
        Me.ChkFilter26.Location = New System.Drawing.Point(672, 168)
        Me.ChkFilter26.Name = "ChkFilter26"
        Me.ChkFilter26.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter26.TabIndex = 25
        Me.ChkFilter26.Text = "Set Numbers Filter"
        Me.ChkFilter26.UseVisualStyleBackColor = True
        '
        'ChkFilter27
        '
        Me.ChkFilter27.Location = New System.Drawing.Point(672, 198)
        Me.ChkFilter27.Name = "ChkFilter27"
        Me.ChkFilter27.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter27.TabIndex = 26
        Me.ChkFilter27.Text = "Least Common Numbers Filter"
        Me.ChkFilter27.UseVisualStyleBackColor = True
        '
        'ChkFilter28
        '
        Me.ChkFilter28.Location = New System.Drawing.Point(672, 228)
        Me.ChkFilter28.Name = "ChkFilter28"
        Me.ChkFilter28.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter28.TabIndex = 27
        Me.ChkFilter28.Text = "Sorted Numbers"
        Me.ChkFilter28.UseVisualStyleBackColor = True
        '
        'ChkFilter29
        '
        Me.ChkFilter29.Location = New System.Drawing.Point(672, 258)
        Me.ChkFilter29.Name = "ChkFilter29"
        Me.ChkFilter29.Size = New System.Drawing.Size(260, 20)
        Me.ChkFilter29.TabIndex = 28
        Me.ChkFilter29.Text = "Compare with Previous Drawings"
        Me.ChkFilter29.UseVisualStyleBackColor = True
        '
        'picCheck01
        '
        Me.picCheck01.Location = New System.Drawing.Point(22, 18)
        Me.picCheck01.Name = "picCheck01"
        Me.picCheck01.Size = New System.Drawing.Size(20, 20)
        Me.picCheck01.TabIndex = 29
        Me.picCheck01.TabStop = False
        Me.picCheck01.Visible = False
        '
        'picCheck02
        '
        Me.picCheck02.Location = New System.Drawing.Point(22, 48)
        Me.picCheck02.Name = "picCheck02"
        Me.picCheck02.Size = New System.Drawing.Size(20, 20)
        Me.picCheck02.TabIndex = 30
        Me.picCheck02.TabStop = False
        Me.picCheck02.Visible = False
        '
        'picCheck03
        '
        Me.picCheck03.Location = New System.Drawing.Point(22, 78)
        Me.picCheck03.Name = "picCheck03"
        Me.picCheck03.Size = New System.Drawing.Size(20, 20)
        Me.picCheck03.TabIndex = 31
        Me.picCheck03.TabStop = False
        Me.picCheck03.Visible = False
        '
        'picCheck04
        '
        Me.picCheck04.Location = New System.Drawing.Point(22, 108)
        Me.picCheck04.Name = "picCheck04"
        Me.picCheck04.Size = New System.Drawing.Size(20, 20)
        Me.picCheck04.TabIndex = 32
        Me.picCheck04.TabStop = False
        Me.picCheck04.Visible = False
        '
        'picCheck05
        '
        Me.picCheck05.Location = New System.Drawing.Point(22, 138)
        Me.picCheck05.Name = "picCheck05"
        Me.picCheck05.Size = New System.Drawing.Size(20, 20)
        Me.picCheck05.TabIndex = 33
        Me.picCheck05.TabStop = False
        Me.picCheck05.Visible = False
        '
        'picCheck06
        '
        Me.picCheck06.Location = New System.Drawing.Point(22, 168)
        Me.picCheck06.Name = "picCheck06"
        Me.picCheck06.Size = New System.Drawing.Size(20, 20)
        Me.picCheck06.TabIndex = 34
        Me.picCheck06.TabStop = False
        Me.picCheck06.Visible = False
        '
        'picCheck07
        '
        Me.picCheck07.Location = New System.Drawing.Point(22, 198)
        Me.picCheck07.Name = "picCheck07"
        Me.picCheck07.Size = New System.Drawing.Size(20, 20)
        Me.picCheck07.TabIndex = 35
        Me.picCheck07.TabStop = False
        Me.picCheck07.Visible = False
        '
        'picCheck08
        '
        Me.picCheck08.Location = New System.Drawing.Point(22, 228)
        Me.picCheck08.Name = "picCheck08"
        Me.picCheck08.Size = New System.Drawing.Size(20, 20)
        Me.picCheck08.TabIndex = 36
        Me.picCheck08.TabStop = False
        Me.picCheck08.Visible = False
        '
        'picCheck09
        '
        Me.picCheck09.Location = New System.Drawing.Point(22, 258)
        Me.picCheck09.Name = "picCheck09"
        Me.picCheck09.Size = New System.Drawing.Size(20, 20)
        Me.picCheck09.TabIndex = 37
        Me.picCheck09.TabStop = False
        Me.picCheck09.Visible = False
        '
        'picCheck10
        '
        Me.picCheck10.Location = New System.Drawing.Point(22, 288)
        Me.picCheck10.Name = "picCheck10"
        Me.picCheck10.Size = New System.Drawing.Size(20, 20)
        Me.picCheck10.TabIndex = 38
        Me.picCheck10.TabStop = False
        Me.picCheck10.Visible = False
        '
        'picCheck11
        '
        Me.picCheck11.Location = New System.Drawing.Point(334, 18)
        Me.picCheck11.Name = "picCheck11"
        Me.picCheck11.Size = New System.Drawing.Size(20, 20)
        Me.picCheck11.TabIndex = 39
        Me.picCheck11.TabStop = False
        Me.picCheck11.Visible = False
        '
        'picCheck12
        '
        Me.picCheck12.Location = New System.Drawing.Point(334, 48)
        Me.picCheck12.Name = "picCheck12"
        Me.picCheck12.Size = New System.Drawing.Size(20, 20)
        Me.picCheck12.TabIndex = 40
        Me.picCheck12.TabStop = False
        Me.picCheck12.Visible = False
        '
        'picCheck13
        '
        Me.picCheck13.Location = New System.Drawing.Point(334, 78)
        Me.picCheck13.Name = "picCheck13"
        Me.picCheck13.Size = New System.Drawing.Size(20, 20)
        Me.picCheck13.TabIndex = 41
        Me.picCheck13.TabStop = False
        Me.picCheck13.Visible = False
        '
        'picCheck14
        '
        Me.picCheck14.Location = New System.Drawing.Point(334, 108)
        Me.picCheck14.Name = "picCheck14"
        Me.picCheck14.Size = New System.Drawing.Size(20, 20)
        Me.picCheck14.TabIndex = 42
        Me.picCheck14.TabStop = False
        Me.picCheck14.Visible = False
        '
        'picCheck15
        '
        Me.picCheck15.Location = New System.Drawing.Point(334, 138)
        Me.picCheck15.Name = "picCheck15"
        Me.picCheck15.Size = New System.Drawing.Size(20, 20)
        Me.picCheck15.TabIndex = 43
        Me.picCheck15.TabStop = False
        Me.picCheck15.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(334, 138)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.TabIndex = 44
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'picCheck16
        '
        Me.picCheck16.Location = New System.Drawing.Point(334, 168)
        Me.picCheck16.Name = "picCheck16"
        Me.picCheck16.Size = New System.Drawing.Size(20, 20)
        Me.picCheck16.TabIndex = 45
        Me.picCheck16.TabStop = False
        Me.picCheck16.Visible = False
        '
        'picCheck17
        '
        Me.picCheck17.Location = New System.Drawing.Point(334, 198)
        Me.picCheck17.Name = "picCheck17"
        Me.picCheck17.Size = New System.Drawing.Size(20, 20)
        Me.picCheck17.TabIndex = 46
        Me.picCheck17.TabStop = False
        Me.picCheck17.Visible = False
        '
        'picCheck18
        '
        Me.picCheck18.Location = New System.Drawing.Point(334, 228)
        Me.picCheck18.Name = "picCheck18"
        Me.picCheck18.Size = New System.Drawing.Size(20, 20)
        Me.picCheck18.TabIndex = 47
        Me.picCheck18.TabStop = False
        Me.picCheck18.Visible = False
        '
        'picCheck19
        '
        Me.picCheck19.Location = New System.Drawing.Point(334, 258)
        Me.picCheck19.Name = "picCheck19"
        Me.picCheck19.Size = New System.Drawing.Size(20, 20)
        Me.picCheck19.TabIndex = 48
        Me.picCheck19.TabStop = False
        Me.picCheck19.Visible = False
        '
        'picCheck20
        '
        Me.picCheck20.Location = New System.Drawing.Point(334, 288)
        Me.picCheck20.Name = "picCheck20"
        Me.picCheck20.Size = New System.Drawing.Size(20, 20)
        Me.picCheck20.TabIndex = 49
        Me.picCheck20.TabStop = False
        Me.picCheck20.Visible = False
        '
        'picCheck21
        '
        Me.picCheck21.Location = New System.Drawing.Point(646, 18)
        Me.picCheck21.Name = "picCheck21"
        Me.picCheck21.Size = New System.Drawing.Size(20, 20)
        Me.picCheck21.TabIndex = 50
        Me.picCheck21.TabStop = False
        Me.picCheck21.Visible = False
        '
        'picCheck22
        '
        Me.picCheck22.Location = New System.Drawing.Point(646, 48)
        Me.picCheck22.Name = "picCheck22"
        Me.picCheck22.Size = New System.Drawing.Size(20, 20)
        Me.picCheck22.TabIndex = 51
        Me.picCheck22.TabStop = False
        Me.picCheck22.Visible = False
        '
        'picCheck23
        '
        Me.picCheck23.Location = New System.Drawing.Point(646, 78)
        Me.picCheck23.Name = "picCheck23"
        Me.picCheck23.Size = New System.Drawing.Size(20, 20)
        Me.picCheck23.TabIndex = 52
        Me.picCheck23.TabStop = False
        Me.picCheck23.Visible = False
        '
        'picCheck24
        '
        Me.picCheck24.Location = New System.Drawing.Point(646, 108)
        Me.picCheck24.Name = "picCheck24"
        Me.picCheck24.Size = New System.Drawing.Size(20, 20)
        Me.picCheck24.TabIndex = 53
        Me.picCheck24.TabStop = False
        Me.picCheck24.Visible = False
        '
        'picCheck25
        '
        Me.picCheck25.Location = New System.Drawing.Point(646, 138)
        Me.picCheck25.Name = "picCheck25"
        Me.picCheck25.Size = New System.Drawing.Size(20, 20)
        Me.picCheck25.TabIndex = 54
        Me.picCheck25.TabStop = False
        Me.picCheck25.Visible = False
        '
        'picCheck26
        '
        Me.picCheck26.Location = New System.Drawing.Point(646, 168)
        Me.picCheck26.Name = "picCheck26"
        Me.picCheck26.Size = New System.Drawing.Size(20, 20)
        Me.picCheck26.TabIndex = 55
        Me.picCheck26.TabStop = False
        Me.picCheck26.Visible = False
        '
        'picCheck27
        '
        Me.picCheck27.Location = New System.Drawing.Point(646, 198)
        Me.picCheck27.Name = "picCheck27"
        Me.picCheck27.Size = New System.Drawing.Size(20, 20)
        Me.picCheck27.TabIndex = 56
        Me.picCheck27.TabStop = False
        Me.picCheck27.Visible = False
        '
        'picCheck28
        '
        Me.picCheck28.Location = New System.Drawing.Point(646, 228)
        Me.picCheck28.Name = "picCheck28"
        Me.picCheck28.Size = New System.Drawing.Size(20, 20)
        Me.picCheck28.TabIndex = 57
        Me.picCheck28.TabStop = False
        Me.picCheck28.Visible = False
        '
        'picCheck29
        '
        Me.picCheck29.Location = New System.Drawing.Point(646, 258)
        Me.picCheck29.Name = "picCheck29"
        Me.picCheck29.Size = New System.Drawing.Size(20, 20)
        Me.picCheck29.TabIndex = 58
        Me.picCheck29.TabStop = False
        Me.picCheck29.Visible = False
        '
        'chkAll
        '
        Me.chkAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAll.Location = New System.Drawing.Point(48, 330)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(160, 20)
        Me.chkAll.TabIndex = 59
        Me.chkAll.Text = "Check All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'cmdStartm
        '
        Me.cmdStartm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartm.Location = New System.Drawing.Point(48, 364)
        Me.cmdStartm.Name = "cmdStartm"
        Me.cmdStartm.Size = New System.Drawing.Size(160, 34)
        Me.cmdStartm.TabIndex = 60
        Me.cmdStartm.Text = "Start Filters"
        Me.cmdStartm.UseVisualStyleBackColor = True
        '
        'Prize_Chart
        '
        Me.Prize_Chart.Controls.Add(Me.PictureBox4)
        Me.Prize_Chart.Controls.Add(Me.Button11)
        Me.Prize_Chart.GroupTitle = "Prize Chart"
        Me.Prize_Chart.Location = New System.Drawing.Point(300, 8)
        Me.Prize_Chart.Name = "Prize_Chart"
        Me.Prize_Chart.Size = New System.Drawing.Size(650, 456)
        Me.Prize_Chart.TabIndex = 0
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(10, 24)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(630, 380)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(540, 414)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 30)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "Close"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'MonthClendar_Drraw_Date
        '
        Me.MonthClendar_Drraw_Date.Location = New System.Drawing.Point(640, 18)
        Me.MonthClendar_Drraw_Date.Name = "MonthClendar_Drraw_Date"
        Me.MonthClendar_Drraw_Date.TabIndex = 1
        Me.MonthClendar_Drraw_Date.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Filter Results To Check:"
        '
        'cmbFilter
        '
        Me.cmbFilter.FormattingEnabled = True
        Me.cmbFilter.Location = New System.Drawing.Point(16, 36)
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Size = New System.Drawing.Size(236, 21)
        Me.cmbFilter.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Winning Numbers:"
        '
        'WB1
        '
        Me.WB1.Location = New System.Drawing.Point(16, 92)
        Me.WB1.Name = "WB1"
        Me.WB1.Size = New System.Drawing.Size(34, 20)
        Me.WB1.TabIndex = 5
        Me.WB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB2
        '
        Me.WB2.Location = New System.Drawing.Point(56, 92)
        Me.WB2.Name = "WB2"
        Me.WB2.Size = New System.Drawing.Size(34, 20)
        Me.WB2.TabIndex = 6
        Me.WB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB3
        '
        Me.WB3.Location = New System.Drawing.Point(96, 92)
        Me.WB3.Name = "WB3"
        Me.WB3.Size = New System.Drawing.Size(34, 20)
        Me.WB3.TabIndex = 7
        Me.WB3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB4
        '
        Me.WB4.Location = New System.Drawing.Point(136, 92)
        Me.WB4.Name = "WB4"
        Me.WB4.Size = New System.Drawing.Size(34, 20)
        Me.WB4.TabIndex = 8
        Me.WB4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WB5
        '
        Me.WB5.Location = New System.Drawing.Point(176, 92)
        Me.WB5.Name = "WB5"
        Me.WB5.Size = New System.Drawing.Size(34, 20)
        Me.WB5.TabIndex = 9
        Me.WB5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PBR
        '
        Me.PBR.Location = New System.Drawing.Point(216, 92)
        Me.PBR.Name = "PBR"
        Me.PBR.Size = New System.Drawing.Size(34, 20)
        Me.PBR.TabIndex = 10
        Me.PBR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Megaplier:"
        '
        'CmbPP
        '
        Me.CmbPP.FormattingEnabled = True
        Me.CmbPP.Location = New System.Drawing.Point(100, 124)
        Me.CmbPP.Name = "CmbPP"
        Me.CmbPP.Size = New System.Drawing.Size(60, 21)
        Me.CmbPP.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 162)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Checking Line:"
        '
        'T1
        '
        Me.T1.Location = New System.Drawing.Point(16, 182)
        Me.T1.Name = "T1"
        Me.T1.ReadOnly = True
        Me.T1.Size = New System.Drawing.Size(34, 20)
        Me.T1.TabIndex = 14
        Me.T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T2
        '
        Me.T2.Location = New System.Drawing.Point(56, 182)
        Me.T2.Name = "T2"
        Me.T2.ReadOnly = True
        Me.T2.Size = New System.Drawing.Size(34, 20)
        Me.T2.TabIndex = 15
        Me.T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T3
        '
        Me.T3.Location = New System.Drawing.Point(96, 182)
        Me.T3.Name = "T3"
        Me.T3.ReadOnly = True
        Me.T3.Size = New System.Drawing.Size(34, 20)
        Me.T3.TabIndex = 16
        Me.T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T4
        '
        Me.T4.Location = New System.Drawing.Point(136, 182)
        Me.T4.Name = "T4"
        Me.T4.ReadOnly = True
        Me.T4.Size = New System.Drawing.Size(34, 20)
        Me.T4.TabIndex = 17
        Me.T4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T5
        '
        Me.T5.Location = New System.Drawing.Point(176, 182)
        Me.T5.Name = "T5"
        Me.T5.ReadOnly = True
        Me.T5.Size = New System.Drawing.Size(34, 20)
        Me.T5.TabIndex = 18
        Me.T5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(216, 182)
        Me.T6.Name = "T6"
        Me.T6.ReadOnly = True
        Me.T6.Size = New System.Drawing.Size(34, 20)
        Me.T6.TabIndex = 19
        Me.T6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 218)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Last Match:"
        '
        'lblMatchR
        '
        Me.lblMatchR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMatchR.Location = New System.Drawing.Point(110, 214)
        Me.lblMatchR.Name = "lblMatchR"
        Me.lblMatchR.Size = New System.Drawing.Size(142, 20)
        Me.lblMatchR.TabIndex = 21
        Me.lblMatchR.Text = "..."
        Me.lblMatchR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pgBar
        '
        Me.pgBar.Location = New System.Drawing.Point(16, 246)
        Me.pgBar.Name = "pgBar"
        Me.pgBar.Size = New System.Drawing.Size(236, 20)
        Me.pgBar.TabIndex = 22
        '
        'btnCheck_Results_Start
        '
        Me.btnCheck_Results_Start.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck_Results_Start.Location = New System.Drawing.Point(16, 282)
        Me.btnCheck_Results_Start.Name = "btnCheck_Results_Start"
        Me.btnCheck_Results_Start.Size = New System.Drawing.Size(114, 30)
        Me.btnCheck_Results_Start.TabIndex = 23
        Me.btnCheck_Results_Start.Text = "Check Results"
        Me.btnCheck_Results_Start.UseVisualStyleBackColor = True
        '
        'btnCheck_Results_Close
        '
        Me.btnCheck_Results_Close.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheck_Results_Close.Location = New System.Drawing.Point(138, 282)
        Me.btnCheck_Results_Close.Name = "btnCheck_Results_Close"
        Me.btnCheck_Results_Close.Size = New System.Drawing.Size(114, 30)
        Me.btnCheck_Results_Close.TabIndex = 24
        Me.btnCheck_Results_Close.Text = "Close"
        Me.btnCheck_Results_Close.UseVisualStyleBackColor = True
        '
        'btnView_Results
        '
        Me.btnView_Results.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView_Results.Location = New System.Drawing.Point(16, 320)
        Me.btnView_Results.Name = "btnView_Results"
        Me.btnView_Results.Size = New System.Drawing.Size(114, 30)
        Me.btnView_Results.TabIndex = 25
        Me.btnView_Results.Text = "View Winnings"
        Me.btnView_Results.UseVisualStyleBackColor = True
        '
        'btnPrize_Chart
        '
        Me.btnPrize_Chart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrize_Chart.Location = New System.Drawing.Point(138, 320)
        Me.btnPrize_Chart.Name = "btnPrize_Chart"
        Me.btnPrize_Chart.Size = New System.Drawing.Size(114, 30)
        Me.btnPrize_Chart.TabIndex = 26
        Me.btnPrize_Chart.Text = "Prize Chart"
        Me.btnPrize_Chart.UseVisualStyleBackColor = True
        '
        '_Label6_0
        '
        Me._Label6_0.AutoSize = True
        Me._Label6_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_0.Location = New System.Drawing.Point(310, 20)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.Size = New System.Drawing.Size(66, 13)
        Me._Label6_0.TabIndex = 27
        Me._Label6_0.Text = "3 Numbers:"
        '
        '_lblNumbers_0
        '
        Me._lblNumbers_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_0.Location = New System.Drawing.Point(490, 16)
        Me._lblNumbers_0.Name = "_lblNumbers_0"
        Me._lblNumbers_0.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_0.TabIndex = 28
        Me._lblNumbers_0.Text = "0"
        Me._lblNumbers_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_1
        '
        Me._Label6_1.AutoSize = True
        Me._Label6_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_1.Location = New System.Drawing.Point(310, 46)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.Size = New System.Drawing.Size(66, 13)
        Me._Label6_1.TabIndex = 29
        Me._Label6_1.Text = "4 Numbers:"
        '
        '_lblNumbers_1
        '
        Me._lblNumbers_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_1.Location = New System.Drawing.Point(490, 42)
        Me._lblNumbers_1.Name = "_lblNumbers_1"
        Me._lblNumbers_1.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_1.TabIndex = 30
        Me._lblNumbers_1.Text = "0"
        Me._lblNumbers_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_2
        '
        Me._Label6_2.AutoSize = True
        Me._Label6_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_2.Location = New System.Drawing.Point(310, 72)
        Me._Label6_2.Name = "_Label6_2"
        Me._Label6_2.Size = New System.Drawing.Size(66, 13)
        Me._Label6_2.TabIndex = 31
        Me._Label6_2.Text = "5 Numbers:"
        '
        '_lblNumbers_2
        '
        Me._lblNumbers_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_2.Location = New System.Drawing.Point(490, 68)
        Me._lblNumbers_2.Name = "_lblNumbers_2"
        Me._lblNumbers_2.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_2.TabIndex = 32
        Me._lblNumbers_2.Text = "0"
        Me._lblNumbers_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_3
        '
        Me._Label6_3.AutoSize = True
        Me._Label6_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_3.Location = New System.Drawing.Point(310, 98)
        Me._Label6_3.Name = "_Label6_3"
        Me._Label6_3.Size = New System.Drawing.Size(97, 13)
        Me._Label6_3.TabIndex = 33
        Me._Label6_3.Text = "Mega Ball Only:"
        '
        '_lblNumbers_3
        '
        Me._lblNumbers_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_3.Location = New System.Drawing.Point(490, 94)
        Me._lblNumbers_3.Name = "_lblNumbers_3"
        Me._lblNumbers_3.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_3.TabIndex = 34
        Me._lblNumbers_3.Text = "0"
        Me._lblNumbers_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_4
        '
        Me._Label6_4.AutoSize = True
        Me._Label6_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_4.Location = New System.Drawing.Point(310, 124)
        Me._Label6_4.Name = "_Label6_4"
        Me._Label6_4.Size = New System.Drawing.Size(134, 13)
        Me._Label6_4.TabIndex = 35
        Me._Label6_4.Text = "1 Number + Mega Ball:"
        '
        '_lblNumbers_4
        '
        Me._lblNumbers_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_4.Location = New System.Drawing.Point(490, 120)
        Me._lblNumbers_4.Name = "_lblNumbers_4"
        Me._lblNumbers_4.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_4.TabIndex = 36
        Me._lblNumbers_4.Text = "0"
        Me._lblNumbers_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_5
        '
        Me._Label6_5.AutoSize = True
        Me._Label6_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_5.Location = New System.Drawing.Point(310, 150)
        Me._Label6_5.Name = "_Label6_5"
        Me._Label6_5.Size = New System.Drawing.Size(140, 13)
        Me._Label6_5.TabIndex = 37
        Me._Label6_5.Text = "2 Numbers + Mega Ball:"
        '
        '_lblNumbers_5
        '
        Me._lblNumbers_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_5.Location = New System.Drawing.Point(490, 146)
        Me._lblNumbers_5.Name = "_lblNumbers_5"
        Me._lblNumbers_5.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_5.TabIndex = 38
        Me._lblNumbers_5.Text = "0"
        Me._lblNumbers_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_6
        '
        Me._Label6_6.AutoSize = True
        Me._Label6_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_6.Location = New System.Drawing.Point(310, 176)
        Me._Label6_6.Name = "_Label6_6"
        Me._Label6_6.Size = New System.Drawing.Size(140, 13)
        Me._Label6_6.TabIndex = 39
        Me._Label6_6.Text = "3 Numbers + Mega Ball:"
        '
        '_lblNumbers_6
        '
        Me._lblNumbers_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_6.Location = New System.Drawing.Point(490, 172)
        Me._lblNumbers_6.Name = "_lblNumbers_6"
        Me._lblNumbers_6.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_6.TabIndex = 40
        Me._lblNumbers_6.Text = "0"
        Me._lblNumbers_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_7
        '
        Me._Label6_7.AutoSize = True
        Me._Label6_7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_7.Location = New System.Drawing.Point(310, 202)
        Me._Label6_7.Name = "_Label6_7"
        Me._Label6_7.Size = New System.Drawing.Size(140, 13)
        Me._Label6_7.TabIndex = 41
        Me._Label6_7.Text = "4 Numbers + Mega Ball:"
        '
        '_lblNumbers_7
        '
        Me._lblNumbers_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_7.Location = New System.Drawing.Point(490, 198)
        Me._lblNumbers_7.Name = "_lblNumbers_7"
        Me._lblNumbers_7.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_7.TabIndex = 42
        Me._lblNumbers_7.Text = "0"
        Me._lblNumbers_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label6_8
        '
        Me._Label6_8.AutoSize = True
        Me._Label6_8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label6_8.Location = New System.Drawing.Point(310, 228)
        Me._Label6_8.Name = "_Label6_8"
        Me._Label6_8.Size = New System.Drawing.Size(140, 13)
        Me._Label6_8.TabIndex = 43
        Me._Label6_8.Text = "5 Numbers + Mega Ball:"
        '
        '_lblNumbers_8
        '
        Me._lblNumbers_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNumbers_8.Location = New System.Drawing.Point(490, 224)
        Me._lblNumbers_8.Name = "_lblNumbers_8"
        Me._lblNumbers_8.Size = New System.Drawing.Size(110, 20)
        Me._lblNumbers_8.TabIndex = 44
        Me._lblNumbers_8.Text = "0"
        Me._lblNumbers_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label8_0
        '
        Me._Label8_0.AutoSize = True
        Me._Label8_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_0.Location = New System.Drawing.Point(310, 272)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.Size = New System.Drawing.Size(90, 13)
        Me._Label8_0.TabIndex = 45
        Me._Label8_0.Text = "Lines Checked:"
        '
        'lblTotalF
        '
        Me.lblTotalF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalF.Location = New System.Drawing.Point(490, 268)
        Me.lblTotalF.Name = "lblTotalF"
        Me.lblTotalF.Size = New System.Drawing.Size(110, 20)
        Me.lblTotalF.TabIndex = 46
        Me.lblTotalF.Text = "0"
        Me.lblTotalF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label8_1
        '
        Me._Label8_1.AutoSize = True
        Me._Label8_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_1.Location = New System.Drawing.Point(310, 298)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.Size = New System.Drawing.Size(35, 13)
        Me._Label8_1.TabIndex = 47
        Me._Label8_1.Text = "Cost:"
        '
        'lblCost
        '
        Me.lblCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCost.Location = New System.Drawing.Point(490, 294)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(110, 20)
        Me.lblCost.TabIndex = 48
        Me.lblCost.Text = "0"
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label8_2
        '
        Me._Label8_2.AutoSize = True
        Me._Label8_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_2.Location = New System.Drawing.Point(310, 324)
        Me._Label8_2.Name = "_Label8_2"
        Me._Label8_2.Size = New System.Drawing.Size(128, 13)
        Me._Label8_2.TabIndex = 49
        Me._Label8_2.Text = "Cost With Megaplier:"
        '
        'lblCostPP
        '
        Me.lblCostPP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCostPP.Location = New System.Drawing.Point(490, 320)
        Me.lblCostPP.Name = "lblCostPP"
        Me.lblCostPP.Size = New System.Drawing.Size(110, 20)
        Me.lblCostPP.TabIndex = 50
        Me.lblCostPP.Text = "0"
        Me.lblCostPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label8_3
        '
        Me._Label8_3.AutoSize = True
        Me._Label8_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label8_3.Location = New System.Drawing.Point(310, 350)
        Me._Label8_3.Name = "_Label8_3"
        Me._Label8_3.Size = New System.Drawing.Size(59, 13)
        Me._Label8_3.TabIndex = 51
        Me._Label8_3.Text = "Winnings:"
        '
        'lblw
        '
        Me.lblw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblw.Location = New System.Drawing.Point(490, 346)
        Me.lblw.Name = "lblw"
        Me.lblw.Size = New System.Drawing.Size(110, 20)
        Me.lblw.TabIndex = 52
        Me.lblw.Text = "0"
        Me.lblw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPowerPlay
        '
        Me.lblPowerPlay.AutoSize = True
        Me.lblPowerPlay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerPlay.Location = New System.Drawing.Point(310, 376)
        Me.lblPowerPlay.Name = "lblPowerPlay"
        Me.lblPowerPlay.Size = New System.Drawing.Size(152, 13)
        Me.lblPowerPlay.TabIndex = 53
        Me.lblPowerPlay.Text = "Winnings With Megaplier:"
        '
        'lblwpp
        '
        Me.lblwpp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblwpp.Location = New System.Drawing.Point(490, 372)
        Me.lblwpp.Name = "lblwpp"
        Me.lblwpp.Size = New System.Drawing.Size(110, 20)
        Me.lblwpp.TabIndex = 54
        Me.lblwpp.Text = "0"
        Me.lblwpp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(310, 402)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "Total Matches:"
        '
        'RsTotal
        '
        Me.RsTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RsTotal.Location = New System.Drawing.Point(490, 398)
        Me.RsTotal.Name = "RsTotal"
        Me.RsTotal.Size = New System.Drawing.Size(110, 20)
        Me.RsTotal.TabIndex = 56
        Me.RsTotal.Text = "0"
        Me.RsTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Update Database"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(460, 56)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Update the drawings history, or only the latest numbers."
        '
        'cmdUpdateDB
        '
        Me.cmdUpdateDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdateDB.Location = New System.Drawing.Point(16, 104)
        Me.cmdUpdateDB.Name = "cmdUpdateDB"
        Me.cmdUpdateDB.Size = New System.Drawing.Size(180, 32)
        Me.cmdUpdateDB.TabIndex = 2
        Me.cmdUpdateDB.Text = "Update Database"
        Me.cmdUpdateDB.UseVisualStyleBackColor = True
        '
        'btnUpdatePB_Numbers
        '
        Me.btnUpdatePB_Numbers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdatePB_Numbers.Location = New System.Drawing.Point(206, 104)
        Me.btnUpdatePB_Numbers.Name = "btnUpdatePB_Numbers"
        Me.btnUpdatePB_Numbers.Size = New System.Drawing.Size(180, 32)
        Me.btnUpdatePB_Numbers.TabIndex = 3
        Me.btnUpdatePB_Numbers.Text = "Update Latest Numbers"
        Me.btnUpdatePB_Numbers.UseVisualStyleBackColor = True
        '
        'picUpdateWait
        '
        Me.picUpdateWait.Location = New System.Drawing.Point(396, 104)
        Me.picUpdateWait.Name = "picUpdateWait"
        Me.picUpdateWait.Size = New System.Drawing.Size(32, 32)
        Me.picUpdateWait.TabIndex = 4
        Me.picUpdateWait.TabStop = False
        Me.picUpdateWait.Visible = False
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(16, 164)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(90, 13)
        Me.lblDate.TabIndex = 5
        Me.lblDate.Text = "Latest Drawing"
        '
        'lblDrawDate
        '
        Me.lblDrawDate.AutoSize = True
        Me.lblDrawDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrawDate.Location = New System.Drawing.Point(16, 190)
        Me.lblDrawDate.Name = "lblDrawDate"
        Me.lblDrawDate.Size = New System.Drawing.Size(66, 13)
        Me.lblDrawDate.TabIndex = 6
        Me.lblDrawDate.Text = "Draw Date:"
        '
        'lblDd
        '
        Me.lblDd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDd.Location = New System.Drawing.Point(110, 186)
        Me.lblDd.Name = "lblDd"
        Me.lblDd.Size = New System.Drawing.Size(200, 20)
        Me.lblDd.TabIndex = 7
        Me.lblDd.Text = ""
        Me.lblDd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWb1
        '
        Me.lblWb1.BackColor = System.Drawing.Color.White
        Me.lblWb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWb1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb1.Location = New System.Drawing.Point(16, 218)
        Me.lblWb1.Name = "lblWb1"
        Me.lblWb1.Size = New System.Drawing.Size(44, 32)
        Me.lblWb1.TabIndex = 8
        Me.lblWb1.Text = "0"
        Me.lblWb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb2
        '
        Me.lblWb2.BackColor = System.Drawing.Color.White
        Me.lblWb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWb2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb2.Location = New System.Drawing.Point(66, 218)
        Me.lblWb2.Name = "lblWb2"
        Me.lblWb2.Size = New System.Drawing.Size(44, 32)
        Me.lblWb2.TabIndex = 9
        Me.lblWb2.Text = "0"
        Me.lblWb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb3
        '
        Me.lblWb3.BackColor = System.Drawing.Color.White
        Me.lblWb3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWb3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb3.Location = New System.Drawing.Point(116, 218)
        Me.lblWb3.Name = "lblWb3"
        Me.lblWb3.Size = New System.Drawing.Size(44, 32)
        Me.lblWb3.TabIndex = 10
        Me.lblWb3.Text = "0"
        Me.lblWb3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb4
        '
        Me.lblWb4.BackColor = System.Drawing.Color.White
        Me.lblWb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWb4.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb4.Location = New System.Drawing.Point(166, 218)
        Me.lblWb4.Name = "lblWb4"
        Me.lblWb4.Size = New System.Drawing.Size(44, 32)
        Me.lblWb4.TabIndex = 11
        Me.lblWb4.Text = "0"
        Me.lblWb4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb5
        '
        Me.lblWb5.BackColor = System.Drawing.Color.White
        Me.lblWb5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWb5.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb5.Location = New System.Drawing.Point(216, 218)
        Me.lblWb5.Name = "lblWb5"
        Me.lblWb5.Size = New System.Drawing.Size(44, 32)
        Me.lblWb5.TabIndex = 12
        Me.lblWb5.Text = "0"
        Me.lblWb5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPb
        '
        Me.lblPb.BackColor = System.Drawing.Color.Gold
        Me.lblPb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPb.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPb.Location = New System.Drawing.Point(266, 218)
        Me.lblPb.Name = "lblPb"
        Me.lblPb.Size = New System.Drawing.Size(44, 32)
        Me.lblPb.TabIndex = 13
        Me.lblPb.Text = "0"
        Me.lblPb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(326, 228)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 13)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "Megaplier:"
        '
        'lblPp
        '
        Me.lblPp.BackColor = System.Drawing.Color.White
        Me.lblPp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPp.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPp.Location = New System.Drawing.Point(410, 218)
        Me.lblPp.Name = "lblPp"
        Me.lblPp.Size = New System.Drawing.Size(44, 32)
        Me.lblPp.TabIndex = 15
        Me.lblPp.Text = "0"
        Me.lblPp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 268)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(115, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Estimated Jackpot:"
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(160, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 20)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Select Update"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNext_Drawing
        '
        Me.lblNext_Drawing.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNext_Drawing.Location = New System.Drawing.Point(16, 296)
        Me.lblNext_Drawing.Name = "lblNext_Drawing"
        Me.lblNext_Drawing.Size = New System.Drawing.Size(404, 20)
        Me.lblNext_Drawing.TabIndex = 18
        Me.lblNext_Drawing.Text = "Next Drawing:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(16, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(103, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Database / Mode:"
        '
        'chkBoxMD
        '
        Me.chkBoxMD.Location = New System.Drawing.Point(24, 38)
        Me.chkBoxMD.Name = "chkBoxMD"
        Me.chkBoxMD.Size = New System.Drawing.Size(240, 20)
        Me.chkBoxMD.TabIndex = 1
        Me.chkBoxMD.Text = "Master Database"
        Me.chkBoxMD.UseVisualStyleBackColor = True
        '
        'chkBoxSD
        '
        Me.chkBoxSD.Location = New System.Drawing.Point(24, 62)
        Me.chkBoxSD.Name = "chkBoxSD"
        Me.chkBoxSD.Size = New System.Drawing.Size(240, 20)
        Me.chkBoxSD.TabIndex = 2
        Me.chkBoxSD.Text = "Small Database"
        Me.chkBoxSD.UseVisualStyleBackColor = True
        '
        'chkBoxSL
        '
        Me.chkBoxSL.Location = New System.Drawing.Point(24, 86)
        Me.chkBoxSL.Name = "chkBoxSL"
        Me.chkBoxSL.Size = New System.Drawing.Size(240, 20)
        Me.chkBoxSL.TabIndex = 3
        Me.chkBoxSL.Text = "Smart List (Last Drawing)"
        Me.chkBoxSL.UseVisualStyleBackColor = True
        '
        'chkBoxTM
        '
        Me.chkBoxTM.Location = New System.Drawing.Point(24, 110)
        Me.chkBoxTM.Name = "chkBoxTM"
        Me.chkBoxTM.Size = New System.Drawing.Size(240, 20)
        Me.chkBoxTM.TabIndex = 4
        Me.chkBoxTM.Text = "Test Mode"
        Me.chkBoxTM.UseVisualStyleBackColor = True
        '
        'chkBoxCA
        '
        Me.chkBoxCA.Location = New System.Drawing.Point(24, 134)
        Me.chkBoxCA.Name = "chkBoxCA"
        Me.chkBoxCA.Size = New System.Drawing.Size(240, 20)
        Me.chkBoxCA.TabIndex = 5
        Me.chkBoxCA.Text = "Check Answers"
        Me.chkBoxCA.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(24, 162)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(227, 13)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Checking one mode clears the others."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(16, 196)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(159, 13)
        Me.Label42.TabIndex = 7
        Me.Label42.Text = "Resume From Saved Filter:"
        '
        'CmbResume
        '
        Me.CmbResume.FormattingEnabled = True
        Me.CmbResume.Location = New System.Drawing.Point(16, 218)
        Me.CmbResume.Name = "CmbResume"
        Me.CmbResume.Size = New System.Drawing.Size(200, 21)
        Me.CmbResume.TabIndex = 8
        '
        'btnSelectResume
        '
        Me.btnSelectResume.Location = New System.Drawing.Point(224, 216)
        Me.btnSelectResume.Name = "btnSelectResume"
        Me.btnSelectResume.Size = New System.Drawing.Size(80, 25)
        Me.btnSelectResume.TabIndex = 9
        Me.btnSelectResume.Text = "Select"
        Me.btnSelectResume.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(16, 264)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 13)
        Me.Label43.TabIndex = 10
        Me.Label43.Text = "Answers And Tickets:"
        '
        'btnSetAanswers
        '
        Me.btnSetAanswers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAanswers.Location = New System.Drawing.Point(16, 286)
        Me.btnSetAanswers.Name = "btnSetAanswers"
        Me.btnSetAanswers.Size = New System.Drawing.Size(160, 30)
        Me.btnSetAanswers.TabIndex = 11
        Me.btnSetAanswers.Text = "Set Answers"
        Me.btnSetAanswers.UseVisualStyleBackColor = True
        '
        'btnSAO
        '
        Me.btnSAO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAO.Location = New System.Drawing.Point(184, 286)
        Me.btnSAO.Name = "btnSAO"
        Me.btnSAO.Size = New System.Drawing.Size(160, 30)
        Me.btnSAO.TabIndex = 12
        Me.btnSAO.Text = "Set Answers Options"
        Me.btnSAO.UseVisualStyleBackColor = True
        '
        'btnAutoSA
        '
        Me.btnAutoSA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoSA.Location = New System.Drawing.Point(16, 324)
        Me.btnAutoSA.Name = "btnAutoSA"
        Me.btnAutoSA.Size = New System.Drawing.Size(160, 30)
        Me.btnAutoSA.TabIndex = 13
        Me.btnAutoSA.Text = "Auto Set Answers"
        Me.btnAutoSA.UseVisualStyleBackColor = True
        '
        'btnPrintTcks
        '
        Me.btnPrintTcks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTcks.Location = New System.Drawing.Point(184, 324)
        Me.btnPrintTcks.Name = "btnPrintTcks"
        Me.btnPrintTcks.Size = New System.Drawing.Size(160, 30)
        Me.btnPrintTcks.TabIndex = 14
        Me.btnPrintTcks.Text = "Print Tickets"
        Me.btnPrintTcks.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtFirstNumberMinMD)
        Me.Panel1.Controls.Add(Me.txtFirstNumberMaxMD)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtSecondNumberMinMD)
        Me.Panel1.Controls.Add(Me.txtSecondNumberMaxMD)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtThirdNumberMinMD)
        Me.Panel1.Controls.Add(Me.txtThirdNumberMaxMD)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtForthNumberMinMD)
        Me.Panel1.Controls.Add(Me.txtForthNumberMaxMD)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.txtFifthNumberMinMD)
        Me.Panel1.Controls.Add(Me.txtFifthNumberMaxMD)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtPoweBallMaxMD)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.btnDefaults)
        Me.Panel1.Controls.Add(Me.btnCreate)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(420, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 316)
        Me.Panel1.TabIndex = 15
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(10, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(97, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Master Database"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(10, 36)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 13)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "Ball"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(140, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(22, 13)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Min"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(210, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Max"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "First Number:"
        '
        'txtFirstNumberMinMD
        '
        Me.txtFirstNumberMinMD.Location = New System.Drawing.Point(140, 58)
        Me.txtFirstNumberMinMD.Name = "txtFirstNumberMinMD"
        Me.txtFirstNumberMinMD.Size = New System.Drawing.Size(50, 20)
        Me.txtFirstNumberMinMD.TabIndex = 5
        Me.txtFirstNumberMinMD.Text = "1"
        '
        'txtFirstNumberMaxMD
        '
        Me.txtFirstNumberMaxMD.Location = New System.Drawing.Point(210, 58)
        Me.txtFirstNumberMaxMD.Name = "txtFirstNumberMaxMD"
        Me.txtFirstNumberMaxMD.Size = New System.Drawing.Size(50, 20)
        Me.txtFirstNumberMaxMD.TabIndex = 6
        Me.txtFirstNumberMaxMD.Text = "51"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 90)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Second Number:"
        '
        'txtSecondNumberMinMD
        '
        Me.txtSecondNumberMinMD.Location = New System.Drawing.Point(140, 86)
        Me.txtSecondNumberMinMD.Name = "txtSecondNumberMinMD"
        Me.txtSecondNumberMinMD.Size = New System.Drawing.Size(50, 20)
        Me.txtSecondNumberMinMD.TabIndex = 8
        Me.txtSecondNumberMinMD.Text = "4"
        '
        'txtSecondNumberMaxMD
        '
        Me.txtSecondNumberMaxMD.Location = New System.Drawing.Point(210, 86)
        Me.txtSecondNumberMaxMD.Name = "txtSecondNumberMaxMD"
        Me.txtSecondNumberMaxMD.Size = New System.Drawing.Size(50, 20)
        Me.txtSecondNumberMaxMD.TabIndex = 9
        Me.txtSecondNumberMaxMD.Text = "60"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(84, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Third Number:"
        '
        'txtThirdNumberMinMD
        '
        Me.txtThirdNumberMinMD.Location = New System.Drawing.Point(140, 114)
        Me.txtThirdNumberMinMD.Name = "txtThirdNumberMinMD"
        Me.txtThirdNumberMinMD.Size = New System.Drawing.Size(50, 20)
        Me.txtThirdNumberMinMD.TabIndex = 11
        Me.txtThirdNumberMinMD.Text = "9"
        '
        'txtThirdNumberMaxMD
        '
        Me.txtThirdNumberMaxMD.Location = New System.Drawing.Point(210, 114)
        Me.txtThirdNumberMaxMD.Name = "txtThirdNumberMaxMD"
        Me.txtThirdNumberMaxMD.Size = New System.Drawing.Size(50, 20)
        Me.txtThirdNumberMaxMD.TabIndex = 12
        Me.txtThirdNumberMaxMD.Text = "61"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 146)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 13)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "Fourth Number:"
        '
        'txtForthNumberMinMD
        '
        Me.txtForthNumberMinMD.Location = New System.Drawing.Point(140, 142)
        Me.txtForthNumberMinMD.Name = "txtForthNumberMinMD"
        Me.txtForthNumberMinMD.Size = New System.Drawing.Size(50, 20)
        Me.txtForthNumberMinMD.TabIndex = 14
        Me.txtForthNumberMinMD.Text = "20"
        '
        'txtForthNumberMaxMD
        '
        Me.txtForthNumberMaxMD.Location = New System.Drawing.Point(210, 142)
        Me.txtForthNumberMaxMD.Name = "txtForthNumberMaxMD"
        Me.txtForthNumberMaxMD.Size = New System.Drawing.Size(50, 20)
        Me.txtForthNumberMaxMD.TabIndex = 15
        Me.txtForthNumberMaxMD.Text = "69"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 174)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 13)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Fifth Number:"
        '
        'txtFifthNumberMinMD
        '
        Me.txtFifthNumberMinMD.Location = New System.Drawing.Point(140, 170)
        Me.txtFifthNumberMinMD.Name = "txtFifthNumberMinMD"
        Me.txtFifthNumberMinMD.Size = New System.Drawing.Size(50, 20)
        Me.txtFifthNumberMinMD.TabIndex = 17
        Me.txtFifthNumberMinMD.Text = "32"
        '
        'txtFifthNumberMaxMD
        '
        Me.txtFifthNumberMaxMD.Location = New System.Drawing.Point(210, 170)
        Me.txtFifthNumberMaxMD.Name = "txtFifthNumberMaxMD"
        Me.txtFifthNumberMaxMD.Size = New System.Drawing.Size(50, 20)
        Me.txtFifthNumberMaxMD.TabIndex = 18
        Me.txtFifthNumberMaxMD.Text = "70"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Mega Ball:"
        '
        'txtPoweBallMaxMD
        '
        Me.txtPoweBallMaxMD.Location = New System.Drawing.Point(210, 198)
        Me.txtPoweBallMaxMD.Name = "txtPoweBallMaxMD"
        Me.txtPoweBallMaxMD.Size = New System.Drawing.Size(50, 20)
        Me.txtPoweBallMaxMD.TabIndex = 20
        Me.txtPoweBallMaxMD.Text = "25"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 236)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(289, 13)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "Creates the master database from these ranges."
        '
        'btnDefaults
        '
        Me.btnDefaults.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaults.Location = New System.Drawing.Point(10, 268)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(110, 30)
        Me.btnDefaults.TabIndex = 22
        Me.btnDefaults.Text = "Defaults"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'btnCreate
        '
        Me.btnCreate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.Location = New System.Drawing.Point(130, 268)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(210, 30)
        Me.btnCreate.TabIndex = 23
        Me.btnCreate.Text = "Create Master Database"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'TabShowStats
        '
        Me.TabShowStats.Controls.Add(Me.Tab_Count)
        Me.TabShowStats.Controls.Add(Me.Tab_BetweenLast)
        Me.TabShowStats.Controls.Add(Me.Tab_BetweenAverage)
        Me.TabShowStats.Controls.Add(Me.Tab_Probability)
        Me.TabShowStats.Controls.Add(Me.Tab_History)
        Me.TabShowStats.Controls.Add(Me.Tab_HotCold)
        Me.TabShowStats.Controls.Add(Me.Tab_Pairs)
        Me.TabShowStats.Controls.Add(Me.TabSCount)
        Me.TabShowStats.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabShowStats.Location = New System.Drawing.Point(6, 6)
        Me.TabShowStats.Name = "TabShowStats"
        Me.TabShowStats.Size = New System.Drawing.Size(956, 462)
        Me.TabShowStats.TabIndex = 0
        '
        'Tab_Count
        '
        Me.Tab_Count.Controls.Add(Me.TextBox2)
        Me.Tab_Count.Controls.Add(Me.DgvCounts)
        Me.Tab_Count.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Count.Name = "Tab_Count"
        Me.Tab_Count.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Count.Size = New System.Drawing.Size(948, 436)
        Me.Tab_Count.TabIndex = 0
        Me.Tab_Count.Text = "Count"
        Me.Tab_Count.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Location = New System.Drawing.Point(6, 6)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(936, 36)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "How often each number was drawn in each white-ball position (WB1 to WB5), and in all five."
        '
        'DgvCounts
        '
        Me.DgvCounts.AllowUserToAddRows = False
        Me.DgvCounts.AllowUserToDeleteRows = False
        Me.DgvCounts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvCounts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvCounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCounts.Location = New System.Drawing.Point(6, 48)
        Me.DgvCounts.Name = "DgvCounts"
        Me.DgvCounts.ReadOnly = True
        Me.DgvCounts.Size = New System.Drawing.Size(936, 382)
        Me.DgvCounts.TabIndex = 1
        '
        'Tab_BetweenLast
        '
        Me.Tab_BetweenLast.Controls.Add(Me.TextBox3)
        Me.Tab_BetweenLast.Controls.Add(Me.DgvAverages)
        Me.Tab_BetweenLast.Location = New System.Drawing.Point(4, 22)
        Me.Tab_BetweenLast.Name = "Tab_BetweenLast"
        Me.Tab_BetweenLast.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_BetweenLast.Size = New System.Drawing.Size(948, 436)
        Me.Tab_BetweenLast.TabIndex = 1
        Me.Tab_BetweenLast.Text = "Since Last"
        Me.Tab_BetweenLast.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.Location = New System.Drawing.Point(6, 6)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(936, 36)
        Me.TextBox3.TabIndex = 0
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "The drawing, counted from the latest, in which each number last came up in each position."
        '
        'DgvAverages
        '
        Me.DgvAverages.AllowUserToAddRows = False
        Me.DgvAverages.AllowUserToDeleteRows = False
        Me.DgvAverages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvAverages.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvAverages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAverages.Location = New System.Drawing.Point(6, 48)
        Me.DgvAverages.Name = "DgvAverages"
        Me.DgvAverages.ReadOnly = True
        Me.DgvAverages.Size = New System.Drawing.Size(936, 382)
        Me.DgvAverages.TabIndex = 1
        '
        'Tab_BetweenAverage
        '
        Me.Tab_BetweenAverage.Controls.Add(Me.TextBox4)
        Me.Tab_BetweenAverage.Controls.Add(Me.DgvValue)
        Me.Tab_BetweenAverage.Location = New System.Drawing.Point(4, 22)
        Me.Tab_BetweenAverage.Name = "Tab_BetweenAverage"
        Me.Tab_BetweenAverage.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_BetweenAverage.Size = New System.Drawing.Size(948, 436)
        Me.Tab_BetweenAverage.TabIndex = 2
        Me.Tab_BetweenAverage.Text = "Average Between"
        Me.Tab_BetweenAverage.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.Location = New System.Drawing.Point(6, 6)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(936, 36)
        Me.TextBox4.TabIndex = 0
        Me.TextBox4.TabStop = False
        Me.TextBox4.Text = "The average number of drawings between two appearances of each number in each position."
        '
        'DgvValue
        '
        Me.DgvValue.AllowUserToAddRows = False
        Me.DgvValue.AllowUserToDeleteRows = False
        Me.DgvValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvValue.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvValue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvValue.Location = New System.Drawing.Point(6, 48)
        Me.DgvValue.Name = "DgvValue"
        Me.DgvValue.ReadOnly = True
        Me.DgvValue.Size = New System.Drawing.Size(936, 382)
        Me.DgvValue.TabIndex = 1
        '
        'Tab_Probability
        '
        Me.Tab_Probability.Controls.Add(Me.TextBox5)
        Me.Tab_Probability.Controls.Add(Me.DgbProbability)
        Me.Tab_Probability.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Probability.Name = "Tab_Probability"
        Me.Tab_Probability.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Probability.Size = New System.Drawing.Size(948, 436)
        Me.Tab_Probability.TabIndex = 3
        Me.Tab_Probability.Text = "Probability"
        Me.Tab_Probability.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.Location = New System.Drawing.Point(6, 6)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(936, 36)
        Me.TextBox5.TabIndex = 0
        Me.TextBox5.TabStop = False
        Me.TextBox5.Text = "How often each number came up against its average gap, per position."
        '
        'DgbProbability
        '
        Me.DgbProbability.AllowUserToAddRows = False
        Me.DgbProbability.AllowUserToDeleteRows = False
        Me.DgbProbability.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgbProbability.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgbProbability.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgbProbability.Location = New System.Drawing.Point(6, 48)
        Me.DgbProbability.Name = "DgbProbability"
        Me.DgbProbability.ReadOnly = True
        Me.DgbProbability.Size = New System.Drawing.Size(936, 382)
        Me.DgbProbability.TabIndex = 1
        '
        'Tab_History
        '
        Me.Tab_History.Controls.Add(Me.TextBox7)
        Me.Tab_History.Controls.Add(Me.DgvHistory)
        Me.Tab_History.Location = New System.Drawing.Point(4, 22)
        Me.Tab_History.Name = "Tab_History"
        Me.Tab_History.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_History.Size = New System.Drawing.Size(948, 436)
        Me.Tab_History.TabIndex = 4
        Me.Tab_History.Text = "History"
        Me.Tab_History.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox7.Location = New System.Drawing.Point(6, 6)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(936, 36)
        Me.TextBox7.TabIndex = 0
        Me.TextBox7.TabStop = False
        Me.TextBox7.Text = "The drawings in the history file."
        '
        'DgvHistory
        '
        Me.DgvHistory.AllowUserToAddRows = False
        Me.DgvHistory.AllowUserToDeleteRows = False
        Me.DgvHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvHistory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHistory.Location = New System.Drawing.Point(6, 48)
        Me.DgvHistory.Name = "DgvHistory"
        Me.DgvHistory.ReadOnly = True
        Me.DgvHistory.Size = New System.Drawing.Size(936, 382)
        Me.DgvHistory.TabIndex = 1
        '
        'Tab_HotCold
        '
        Me.Tab_HotCold.Controls.Add(Me.txtBoxHotCold)
        Me.Tab_HotCold.Controls.Add(Me.DgvHotCold)
        Me.Tab_HotCold.Controls.Add(Me.TabHot_Cold_All)
        Me.Tab_HotCold.Controls.Add(Me.TextBox1)
        Me.Tab_HotCold.Controls.Add(Me.TextBox12)
        Me.Tab_HotCold.Controls.Add(Me.TextBox13)
        Me.Tab_HotCold.Controls.Add(Me.TextBox14)
        Me.Tab_HotCold.Location = New System.Drawing.Point(4, 22)
        Me.Tab_HotCold.Name = "Tab_HotCold"
        Me.Tab_HotCold.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_HotCold.Size = New System.Drawing.Size(948, 436)
        Me.Tab_HotCold.TabIndex = 5
        Me.Tab_HotCold.Text = "Hot / Cold"
        Me.Tab_HotCold.UseVisualStyleBackColor = True
        '
        'txtBoxHotCold
        '
        Me.txtBoxHotCold.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBoxHotCold.BackColor = System.Drawing.SystemColors.Control
        Me.txtBoxHotCold.Location = New System.Drawing.Point(6, 6)
        Me.txtBoxHotCold.Multiline = True
        Me.txtBoxHotCold.Name = "txtBoxHotCold"
        Me.txtBoxHotCold.ReadOnly = True
        Me.txtBoxHotCold.Size = New System.Drawing.Size(936, 36)
        Me.txtBoxHotCold.TabIndex = 0
        Me.txtBoxHotCold.TabStop = False
        Me.txtBoxHotCold.Text = "Hot numbers come up more often than expected, cold ones less often; neutral ones as expected."
        '
        'DgvHotCold
        '
        Me.DgvHotCold.AllowUserToAddRows = False
        Me.DgvHotCold.AllowUserToDeleteRows = False
        Me.DgvHotCold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotCold.Location = New System.Drawing.Point(6, 48)
        Me.DgvHotCold.Name = "DgvHotCold"
        Me.DgvHotCold.ReadOnly = True
        Me.DgvHotCold.Size = New System.Drawing.Size(560, 340)
        Me.DgvHotCold.TabIndex = 1
        '
        'TabHot_Cold_All
        '
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage2)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage3)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage4)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage5)
        Me.TabHot_Cold_All.Controls.Add(Me.TabPage6)
        Me.TabHot_Cold_All.Location = New System.Drawing.Point(572, 48)
        Me.TabHot_Cold_All.Name = "TabHot_Cold_All"
        Me.TabHot_Cold_All.Size = New System.Drawing.Size(370, 340)
        Me.TabHot_Cold_All.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DgvHotColdWB1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(362, 314)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "WB1"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DgvHotColdWB1
        '
        Me.DgvHotColdWB1.AllowUserToAddRows = False
        Me.DgvHotColdWB1.AllowUserToDeleteRows = False
        Me.DgvHotColdWB1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvHotColdWB1.Location = New System.Drawing.Point(3, 3)
        Me.DgvHotColdWB1.Name = "DgvHotColdWB1"
        Me.DgvHotColdWB1.ReadOnly = True
        Me.DgvHotColdWB1.Size = New System.Drawing.Size(356, 308)
        Me.DgvHotColdWB1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DgvHotColdWB2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(362, 314)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "WB2"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DgvHotColdWB2
        '
        Me.DgvHotColdWB2.AllowUserToAddRows = False
        Me.DgvHotColdWB2.AllowUserToDeleteRows = False
        Me.DgvHotColdWB2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvHotColdWB2.Location = New System.Drawing.Point(3, 3)
        Me.DgvHotColdWB2.Name = "DgvHotColdWB2"
        Me.DgvHotColdWB2.ReadOnly = True
        Me.DgvHotColdWB2.Size = New System.Drawing.Size(356, 308)
        Me.DgvHotColdWB2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DgvHotColdWB3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(362, 314)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "WB3"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DgvHotColdWB3
        '
        Me.DgvHotColdWB3.AllowUserToAddRows = False
        Me.DgvHotColdWB3.AllowUserToDeleteRows = False
        Me.DgvHotColdWB3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvHotColdWB3.Location = New System.Drawing.Point(3, 3)
        Me.DgvHotColdWB3.Name = "DgvHotColdWB3"
        Me.DgvHotColdWB3.ReadOnly = True
        Me.DgvHotColdWB3.Size = New System.Drawing.Size(356, 308)
        Me.DgvHotColdWB3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DgvHotColdWB4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(362, 314)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "WB4"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DgvHotColdWB4
        '
        Me.DgvHotColdWB4.AllowUserToAddRows = False
        Me.DgvHotColdWB4.AllowUserToDeleteRows = False
        Me.DgvHotColdWB4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvHotColdWB4.Location = New System.Drawing.Point(3, 3)
        Me.DgvHotColdWB4.Name = "DgvHotColdWB4"
        Me.DgvHotColdWB4.ReadOnly = True
        Me.DgvHotColdWB4.Size = New System.Drawing.Size(356, 308)
        Me.DgvHotColdWB4.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.DgvHotColdWB5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(362, 314)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "WB5"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'DgvHotColdWB5
        '
        Me.DgvHotColdWB5.AllowUserToAddRows = False
        Me.DgvHotColdWB5.AllowUserToDeleteRows = False
        Me.DgvHotColdWB5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvHotColdWB5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvHotColdWB5.Location = New System.Drawing.Point(3, 3)
        Me.DgvHotColdWB5.Name = "DgvHotColdWB5"
        Me.DgvHotColdWB5.ReadOnly = True
        Me.DgvHotColdWB5.Size = New System.Drawing.Size(356, 308)
        Me.DgvHotColdWB5.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(6, 394)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(228, 36)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Actual: times drawn."
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox12.Location = New System.Drawing.Point(240, 394)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(228, 36)
        Me.TextBox12.TabIndex = 4
        Me.TextBox12.TabStop = False
        Me.TextBox12.Text = "Expected: drawings / average gap."
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox13.Location = New System.Drawing.Point(474, 394)
        Me.TextBox13.Multiline = True
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(228, 36)
        Me.TextBox13.TabIndex = 5
        Me.TextBox13.TabStop = False
        Me.TextBox13.Text = "Hot: drawn more than expected."
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox14.Location = New System.Drawing.Point(708, 394)
        Me.TextBox14.Multiline = True
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(228, 36)
        Me.TextBox14.TabIndex = 6
        Me.TextBox14.TabStop = False
        Me.TextBox14.Text = "Cold: drawn less than expected."
        '
        'Tab_Pairs
        '
        Me.Tab_Pairs.Controls.Add(Me.TextBox8)
        Me.Tab_Pairs.Controls.Add(Me.DgvPairs)
        Me.Tab_Pairs.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Pairs.Name = "Tab_Pairs"
        Me.Tab_Pairs.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Pairs.Size = New System.Drawing.Size(948, 436)
        Me.Tab_Pairs.TabIndex = 6
        Me.Tab_Pairs.Text = "Pairs"
        Me.Tab_Pairs.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox8.Location = New System.Drawing.Point(6, 6)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(936, 36)
        Me.TextBox8.TabIndex = 0
        Me.TextBox8.TabStop = False
        Me.TextBox8.Text = "Numbers drawn side by side in positions 1-2, 2-3, 3-4 and 4-5."
        '
        'DgvPairs
        '
        Me.DgvPairs.AllowUserToAddRows = False
        Me.DgvPairs.AllowUserToDeleteRows = False
        Me.DgvPairs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvPairs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvPairs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPairs.Location = New System.Drawing.Point(6, 48)
        Me.DgvPairs.Name = "DgvPairs"
        Me.DgvPairs.ReadOnly = True
        Me.DgvPairs.Size = New System.Drawing.Size(936, 382)
        Me.DgvPairs.TabIndex = 1
        '
        'TabSCount
        '
        Me.TabSCount.Controls.Add(Me.TextBox9)
        Me.TabSCount.Controls.Add(Me.DgvSCount)
        Me.TabSCount.Location = New System.Drawing.Point(4, 22)
        Me.TabSCount.Name = "TabSCount"
        Me.TabSCount.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSCount.Size = New System.Drawing.Size(948, 436)
        Me.TabSCount.TabIndex = 7
        Me.TabSCount.Text = "Filtered Count"
        Me.TabSCount.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox9.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox9.Location = New System.Drawing.Point(6, 6)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(936, 36)
        Me.TextBox9.TabIndex = 0
        Me.TextBox9.TabStop = False
        Me.TextBox9.Text = "How often each number appears in each position of the first filter file (lotto_filter0)."
        '
        'DgvSCount
        '
        Me.DgvSCount.AllowUserToAddRows = False
        Me.DgvSCount.AllowUserToDeleteRows = False
        Me.DgvSCount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvSCount.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvSCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSCount.Location = New System.Drawing.Point(6, 48)
        Me.DgvSCount.Name = "DgvSCount"
        Me.DgvSCount.ReadOnly = True
        Me.DgvSCount.Size = New System.Drawing.Size(936, 382)
        Me.DgvSCount.TabIndex = 1
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(160, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(500, 26)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Mega Millions Filter System"
        '
        'lblAboutVersion
        '
        Me.lblAboutVersion.AutoSize = True
        Me.lblAboutVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutVersion.Location = New System.Drawing.Point(160, 54)
        Me.lblAboutVersion.Name = "lblAboutVersion"
        Me.lblAboutVersion.Size = New System.Drawing.Size(53, 13)
        Me.lblAboutVersion.TabIndex = 2
        Me.lblAboutVersion.Text = "Version:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(260, 54)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(300, 16)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = ""
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(160, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Jackpot:"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(260, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(300, 16)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = ""
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(160, 106)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(444, 13)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Filters Mega Millions number combinations against the drawings history."
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox6.Location = New System.Drawing.Point(16, 160)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(640, 150)
        Me.TextBox6.TabIndex = 7
        Me.TextBox6.TabStop = False
        Me.TextBox6.Text = "Filters: check the filters to run and start them; each run keeps the combinations that pass." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Main: the counts of the running filter and the combination in work; view a saved filter file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Check Results: check a filter file against the latest drawing and see the winnings." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Update: download the drawings history and the latest numbers." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Settings: the database or mode to filter, the master database ranges, answers and tickets." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Statistics: counts, gaps, hot and cold numbers and pairs from the drawings history."
        '
        'frmSYDEDEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tabPBFS)
        Me.Controls.Add(Me.picBackLeft)
        Me.Controls.Add(Me.picBackRight)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lblFilterName)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PBarMain)
        Me.Controls.Add(Me.picWait)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSYDEDEX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mega Millions Filter System"
        CType(Me.picBackLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCheck29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUpdateWait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvCounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvAverages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgbProbability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotCold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotColdWB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotColdWB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotColdWB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotColdWB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvHotColdWB5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvPairs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvSCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPBFS.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabMain.PerformLayout()
        Me.tabFilters.ResumeLayout(False)
        Me.tabCheck_Results.ResumeLayout(False)
        Me.tabCheck_Results.PerformLayout()
        Me.tabUpdate.ResumeLayout(False)
        Me.tabUpdate.PerformLayout()
        Me.tabSetings.ResumeLayout(False)
        Me.tabSetings.PerformLayout()
        Me.tabStats.ResumeLayout(False)
        Me.tabAbout.ResumeLayout(False)
        Me.tabAbout.PerformLayout()
        Me.gViewResults.ResumeLayout(False)
        Me.Prize_Chart.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabShowStats.ResumeLayout(False)
        Me.Tab_Count.ResumeLayout(False)
        Me.Tab_Count.PerformLayout()
        Me.Tab_BetweenLast.ResumeLayout(False)
        Me.Tab_BetweenLast.PerformLayout()
        Me.Tab_BetweenAverage.ResumeLayout(False)
        Me.Tab_BetweenAverage.PerformLayout()
        Me.Tab_Probability.ResumeLayout(False)
        Me.Tab_Probability.PerformLayout()
        Me.Tab_History.ResumeLayout(False)
        Me.Tab_History.PerformLayout()
        Me.Tab_HotCold.ResumeLayout(False)
        Me.Tab_HotCold.PerformLayout()
        Me.TabHot_Cold_All.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.Tab_Pairs.ResumeLayout(False)
        Me.Tab_Pairs.PerformLayout()
        Me.TabSCount.ResumeLayout(False)
        Me.TabSCount.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tabCheck_Results As TabPage
    Friend WithEvents tabUpdate As TabPage
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label4 As Label
    Public WithEvents lblB6 As Label
    Public WithEvents lblMatch As Label
    Public WithEvents lblFilterName As Label
    Private WithEvents Label6 As Label
    Public WithEvents lblDd As Label
    Private WithEvents lblDate As Label
    Public WithEvents lblFNM As Label
    Public WithEvents _lbl_2 As Label
    Public WithEvents lblFT As Label
    Public WithEvents lblDT As Label
    Public WithEvents _lbl_1 As Label
    Public WithEvents _lbl_0 As Label
    Public WithEvents ChkFilter21 As CheckBox
    Public WithEvents ChkFilter3 As CheckBox
    Public WithEvents ChkFilter14 As CheckBox
    Public WithEvents ChkFilter13 As CheckBox
    Public WithEvents ChkFilter1 As CheckBox
    Public WithEvents ChkFilter5 As CheckBox
    Public WithEvents ChkFilter4 As CheckBox
    Public WithEvents ChkFilter19 As CheckBox
    Public WithEvents ChkFilter22 As CheckBox
    Public WithEvents chkAll As CheckBox
    Public WithEvents ChkFilter28 As CheckBox
    Public WithEvents ChkFilter2 As CheckBox
    Public WithEvents ChkFilter9 As CheckBox
    Public WithEvents ChkFilter16 As CheckBox
    Public WithEvents ChkFilter8 As CheckBox
    Public WithEvents ChkFilter12 As CheckBox
    Public WithEvents ChkFilter17 As CheckBox
    Public WithEvents ChkFilter7 As CheckBox
    Public WithEvents ChkFilter15 As CheckBox
    Public WithEvents ChkFilter10 As CheckBox
    Public WithEvents ChkFilter18 As CheckBox
    Public WithEvents ChkFilter20 As CheckBox
    Public WithEvents ChkFilter6 As CheckBox
    Public WithEvents ChkFilter11 As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdUpdateDB As Button
    Public WithEvents cmdClose As Button
    Public WithEvents cmdStartm As Button
    Friend WithEvents picCheck12 As PictureBox
    Friend WithEvents picCheck11 As PictureBox
    Friend WithEvents picCheck10 As PictureBox
    Friend WithEvents picCheck09 As PictureBox
    Friend WithEvents picCheck08 As PictureBox
    Friend WithEvents picCheck07 As PictureBox
    Friend WithEvents picCheck06 As PictureBox
    Friend WithEvents picCheck05 As PictureBox
    Friend WithEvents picCheck04 As PictureBox
    Friend WithEvents picCheck03 As PictureBox
    Friend WithEvents picCheck02 As PictureBox
    Friend WithEvents picCheck01 As PictureBox
    Friend WithEvents picCheck28 As PictureBox
    Friend WithEvents picCheck22 As PictureBox
    Friend WithEvents picCheck21 As PictureBox
    Friend WithEvents picCheck20 As PictureBox
    Friend WithEvents picCheck19 As PictureBox
    Friend WithEvents picCheck18 As PictureBox
    Friend WithEvents picCheck17 As PictureBox
    Friend WithEvents picCheck16 As PictureBox
    Friend WithEvents picCheck15 As PictureBox
    Friend WithEvents picCheck14 As PictureBox
    Friend WithEvents picCheck13 As PictureBox
    Public WithEvents Label7 As Label
    Friend WithEvents pgBar As ProgressBar
    Public WithEvents btnView_Results As Button
End Class
