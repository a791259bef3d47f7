Imports System.Data.OleDb
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field here is declared WithEvents, so any method whose Handles clause names one of them
    ''' is attached or detached automatically whenever that field is assigned, and Friend lets other
    ''' code in the same assembly reach these controls.
    ''' </summary>
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents picUpdateWait As System.Windows.Forms.PictureBox
    Friend WithEvents picBackRight As System.Windows.Forms.PictureBox
    Friend WithEvents picBackLeft As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Button to btnSAO moves any Handles-bound handlers onto that new instance.
    ''' </summary>
    Friend WithEvents btnSAO As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label

End Class
