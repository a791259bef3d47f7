<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetAveragesAnswers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGetAveragesAnswers))
        Me.dgvGetAverageAnswer = New System.Windows.Forms.DataGridView()
        Me.btnGAAClose = New System.Windows.Forms.Button()
        CType(Me.dgvGetAverageAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGetAverageAnswer
        '
        Me.dgvGetAverageAnswer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGetAverageAnswer.Location = New System.Drawing.Point(12, 12)
        Me.dgvGetAverageAnswer.Name = "dgvGetAverageAnswer"
        Me.dgvGetAverageAnswer.RowHeadersWidth = 51
        Me.dgvGetAverageAnswer.Size = New System.Drawing.Size(776, 426)
        Me.dgvGetAverageAnswer.TabIndex = 0
        '
        'btnGAAClose
        '
        Me.btnGAAClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGAAClose.Location = New System.Drawing.Point(675, 453)
        Me.btnGAAClose.Name = "btnGAAClose"
        Me.btnGAAClose.Size = New System.Drawing.Size(113, 42)
        Me.btnGAAClose.TabIndex = 168
        Me.btnGAAClose.Text = "Close"
        Me.btnGAAClose.UseVisualStyleBackColor = True
        '
        'frmGetAveragesAnswers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 507)
        Me.Controls.Add(Me.btnGAAClose)
        Me.Controls.Add(Me.dgvGetAverageAnswer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGetAveragesAnswers"
        Me.Text = "Averages Answers"
        CType(Me.dgvGetAverageAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvGetAverageAnswer As DataGridView
    Friend WithEvents btnGAAClose As Button
End Class
