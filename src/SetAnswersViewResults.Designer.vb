<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswersViewResults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnswersViewResults))
        Me.dgvSAVR = New System.Windows.Forms.DataGridView()
        Me.lblWait_SA = New System.Windows.Forms.Label()
        Me.pbWaitSA = New System.Windows.Forms.PictureBox()
        Me.btnSAVRClose = New System.Windows.Forms.Button()
        CType(Me.dgvSAVR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWaitSA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSAVR
        '
        Me.dgvSAVR.AllowUserToAddRows = False
        Me.dgvSAVR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSAVR.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvSAVR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSAVR.Location = New System.Drawing.Point(12, 12)
        Me.dgvSAVR.Name = "dgvSAVR"
        Me.dgvSAVR.RowHeadersWidth = 51
        Me.dgvSAVR.Size = New System.Drawing.Size(1154, 696)
        Me.dgvSAVR.TabIndex = 0
        '
        'lblWait_SA
        '
        Me.lblWait_SA.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait_SA.Location = New System.Drawing.Point(96, 321)
        Me.lblWait_SA.Name = "lblWait_SA"
        Me.lblWait_SA.Size = New System.Drawing.Size(961, 56)
        Me.lblWait_SA.TabIndex = 1
        Me.lblWait_SA.Text = "Please Wait... (Loading Previous Answers)"
        Me.lblWait_SA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWait_SA.Visible = False
        '
        'pbWaitSA
        '
        Me.pbWaitSA.BackColor = System.Drawing.Color.Transparent
        Me.pbWaitSA.Image = CType(resources.GetObject("pbWaitSA.Image"), System.Drawing.Image)
        Me.pbWaitSA.Location = New System.Drawing.Point(917, 333)
        Me.pbWaitSA.Name = "pbWaitSA"
        Me.pbWaitSA.Size = New System.Drawing.Size(35, 33)
        Me.pbWaitSA.TabIndex = 2
        Me.pbWaitSA.TabStop = False
        Me.pbWaitSA.Visible = False
        '
        'btnSAVRClose
        '
        Me.btnSAVRClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAVRClose.Location = New System.Drawing.Point(1053, 725)
        Me.btnSAVRClose.Name = "btnSAVRClose"
        Me.btnSAVRClose.Size = New System.Drawing.Size(113, 42)
        Me.btnSAVRClose.TabIndex = 168
        Me.btnSAVRClose.Text = "Close"
        Me.btnSAVRClose.UseVisualStyleBackColor = True
        '
        'SetAnswersViewResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1178, 779)
        Me.Controls.Add(Me.btnSAVRClose)
        Me.Controls.Add(Me.pbWaitSA)
        Me.Controls.Add(Me.lblWait_SA)
        Me.Controls.Add(Me.dgvSAVR)
        Me.MaximizeBox = False
        Me.Name = "SetAnswersViewResults"
        Me.Text = "Set Answers View Results"
        CType(Me.dgvSAVR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWaitSA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvSAVR As DataGridView
    Friend WithEvents lblWait_SA As Label
    Friend WithEvents pbWaitSA As PictureBox
    Friend WithEvents btnSAVRClose As Button
End Class
