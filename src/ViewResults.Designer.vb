<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ViewResults
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgvView_Results = New System.Windows.Forms.DataGridView()
        Me.WB1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WB5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Winnings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PowerPlay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvView_Results, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvView_Results
        '
        Me.DgvView_Results.AllowUserToAddRows = False
        Me.DgvView_Results.AllowUserToDeleteRows = False
        Me.DgvView_Results.AllowUserToResizeColumns = False
        Me.DgvView_Results.AllowUserToResizeRows = False
        Me.DgvView_Results.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvView_Results.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvView_Results.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvView_Results.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WB1, Me.WB2, Me.WB3, Me.WB4, Me.WB5, Me.PB, Me.Winnings, Me.PowerPlay})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = "00"
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvView_Results.DefaultCellStyle = DataGridViewCellStyle1
        Me.DgvView_Results.Location = New System.Drawing.Point(11, 11)
        Me.DgvView_Results.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DgvView_Results.Name = "DgvView_Results"
        Me.DgvView_Results.RowTemplate.Height = 24
        Me.DgvView_Results.Size = New System.Drawing.Size(528, 459)
        Me.DgvView_Results.TabIndex = 0
        '
        'WB1
        '
        Me.WB1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB1.HeaderText = "WB1"
        Me.WB1.Name = "WB1"
        Me.WB1.Width = 56
        '
        'WB2
        '
        Me.WB2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB2.HeaderText = "WB2"
        Me.WB2.Name = "WB2"
        Me.WB2.Width = 56
        '
        'WB3
        '
        Me.WB3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB3.HeaderText = "WB3"
        Me.WB3.Name = "WB3"
        Me.WB3.Width = 56
        '
        'WB4
        '
        Me.WB4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB4.HeaderText = "WB4"
        Me.WB4.Name = "WB4"
        Me.WB4.Width = 56
        '
        'WB5
        '
        Me.WB5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.WB5.HeaderText = "WB5"
        Me.WB5.Name = "WB5"
        Me.WB5.Width = 56
        '
        'PB
        '
        Me.PB.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PB.HeaderText = "PB"
        Me.PB.Name = "PB"
        Me.PB.Width = 46
        '
        'Winnings
        '
        Me.Winnings.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Winnings.HeaderText = "Winnings"
        Me.Winnings.Name = "Winnings"
        Me.Winnings.Width = 76
        '
        'PowerPlay
        '
        Me.PowerPlay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PowerPlay.HeaderText = "PowerPlay"
        Me.PowerPlay.Name = "PowerPlay"
        Me.PowerPlay.Width = 82
        '
        'ViewResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 483)
        Me.Controls.Add(Me.DgvView_Results)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "ViewResults"
        Me.Text = "ViewResults"
        CType(Me.DgvView_Results, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DgvView_Results As DataGridView
    Friend WithEvents WB1 As DataGridViewTextBoxColumn
    Friend WithEvents WB2 As DataGridViewTextBoxColumn
    Friend WithEvents WB3 As DataGridViewTextBoxColumn
    Friend WithEvents WB4 As DataGridViewTextBoxColumn
    Friend WithEvents WB5 As DataGridViewTextBoxColumn
    Friend WithEvents PB As DataGridViewTextBoxColumn
    Friend WithEvents Winnings As DataGridViewTextBoxColumn
    Friend WithEvents PowerPlay As DataGridViewTextBoxColumn
End Class
