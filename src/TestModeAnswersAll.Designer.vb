<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestModeAnswersAll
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(TestModeAnswersAll))
        Me.dgvTMAA = New DataGridView()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.btnTMAAClose = New Button()
        CType(Me.dgvTMAA, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTMAA
        '
        Me.dgvTMAA.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTMAA.Location = New Point(12, 12)
        Me.dgvTMAA.Name = "dgvTMAA"
        Me.dgvTMAA.RowHeadersWidth = 51
        Me.dgvTMAA.RowTemplate.Height = 24
        Me.dgvTMAA.Size = New Size(1235, 679)
        Me.dgvTMAA.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnTMAAClose
        '
        Me.btnTMAAClose.Font = New Font("Arial", 10.2!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnTMAAClose.Location = New Point(1134, 697)
        Me.btnTMAAClose.Name = "btnTMAAClose"
        Me.btnTMAAClose.Size = New Size(113, 42)
        Me.btnTMAAClose.TabIndex = 168
        Me.btnTMAAClose.Text = "Close"
        Me.btnTMAAClose.UseVisualStyleBackColor = True
        '
        'TestModeAnswersAll
        '
        Me.AutoScaleDimensions = New SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New Size(1259, 745)
        Me.Controls.Add(Me.btnTMAAClose)
        Me.Controls.Add(Me.dgvTMAA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.Name = "TestModeAnswersAll"
        Me.Text = "Test Mode Answers All"
        CType(Me.dgvTMAA, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvTMAA As DataGridView
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents btnTMAAClose As Button
End Class
