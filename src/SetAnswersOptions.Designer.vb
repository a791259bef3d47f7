<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswersOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnswersOptions))
        Me.lblVTMA = New System.Windows.Forms.Label()
        Me.cmbTMA = New System.Windows.Forms.ComboBox()
        Me.btnViewAllTMA = New System.Windows.Forms.Button()
        Me.btnViewPreviousAnswers = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbVSA = New System.Windows.Forms.ComboBox()
        Me.btnSAOClose = New System.Windows.Forms.Button()
        Me.btnAutoCA = New System.Windows.Forms.Button()
        Me.btnSAStats = New System.Windows.Forms.Button()
        Me.btnSetAnswersPer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblVTMA
        '
        Me.lblVTMA.AutoSize = True
        Me.lblVTMA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVTMA.Location = New System.Drawing.Point(28, 38)
        Me.lblVTMA.Name = "lblVTMA"
        Me.lblVTMA.Size = New System.Drawing.Size(187, 18)
        Me.lblVTMA.TabIndex = 162
        Me.lblVTMA.Text = "View Test Mode Answers:"
        '
        'cmbTMA
        '
        Me.cmbTMA.FormattingEnabled = True
        Me.cmbTMA.Location = New System.Drawing.Point(31, 67)
        Me.cmbTMA.Name = "cmbTMA"
        Me.cmbTMA.Size = New System.Drawing.Size(202, 24)
        Me.cmbTMA.TabIndex = 161
        '
        'btnViewAllTMA
        '
        Me.btnViewAllTMA.AutoSize = True
        Me.btnViewAllTMA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewAllTMA.Location = New System.Drawing.Point(31, 234)
        Me.btnViewAllTMA.Name = "btnViewAllTMA"
        Me.btnViewAllTMA.Size = New System.Drawing.Size(236, 29)
        Me.btnViewAllTMA.TabIndex = 164
        Me.btnViewAllTMA.Text = "View All Test Mode Answers"
        Me.btnViewAllTMA.UseVisualStyleBackColor = True
        '
        'btnViewPreviousAnswers
        '
        Me.btnViewPreviousAnswers.AutoSize = True
        Me.btnViewPreviousAnswers.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewPreviousAnswers.Location = New System.Drawing.Point(31, 181)
        Me.btnViewPreviousAnswers.Name = "btnViewPreviousAnswers"
        Me.btnViewPreviousAnswers.Size = New System.Drawing.Size(256, 29)
        Me.btnViewPreviousAnswers.TabIndex = 163
        Me.btnViewPreviousAnswers.Text = "View All Previous Set Answers"
        Me.btnViewPreviousAnswers.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(361, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 18)
        Me.Label1.TabIndex = 166
        Me.Label1.Text = "View  Previous Set Answers:"
        '
        'cmbVSA
        '
        Me.cmbVSA.FormattingEnabled = True
        Me.cmbVSA.Location = New System.Drawing.Point(364, 67)
        Me.cmbVSA.Name = "cmbVSA"
        Me.cmbVSA.Size = New System.Drawing.Size(202, 24)
        Me.cmbVSA.TabIndex = 165
        '
        'btnSAOClose
        '
        Me.btnSAOClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAOClose.Location = New System.Drawing.Point(633, 371)
        Me.btnSAOClose.Name = "btnSAOClose"
        Me.btnSAOClose.Size = New System.Drawing.Size(113, 42)
        Me.btnSAOClose.TabIndex = 167
        Me.btnSAOClose.Text = "Close"
        Me.btnSAOClose.UseVisualStyleBackColor = True
        '
        'btnAutoCA
        '
        Me.btnAutoCA.AutoSize = True
        Me.btnAutoCA.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoCA.Location = New System.Drawing.Point(31, 378)
        Me.btnAutoCA.Name = "btnAutoCA"
        Me.btnAutoCA.Size = New System.Drawing.Size(236, 29)
        Me.btnAutoCA.TabIndex = 168
        Me.btnAutoCA.Text = "Atuo Calculate Set Answers"
        Me.btnAutoCA.UseVisualStyleBackColor = True
        '
        'btnSAStats
        '
        Me.btnSAStats.AutoSize = True
        Me.btnSAStats.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAStats.Location = New System.Drawing.Point(31, 330)
        Me.btnSAStats.Name = "btnSAStats"
        Me.btnSAStats.Size = New System.Drawing.Size(221, 29)
        Me.btnSAStats.TabIndex = 169
        Me.btnSAStats.Text = "View Set Answers Counts"
        Me.btnSAStats.UseVisualStyleBackColor = True
        '
        'btnSetAnswersPer
        '
        Me.btnSetAnswersPer.AutoSize = True
        Me.btnSetAnswersPer.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAnswersPer.Location = New System.Drawing.Point(31, 284)
        Me.btnSetAnswersPer.Name = "btnSetAnswersPer"
        Me.btnSetAnswersPer.Size = New System.Drawing.Size(262, 29)
        Me.btnSetAnswersPer.TabIndex = 170
        Me.btnSetAnswersPer.Text = "View Set Answers Percentages"
        Me.btnSetAnswersPer.UseVisualStyleBackColor = True
        '
        'SetAnswersOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnSetAnswersPer)
        Me.Controls.Add(Me.btnSAStats)
        Me.Controls.Add(Me.btnAutoCA)
        Me.Controls.Add(Me.btnSAOClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbVSA)
        Me.Controls.Add(Me.btnViewAllTMA)
        Me.Controls.Add(Me.btnViewPreviousAnswers)
        Me.Controls.Add(Me.lblVTMA)
        Me.Controls.Add(Me.cmbTMA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SetAnswersOptions"
        Me.Text = "Set Answers Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVTMA As Label
    Friend WithEvents cmbTMA As ComboBox
    Friend WithEvents btnViewAllTMA As Button
    Friend WithEvents btnViewPreviousAnswers As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbVSA As ComboBox
    Friend WithEvents btnSAOClose As Button
    Friend WithEvents btnAutoCA As Button
    Friend WithEvents btnSAStats As Button
    Friend WithEvents btnSetAnswersPer As Button
End Class
