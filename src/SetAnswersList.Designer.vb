<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswersList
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
        Me.dgvSetAL = New System.Windows.Forms.DataGridView()
        Me.btnSALClose = New System.Windows.Forms.Button()
        CType(Me.dgvSetAL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSetAL
        '
        Me.dgvSetAL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSetAL.Location = New System.Drawing.Point(12, 12)
        Me.dgvSetAL.Name = "dgvSetAL"
        Me.dgvSetAL.RowHeadersWidth = 51
        Me.dgvSetAL.Size = New System.Drawing.Size(857, 677)
        Me.dgvSetAL.TabIndex = 0
        '
        'btnSALClose
        '
        Me.btnSALClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSALClose.Location = New System.Drawing.Point(756, 711)
        Me.btnSALClose.Name = "btnSALClose"
        Me.btnSALClose.Size = New System.Drawing.Size(113, 42)
        Me.btnSALClose.TabIndex = 1
        Me.btnSALClose.Text = "Close"
        Me.btnSALClose.UseVisualStyleBackColor = True
        '
        'SetAnswersList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(881, 765)
        Me.Controls.Add(Me.btnSALClose)
        Me.Controls.Add(Me.dgvSetAL)
        Me.Name = "SetAnswersList"
        Me.Text = "Set Answers List"
        CType(Me.dgvSetAL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvSetAL As DataGridView
    Friend WithEvents btnSALClose As Button
End Class
