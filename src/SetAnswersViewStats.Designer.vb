<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswersViewStats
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetAnswersViewStats))
        Me.dgvViewStats = New System.Windows.Forms.DataGridView()
        Me.lblWaitSavs = New System.Windows.Forms.Label()
        Me.btnSASClose = New System.Windows.Forms.Button()
        CType(Me.dgvViewStats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvViewStats
        '
        Me.dgvViewStats.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvViewStats.Location = New System.Drawing.Point(12, 12)
        Me.dgvViewStats.Name = "dgvViewStats"
        Me.dgvViewStats.RowHeadersWidth = 51
        Me.dgvViewStats.RowTemplate.Height = 24
        Me.dgvViewStats.Size = New System.Drawing.Size(776, 426)
        Me.dgvViewStats.TabIndex = 0
        '
        'lblWaitSavs
        '
        Me.lblWaitSavs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitSavs.Location = New System.Drawing.Point(62, 202)
        Me.lblWaitSavs.Name = "lblWaitSavs"
        Me.lblWaitSavs.Size = New System.Drawing.Size(663, 40)
        Me.lblWaitSavs.TabIndex = 1
        Me.lblWaitSavs.Text = "Please Wait..."
        Me.lblWaitSavs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWaitSavs.Visible = False
        '
        'btnSASClose
        '
        Me.btnSASClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSASClose.Location = New System.Drawing.Point(675, 449)
        Me.btnSASClose.Name = "btnSASClose"
        Me.btnSASClose.Size = New System.Drawing.Size(113, 42)
        Me.btnSASClose.TabIndex = 168
        Me.btnSASClose.Text = "Close"
        Me.btnSASClose.UseVisualStyleBackColor = True
        '
        'SetAnswersViewStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 503)
        Me.Controls.Add(Me.btnSASClose)
        Me.Controls.Add(Me.lblWaitSavs)
        Me.Controls.Add(Me.dgvViewStats)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SetAnswersViewStats"
        Me.Text = "Set Answers Stats"
        CType(Me.dgvViewStats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvViewStats As DataGridView
    Friend WithEvents lblWaitSavs As Label
    Friend WithEvents btnSASClose As Button
End Class
