Partial Class PrintTickets
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private ReadOnly components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintTickets))
        Me.BtnPrintPreview = New System.Windows.Forms.Button()
        Me.BtnPrintWithDialog = New System.Windows.Forms.Button()
        Me.DlgPrint = New System.Windows.Forms.PrintDialog()
        Me.DlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.BtnPrintNow = New System.Windows.Forms.Button()
        Me.CkbMD2 = New System.Windows.Forms.CheckBox()
        Me.LblMultidraw = New System.Windows.Forms.Label()
        Me.CkbMD4 = New System.Windows.Forms.CheckBox()
        Me.CkbMD6 = New System.Windows.Forms.CheckBox()
        Me.CkbMD8 = New System.Windows.Forms.CheckBox()
        Me.CkbMD10 = New System.Windows.Forms.CheckBox()
        Me.CkbMD16 = New System.Windows.Forms.CheckBox()
        Me.LblPowerPlay = New System.Windows.Forms.Label()
        Me.CkbPP = New System.Windows.Forms.CheckBox()
        Me.LblQPMN = New System.Windows.Forms.Label()
        Me.LblQPP = New System.Windows.Forms.Label()
        Me.CkbQPPMNA = New System.Windows.Forms.CheckBox()
        Me.CkbQPPA = New System.Windows.Forms.CheckBox()
        Me.CkbQPPMNB = New System.Windows.Forms.CheckBox()
        Me.CkbQPPMNC = New System.Windows.Forms.CheckBox()
        Me.CkbQPPMND = New System.Windows.Forms.CheckBox()
        Me.CkbQPPMNE = New System.Windows.Forms.CheckBox()
        Me.CkbQPPB = New System.Windows.Forms.CheckBox()
        Me.CkbQPPC = New System.Windows.Forms.CheckBox()
        Me.CkbQPPD = New System.Windows.Forms.CheckBox()
        Me.CkbQPPE = New System.Windows.Forms.CheckBox()
        Me.CmbSelectDatabase = New System.Windows.Forms.ComboBox()
        Me.BtnSelectDatabase = New System.Windows.Forms.Button()
        Me.PgbPrintPB = New System.Windows.Forms.ProgressBar()
        Me.LblPagesProgressBar = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnPrintPreview
        '
        Me.BtnPrintPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrintPreview.Location = New System.Drawing.Point(56, 27)
        Me.BtnPrintPreview.Name = "btnPrintPreview"
        Me.BtnPrintPreview.Size = New System.Drawing.Size(115, 27)
        Me.BtnPrintPreview.TabIndex = 0
        Me.BtnPrintPreview.Text = "Print Preview"
        '
        'btnPrintWithDialog
        '
        Me.BtnPrintWithDialog.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrintWithDialog.Location = New System.Drawing.Point(56, 73)
        Me.BtnPrintWithDialog.Name = "btnPrintWithDialog"
        Me.BtnPrintWithDialog.Size = New System.Drawing.Size(115, 27)
        Me.BtnPrintWithDialog.TabIndex = 1
        Me.BtnPrintWithDialog.Text = "Print w/Dialog"
        '
        'DlgPrintPreview
        '
        Me.DlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.DlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.DlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.DlgPrintPreview.Enabled = True
        Me.DlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.DlgPrintPreview.Name = "dlgPrintPreview"
        Me.DlgPrintPreview.Visible = False
        '
        'btnPrintNow
        '
        Me.BtnPrintNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrintNow.Location = New System.Drawing.Point(56, 120)
        Me.BtnPrintNow.Name = "btnPrintNow"
        Me.BtnPrintNow.Size = New System.Drawing.Size(115, 26)
        Me.BtnPrintNow.TabIndex = 2
        Me.BtnPrintNow.Text = "Print Now"
        '
        'CkbMD2
        '
        Me.CkbMD2.AutoSize = True
        Me.CkbMD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbMD2.Location = New System.Drawing.Point(300, 27)
        Me.CkbMD2.Name = "ckbMD2"
        Me.CkbMD2.Size = New System.Drawing.Size(39, 21)
        Me.CkbMD2.TabIndex = 3
        Me.CkbMD2.Text = "2"
        Me.CkbMD2.UseVisualStyleBackColor = True
        '
        'LblMultidraw
        '
        Me.LblMultidraw.AutoSize = True
        Me.LblMultidraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMultidraw.Location = New System.Drawing.Point(218, 27)
        Me.LblMultidraw.Name = "lblMultidraw"
        Me.LblMultidraw.Size = New System.Drawing.Size(71, 18)
        Me.LblMultidraw.TabIndex = 4
        Me.LblMultidraw.Text = "Multidraw"
        '
        'CkbMD4
        '
        Me.CkbMD4.AutoSize = True
        Me.CkbMD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbMD4.Location = New System.Drawing.Point(344, 27)
        Me.CkbMD4.Name = "ckbMD4"
        Me.CkbMD4.Size = New System.Drawing.Size(39, 21)
        Me.CkbMD4.TabIndex = 5
        Me.CkbMD4.Text = "4"
        Me.CkbMD4.UseVisualStyleBackColor = True
        '
        'CkbMD6
        '
        Me.CkbMD6.AutoSize = True
        Me.CkbMD6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbMD6.Location = New System.Drawing.Point(388, 27)
        Me.CkbMD6.Name = "ckbMD6"
        Me.CkbMD6.Size = New System.Drawing.Size(39, 21)
        Me.CkbMD6.TabIndex = 6
        Me.CkbMD6.Text = "6"
        Me.CkbMD6.UseVisualStyleBackColor = True
        '
        'CkbMD8
        '
        Me.CkbMD8.AutoSize = True
        Me.CkbMD8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbMD8.Location = New System.Drawing.Point(432, 27)
        Me.CkbMD8.Name = "ckbMD8"
        Me.CkbMD8.Size = New System.Drawing.Size(39, 21)
        Me.CkbMD8.TabIndex = 7
        Me.CkbMD8.Text = "8"
        Me.CkbMD8.UseVisualStyleBackColor = True
        '
        'CkbMD10
        '
        Me.CkbMD10.AutoSize = True
        Me.CkbMD10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbMD10.Location = New System.Drawing.Point(473, 27)
        Me.CkbMD10.Name = "ckbMD10"
        Me.CkbMD10.Size = New System.Drawing.Size(48, 21)
        Me.CkbMD10.TabIndex = 8
        Me.CkbMD10.Text = "10"
        Me.CkbMD10.UseVisualStyleBackColor = True
        '
        'CkbMD16
        '
        Me.CkbMD16.AutoSize = True
        Me.CkbMD16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbMD16.Location = New System.Drawing.Point(525, 27)
        Me.CkbMD16.Name = "ckbMD16"
        Me.CkbMD16.Size = New System.Drawing.Size(48, 21)
        Me.CkbMD16.TabIndex = 9
        Me.CkbMD16.Text = "16"
        Me.CkbMD16.UseVisualStyleBackColor = True
        '
        'LblPowerPlay
        '
        Me.LblPowerPlay.AutoSize = True
        Me.LblPowerPlay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPowerPlay.Location = New System.Drawing.Point(218, 72)
        Me.LblPowerPlay.Name = "lblPowerPlay"
        Me.LblPowerPlay.Size = New System.Drawing.Size(103, 18)
        Me.LblPowerPlay.TabIndex = 10
        Me.LblPowerPlay.Text = "Power Play $1"
        '
        'CkbPP
        '
        Me.CkbPP.AutoSize = True
        Me.CkbPP.Checked = True
        Me.CkbPP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkbPP.Location = New System.Drawing.Point(335, 72)
        Me.CkbPP.Name = "ckbPP"
        Me.CkbPP.Size = New System.Drawing.Size(18, 17)
        Me.CkbPP.TabIndex = 11
        Me.CkbPP.UseVisualStyleBackColor = True
        '
        'LblQPMN
        '
        Me.LblQPMN.AutoSize = True
        Me.LblQPMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQPMN.Location = New System.Drawing.Point(218, 114)
        Me.LblQPMN.Name = "lblQPMN"
        Me.LblQPMN.Size = New System.Drawing.Size(181, 18)
        Me.LblQPMN.TabIndex = 12
        Me.LblQPMN.Text = "Quick Pick Main Numbers"
        '
        'LblQPP
        '
        Me.LblQPP.AutoSize = True
        Me.LblQPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQPP.Location = New System.Drawing.Point(445, 114)
        Me.LblQPP.Name = "lblQPP"
        Me.LblQPP.Size = New System.Drawing.Size(153, 18)
        Me.LblQPP.TabIndex = 13
        Me.LblQPP.Text = "Quick Pick Powerball "
        '
        'CkbQPPMNA
        '
        Me.CkbQPPMNA.AutoSize = True
        Me.CkbQPPMNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPMNA.Location = New System.Drawing.Point(335, 134)
        Me.CkbQPPMNA.Name = "ckbQPPMNA"
        Me.CkbQPPMNA.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPMNA.TabIndex = 14
        Me.CkbQPPMNA.Text = "PLAY A"
        Me.CkbQPPMNA.UseVisualStyleBackColor = True
        '
        'CkbQPPA
        '
        Me.CkbQPPA.AutoSize = True
        Me.CkbQPPA.Checked = True
        Me.CkbQPPA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkbQPPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPA.Location = New System.Drawing.Point(531, 134)
        Me.CkbQPPA.Name = "ckbQPPA"
        Me.CkbQPPA.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPA.TabIndex = 15
        Me.CkbQPPA.Text = "PLAY A"
        Me.CkbQPPA.UseVisualStyleBackColor = True
        '
        'CkbQPPMNB
        '
        Me.CkbQPPMNB.AutoSize = True
        Me.CkbQPPMNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPMNB.Location = New System.Drawing.Point(335, 161)
        Me.CkbQPPMNB.Name = "ckbQPPMNB"
        Me.CkbQPPMNB.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPMNB.TabIndex = 16
        Me.CkbQPPMNB.Text = "PLAY B"
        Me.CkbQPPMNB.UseVisualStyleBackColor = True
        '
        'CkbQPPMNC
        '
        Me.CkbQPPMNC.AutoSize = True
        Me.CkbQPPMNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPMNC.Location = New System.Drawing.Point(335, 188)
        Me.CkbQPPMNC.Name = "ckbQPPMNC"
        Me.CkbQPPMNC.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPMNC.TabIndex = 17
        Me.CkbQPPMNC.Text = "PLAY C"
        Me.CkbQPPMNC.UseVisualStyleBackColor = True
        '
        'CkbQPPMND
        '
        Me.CkbQPPMND.AutoSize = True
        Me.CkbQPPMND.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPMND.Location = New System.Drawing.Point(335, 215)
        Me.CkbQPPMND.Name = "ckbQPPMND"
        Me.CkbQPPMND.Size = New System.Drawing.Size(85, 21)
        Me.CkbQPPMND.TabIndex = 18
        Me.CkbQPPMND.Text = "PLAY D"
        Me.CkbQPPMND.UseVisualStyleBackColor = True
        '
        'CkbQPPMNE
        '
        Me.CkbQPPMNE.AutoSize = True
        Me.CkbQPPMNE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPMNE.Location = New System.Drawing.Point(335, 242)
        Me.CkbQPPMNE.Name = "ckbQPPMNE"
        Me.CkbQPPMNE.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPMNE.TabIndex = 19
        Me.CkbQPPMNE.Text = "PLAY E"
        Me.CkbQPPMNE.UseVisualStyleBackColor = True
        '
        'CkbQPPB
        '
        Me.CkbQPPB.AutoSize = True
        Me.CkbQPPB.Checked = True
        Me.CkbQPPB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkbQPPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPB.Location = New System.Drawing.Point(531, 161)
        Me.CkbQPPB.Name = "ckbQPPB"
        Me.CkbQPPB.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPB.TabIndex = 20
        Me.CkbQPPB.Text = "PLAY B"
        Me.CkbQPPB.UseVisualStyleBackColor = True
        '
        'CkbQPPC
        '
        Me.CkbQPPC.AutoSize = True
        Me.CkbQPPC.Checked = True
        Me.CkbQPPC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkbQPPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPC.Location = New System.Drawing.Point(531, 188)
        Me.CkbQPPC.Name = "ckbQPPC"
        Me.CkbQPPC.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPC.TabIndex = 21
        Me.CkbQPPC.Text = "PLAY C"
        Me.CkbQPPC.UseVisualStyleBackColor = True
        '
        'CkbQPPD
        '
        Me.CkbQPPD.AutoSize = True
        Me.CkbQPPD.Checked = True
        Me.CkbQPPD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkbQPPD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPD.Location = New System.Drawing.Point(531, 215)
        Me.CkbQPPD.Name = "ckbQPPD"
        Me.CkbQPPD.Size = New System.Drawing.Size(85, 21)
        Me.CkbQPPD.TabIndex = 22
        Me.CkbQPPD.Text = "PLAY D"
        Me.CkbQPPD.UseVisualStyleBackColor = True
        '
        'CkbQPPE
        '
        Me.CkbQPPE.AutoSize = True
        Me.CkbQPPE.Checked = True
        Me.CkbQPPE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkbQPPE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbQPPE.Location = New System.Drawing.Point(531, 242)
        Me.CkbQPPE.Name = "ckbQPPE"
        Me.CkbQPPE.Size = New System.Drawing.Size(84, 21)
        Me.CkbQPPE.TabIndex = 23
        Me.CkbQPPE.Text = "PLAY E"
        Me.CkbQPPE.UseVisualStyleBackColor = True
        '
        'CmbSelectDatabase
        '
        Me.CmbSelectDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSelectDatabase.FormattingEnabled = True
        Me.CmbSelectDatabase.Location = New System.Drawing.Point(50, 180)
        Me.CmbSelectDatabase.Name = "cmbSelectDatabase"
        Me.CmbSelectDatabase.Size = New System.Drawing.Size(217, 26)
        Me.CmbSelectDatabase.TabIndex = 107
        '
        'BtnSelectDatabase
        '
        Me.BtnSelectDatabase.Location = New System.Drawing.Point(143, 215)
        Me.BtnSelectDatabase.Name = "btnSelectDatabase"
        Me.BtnSelectDatabase.Size = New System.Drawing.Size(124, 29)
        Me.BtnSelectDatabase.TabIndex = 106
        Me.BtnSelectDatabase.Text = "Select Database"
        Me.BtnSelectDatabase.UseVisualStyleBackColor = True
        '
        'PgbPrintPB
        '
        Me.PgbPrintPB.Location = New System.Drawing.Point(2, 278)
        Me.PgbPrintPB.Maximum = 25
        Me.PgbPrintPB.Name = "pgbPrintPB"
        Me.PgbPrintPB.Size = New System.Drawing.Size(688, 23)
        Me.PgbPrintPB.Step = 1
        Me.PgbPrintPB.TabIndex = 108
        '
        'LblPagesProgressBar
        '
        Me.LblPagesProgressBar.AutoSize = True
        Me.LblPagesProgressBar.BackColor = System.Drawing.Color.Transparent
        Me.LblPagesProgressBar.Location = New System.Drawing.Point(306, 281)
        Me.LblPagesProgressBar.Name = "lblPagesProgressBar"
        Me.LblPagesProgressBar.Size = New System.Drawing.Size(0, 17)
        Me.LblPagesProgressBar.TabIndex = 109
        '
        'PrintTickets
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(693, 304)
        Me.Controls.Add(Me.LblPagesProgressBar)
        Me.Controls.Add(Me.PgbPrintPB)
        Me.Controls.Add(Me.CmbSelectDatabase)
        Me.Controls.Add(Me.BtnSelectDatabase)
        Me.Controls.Add(Me.CkbQPPE)
        Me.Controls.Add(Me.CkbQPPD)
        Me.Controls.Add(Me.CkbQPPC)
        Me.Controls.Add(Me.CkbQPPB)
        Me.Controls.Add(Me.CkbQPPMNE)
        Me.Controls.Add(Me.CkbQPPMND)
        Me.Controls.Add(Me.CkbQPPMNC)
        Me.Controls.Add(Me.CkbQPPMNB)
        Me.Controls.Add(Me.CkbQPPA)
        Me.Controls.Add(Me.CkbQPPMNA)
        Me.Controls.Add(Me.LblQPP)
        Me.Controls.Add(Me.LblQPMN)
        Me.Controls.Add(Me.CkbPP)
        Me.Controls.Add(Me.LblPowerPlay)
        Me.Controls.Add(Me.CkbMD16)
        Me.Controls.Add(Me.CkbMD10)
        Me.Controls.Add(Me.CkbMD8)
        Me.Controls.Add(Me.CkbMD6)
        Me.Controls.Add(Me.CkbMD4)
        Me.Controls.Add(Me.LblMultidraw)
        Me.Controls.Add(Me.CkbMD2)
        Me.Controls.Add(Me.BtnPrintNow)
        Me.Controls.Add(Me.BtnPrintWithDialog)
        Me.Controls.Add(Me.BtnPrintPreview)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PrintTickets"
        Me.Text = "Print Tickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnPrintNow As System.Windows.Forms.Button
    Friend WithEvents BtnPrintPreview As System.Windows.Forms.Button
    Friend WithEvents BtnPrintWithDialog As System.Windows.Forms.Button
    Friend WithEvents BtnSelectDatabase As System.Windows.Forms.Button
    Friend WithEvents CkbMD10 As System.Windows.Forms.CheckBox
    Friend WithEvents CkbMD16 As System.Windows.Forms.CheckBox
    Friend WithEvents CkbMD2 As System.Windows.Forms.CheckBox
    Friend WithEvents CkbMD4 As System.Windows.Forms.CheckBox
    Friend WithEvents CkbMD6 As System.Windows.Forms.CheckBox
    Friend WithEvents CkbMD8 As System.Windows.Forms.CheckBox
    Friend WithEvents CkbPP As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPA As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPB As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPC As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPD As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPE As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPMNA As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPMNB As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPMNC As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPMND As System.Windows.Forms.CheckBox
    Friend WithEvents CkbQPPMNE As System.Windows.Forms.CheckBox
    Friend WithEvents CmbSelectDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents DlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents DlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents LblMultidraw As System.Windows.Forms.Label
    Friend WithEvents LblPagesProgressBar As System.Windows.Forms.Label
    Friend WithEvents LblPowerPlay As System.Windows.Forms.Label
    Friend WithEvents LblQPMN As System.Windows.Forms.Label
    Friend WithEvents LblQPP As System.Windows.Forms.Label
    Friend WithEvents PgbPrintPB As System.Windows.Forms.ProgressBar

End Class
