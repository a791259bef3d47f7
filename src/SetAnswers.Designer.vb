<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetAnswers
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
        Me.lblSAF1 = New System.Windows.Forms.Label()
        Me.sAF1 = New System.Windows.Forms.TextBox()
        Me.sAF1b = New System.Windows.Forms.TextBox()
        Me.lblSAF2 = New System.Windows.Forms.Label()
        Me.sAF2 = New System.Windows.Forms.TextBox()
        Me.sAF2b = New System.Windows.Forms.TextBox()
        Me.lblSAF3 = New System.Windows.Forms.Label()
        Me.sAF3 = New System.Windows.Forms.TextBox()
        Me.sAF3b = New System.Windows.Forms.TextBox()
        Me.lblSAF4 = New System.Windows.Forms.Label()
        Me.sAF4 = New System.Windows.Forms.TextBox()
        Me.sAF4b = New System.Windows.Forms.TextBox()
        Me.lblSAF5 = New System.Windows.Forms.Label()
        Me.sAF5 = New System.Windows.Forms.TextBox()
        Me.sAF5b = New System.Windows.Forms.TextBox()
        Me.lblSAF6 = New System.Windows.Forms.Label()
        Me.sAF6 = New System.Windows.Forms.TextBox()
        Me.sAF6b = New System.Windows.Forms.TextBox()
        Me.lblSAF7 = New System.Windows.Forms.Label()
        Me.sAF7 = New System.Windows.Forms.TextBox()
        Me.sAF7b = New System.Windows.Forms.TextBox()
        Me.lblSAF8 = New System.Windows.Forms.Label()
        Me.sAF8 = New System.Windows.Forms.TextBox()
        Me.sAF8b = New System.Windows.Forms.TextBox()
        Me.lblSAF9 = New System.Windows.Forms.Label()
        Me.sAF9 = New System.Windows.Forms.TextBox()
        Me.sAF9b = New System.Windows.Forms.TextBox()
        Me.lblSAF10 = New System.Windows.Forms.Label()
        Me.sAF10 = New System.Windows.Forms.TextBox()
        Me.sAF10b = New System.Windows.Forms.TextBox()
        Me.lblSAF11 = New System.Windows.Forms.Label()
        Me.sAF11 = New System.Windows.Forms.TextBox()
        Me.sAF11b = New System.Windows.Forms.TextBox()
        Me.lblSAF12 = New System.Windows.Forms.Label()
        Me.sAF12 = New System.Windows.Forms.TextBox()
        Me.sAF12b = New System.Windows.Forms.TextBox()
        Me.lblSAF13 = New System.Windows.Forms.Label()
        Me.sAF13 = New System.Windows.Forms.TextBox()
        Me.sAF13b = New System.Windows.Forms.TextBox()
        Me.lblSAF14 = New System.Windows.Forms.Label()
        Me.sAF14 = New System.Windows.Forms.TextBox()
        Me.sAF14b = New System.Windows.Forms.TextBox()
        Me.lblSAF15 = New System.Windows.Forms.Label()
        Me.sAF15 = New System.Windows.Forms.TextBox()
        Me.sAF15b = New System.Windows.Forms.TextBox()
        Me.lblSAF16 = New System.Windows.Forms.Label()
        Me.sAF16 = New System.Windows.Forms.TextBox()
        Me.sAF16b = New System.Windows.Forms.TextBox()
        Me.lblSAF17 = New System.Windows.Forms.Label()
        Me.sAF17 = New System.Windows.Forms.TextBox()
        Me.sAF17b = New System.Windows.Forms.TextBox()
        Me.lblSAF18 = New System.Windows.Forms.Label()
        Me.sAF18 = New System.Windows.Forms.TextBox()
        Me.sAF18b = New System.Windows.Forms.TextBox()
        Me.lblSAF19 = New System.Windows.Forms.Label()
        Me.sAF19 = New System.Windows.Forms.TextBox()
        Me.sAF19b = New System.Windows.Forms.TextBox()
        Me.lblSAF20 = New System.Windows.Forms.Label()
        Me.sAF20 = New System.Windows.Forms.TextBox()
        Me.sAF20b = New System.Windows.Forms.TextBox()
        Me.lblSAF21 = New System.Windows.Forms.Label()
        Me.sAF21 = New System.Windows.Forms.TextBox()
        Me.sAF21b = New System.Windows.Forms.TextBox()
        Me.lblSAF22 = New System.Windows.Forms.Label()
        Me.sAF22 = New System.Windows.Forms.TextBox()
        Me.sAF22b = New System.Windows.Forms.TextBox()
        Me.lblSAF23 = New System.Windows.Forms.Label()
        Me.sAF23 = New System.Windows.Forms.TextBox()
        Me.sAF23b = New System.Windows.Forms.TextBox()
        Me.lblSAF24 = New System.Windows.Forms.Label()
        Me.sAF24 = New System.Windows.Forms.TextBox()
        Me.sAF24b = New System.Windows.Forms.TextBox()
        Me.lblSAF25 = New System.Windows.Forms.Label()
        Me.sAF25 = New System.Windows.Forms.TextBox()
        Me.sAF25b = New System.Windows.Forms.TextBox()
        Me.lblSAF26 = New System.Windows.Forms.Label()
        Me.sAF26 = New System.Windows.Forms.TextBox()
        Me.sAF26b = New System.Windows.Forms.TextBox()
        Me.lblSAF27 = New System.Windows.Forms.Label()
        Me.sAF27 = New System.Windows.Forms.TextBox()
        Me.sAF27b = New System.Windows.Forms.TextBox()
        Me.lblSAF28 = New System.Windows.Forms.Label()
        Me.sAF28 = New System.Windows.Forms.TextBox()
        Me.sAF28b = New System.Windows.Forms.TextBox()
        Me.lblSAF29 = New System.Windows.Forms.Label()
        Me.sAF29 = New System.Windows.Forms.TextBox()
        Me.sAF29b = New System.Windows.Forms.TextBox()
        Me.lblLowest = New System.Windows.Forms.Label()
        Me.lblHighest = New System.Windows.Forms.Label()
        Me.btnSAClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLowest
        '
        Me.lblLowest.Location = New System.Drawing.Point(290, 9)
        Me.lblLowest.Name = "lblLowest"
        Me.lblLowest.Size = New System.Drawing.Size(60, 20)
        Me.lblLowest.TabIndex = 0
        Me.lblLowest.Text = "Lowest"
        '
        'lblHighest
        '
        Me.lblHighest.Location = New System.Drawing.Point(356, 9)
        Me.lblHighest.Name = "lblHighest"
        Me.lblHighest.Size = New System.Drawing.Size(60, 20)
        Me.lblHighest.TabIndex = 1
        Me.lblHighest.Text = "Highest"
        '
        'lblSAF1
        '
        Me.lblSAF1.Location = New System.Drawing.Point(12, 35)
        Me.lblSAF1.Name = "lblSAF1"
        Me.lblSAF1.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF1.TabIndex = 2
        Me.lblSAF1.Text = "1. Pattern Match"
        '
        'sAF1
        '
        Me.sAF1.Location = New System.Drawing.Point(290, 32)
        Me.sAF1.Name = "sAF1"
        Me.sAF1.Size = New System.Drawing.Size(60, 22)
        Me.sAF1.TabIndex = 3
        Me.sAF1.Text = "0"
        '
        'sAF1b
        '
        Me.sAF1b.Location = New System.Drawing.Point(356, 32)
        Me.sAF1b.Name = "sAF1b"
        Me.sAF1b.Size = New System.Drawing.Size(60, 22)
        Me.sAF1b.TabIndex = 4
        Me.sAF1b.Text = "1"
        '
        'lblSAF2
        '
        Me.lblSAF2.Location = New System.Drawing.Point(12, 61)
        Me.lblSAF2.Name = "lblSAF2"
        Me.lblSAF2.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF2.TabIndex = 5
        Me.lblSAF2.Text = "2. Reversed Numbers"
        '
        'sAF2
        '
        Me.sAF2.Location = New System.Drawing.Point(290, 58)
        Me.sAF2.Name = "sAF2"
        Me.sAF2.Size = New System.Drawing.Size(60, 22)
        Me.sAF2.TabIndex = 6
        Me.sAF2.Text = "0"
        '
        'sAF2b
        '
        Me.sAF2b.Location = New System.Drawing.Point(356, 58)
        Me.sAF2b.Name = "sAF2b"
        Me.sAF2b.Size = New System.Drawing.Size(60, 22)
        Me.sAF2b.TabIndex = 7
        Me.sAF2b.Text = "34"
        '
        'lblSAF3
        '
        Me.lblSAF3.Location = New System.Drawing.Point(12, 87)
        Me.lblSAF3.Name = "lblSAF3"
        Me.lblSAF3.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF3.TabIndex = 8
        Me.lblSAF3.Text = "3. Criss Cross"
        '
        'sAF3
        '
        Me.sAF3.Location = New System.Drawing.Point(290, 84)
        Me.sAF3.Name = "sAF3"
        Me.sAF3.Size = New System.Drawing.Size(60, 22)
        Me.sAF3.TabIndex = 9
        Me.sAF3.Text = "0"
        '
        'sAF3b
        '
        Me.sAF3b.Location = New System.Drawing.Point(356, 84)
        Me.sAF3b.Name = "sAF3b"
        Me.sAF3b.Size = New System.Drawing.Size(60, 22)
        Me.sAF3b.TabIndex = 10
        Me.sAF3b.Text = "22"
        '
        'lblSAF4
        '
        Me.lblSAF4.Location = New System.Drawing.Point(12, 113)
        Me.lblSAF4.Name = "lblSAF4"
        Me.lblSAF4.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF4.TabIndex = 11
        Me.lblSAF4.Text = "4. Leap Frog"
        '
        'sAF4
        '
        Me.sAF4.Location = New System.Drawing.Point(290, 110)
        Me.sAF4.Name = "sAF4"
        Me.sAF4.Size = New System.Drawing.Size(60, 22)
        Me.sAF4.TabIndex = 12
        Me.sAF4.Text = "0"
        '
        'sAF4b
        '
        Me.sAF4b.Location = New System.Drawing.Point(356, 110)
        Me.sAF4b.Name = "sAF4b"
        Me.sAF4b.Size = New System.Drawing.Size(60, 22)
        Me.sAF4b.TabIndex = 13
        Me.sAF4b.Text = "12"
        '
        'lblSAF5
        '
        Me.lblSAF5.Location = New System.Drawing.Point(12, 139)
        Me.lblSAF5.Name = "lblSAF5"
        Me.lblSAF5.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF5.TabIndex = 14
        Me.lblSAF5.Text = "5. Sum or Difference"
        '
        'sAF5
        '
        Me.sAF5.Location = New System.Drawing.Point(290, 136)
        Me.sAF5.Name = "sAF5"
        Me.sAF5.Size = New System.Drawing.Size(60, 22)
        Me.sAF5.TabIndex = 15
        Me.sAF5.Text = "0"
        '
        'sAF5b
        '
        Me.sAF5b.Location = New System.Drawing.Point(356, 136)
        Me.sAF5b.Name = "sAF5b"
        Me.sAF5b.Size = New System.Drawing.Size(60, 22)
        Me.sAF5b.TabIndex = 16
        Me.sAF5b.Text = "35"
        '
        'lblSAF6
        '
        Me.lblSAF6.Location = New System.Drawing.Point(12, 165)
        Me.lblSAF6.Name = "lblSAF6"
        Me.lblSAF6.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF6.TabIndex = 17
        Me.lblSAF6.Text = "6. Same Numbers From Last Drawings"
        '
        'sAF6
        '
        Me.sAF6.Location = New System.Drawing.Point(290, 162)
        Me.sAF6.Name = "sAF6"
        Me.sAF6.Size = New System.Drawing.Size(60, 22)
        Me.sAF6.TabIndex = 18
        Me.sAF6.Text = "0"
        '
        'sAF6b
        '
        Me.sAF6b.Location = New System.Drawing.Point(356, 162)
        Me.sAF6b.Name = "sAF6b"
        Me.sAF6b.Size = New System.Drawing.Size(60, 22)
        Me.sAF6b.TabIndex = 19
        Me.sAF6b.Text = "100"
        '
        'lblSAF7
        '
        Me.lblSAF7.Location = New System.Drawing.Point(12, 191)
        Me.lblSAF7.Name = "lblSAF7"
        Me.lblSAF7.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF7.TabIndex = 20
        Me.lblSAF7.Text = "7. Last Number / Digit"
        '
        'sAF7
        '
        Me.sAF7.Location = New System.Drawing.Point(290, 188)
        Me.sAF7.Name = "sAF7"
        Me.sAF7.Size = New System.Drawing.Size(60, 22)
        Me.sAF7.TabIndex = 21
        Me.sAF7.Text = "0"
        '
        'sAF7b
        '
        Me.sAF7b.Location = New System.Drawing.Point(356, 188)
        Me.sAF7b.Name = "sAF7b"
        Me.sAF7b.Size = New System.Drawing.Size(60, 22)
        Me.sAF7b.TabIndex = 22
        Me.sAF7b.Text = "41"
        '
        'lblSAF8
        '
        Me.lblSAF8.Location = New System.Drawing.Point(12, 217)
        Me.lblSAF8.Name = "lblSAF8"
        Me.lblSAF8.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF8.TabIndex = 23
        Me.lblSAF8.Text = "8. Last Drawing Powerball Number"
        '
        'sAF8
        '
        Me.sAF8.Location = New System.Drawing.Point(290, 214)
        Me.sAF8.Name = "sAF8"
        Me.sAF8.Size = New System.Drawing.Size(60, 22)
        Me.sAF8.TabIndex = 24
        Me.sAF8.Text = "0"
        '
        'sAF8b
        '
        Me.sAF8b.Location = New System.Drawing.Point(356, 214)
        Me.sAF8b.Name = "sAF8b"
        Me.sAF8b.Size = New System.Drawing.Size(60, 22)
        Me.sAF8b.TabIndex = 25
        Me.sAF8b.Text = "13"
        '
        'lblSAF9
        '
        Me.lblSAF9.Location = New System.Drawing.Point(12, 243)
        Me.lblSAF9.Name = "lblSAF9"
        Me.lblSAF9.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF9.TabIndex = 26
        Me.lblSAF9.Text = "9. Single Number"
        '
        'sAF9
        '
        Me.sAF9.Location = New System.Drawing.Point(290, 240)
        Me.sAF9.Name = "sAF9"
        Me.sAF9.Size = New System.Drawing.Size(60, 22)
        Me.sAF9.TabIndex = 27
        Me.sAF9.Text = "0"
        '
        'sAF9b
        '
        Me.sAF9b.Location = New System.Drawing.Point(356, 240)
        Me.sAF9b.Name = "sAF9b"
        Me.sAF9b.Size = New System.Drawing.Size(60, 22)
        Me.sAF9b.TabIndex = 28
        Me.sAF9b.Text = "129"
        '
        'lblSAF10
        '
        Me.lblSAF10.Location = New System.Drawing.Point(12, 269)
        Me.lblSAF10.Name = "lblSAF10"
        Me.lblSAF10.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF10.TabIndex = 29
        Me.lblSAF10.Text = "10. Numbers Add / Subtract From Last Drawings"
        '
        'sAF10
        '
        Me.sAF10.Location = New System.Drawing.Point(290, 266)
        Me.sAF10.Name = "sAF10"
        Me.sAF10.Size = New System.Drawing.Size(60, 22)
        Me.sAF10.TabIndex = 30
        Me.sAF10.Text = "0"
        '
        'sAF10b
        '
        Me.sAF10b.Location = New System.Drawing.Point(356, 266)
        Me.sAF10b.Name = "sAF10b"
        Me.sAF10b.Size = New System.Drawing.Size(60, 22)
        Me.sAF10b.TabIndex = 31
        Me.sAF10b.Text = "32"
        '
        'lblSAF11
        '
        Me.lblSAF11.Location = New System.Drawing.Point(12, 295)
        Me.lblSAF11.Name = "lblSAF11"
        Me.lblSAF11.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF11.TabIndex = 32
        Me.lblSAF11.Text = "11. First Filter"
        '
        'sAF11
        '
        Me.sAF11.Location = New System.Drawing.Point(290, 292)
        Me.sAF11.Name = "sAF11"
        Me.sAF11.Size = New System.Drawing.Size(60, 22)
        Me.sAF11.TabIndex = 33
        Me.sAF11.Text = "0"
        '
        'sAF11b
        '
        Me.sAF11b.Location = New System.Drawing.Point(356, 292)
        Me.sAF11b.Name = "sAF11b"
        Me.sAF11b.Size = New System.Drawing.Size(60, 22)
        Me.sAF11b.TabIndex = 34
        Me.sAF11b.Text = "17"
        '
        'lblSAF12
        '
        Me.lblSAF12.Location = New System.Drawing.Point(12, 321)
        Me.lblSAF12.Name = "lblSAF12"
        Me.lblSAF12.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF12.TabIndex = 35
        Me.lblSAF12.Text = "12. Consecutive Numbers"
        '
        'sAF12
        '
        Me.sAF12.Location = New System.Drawing.Point(290, 318)
        Me.sAF12.Name = "sAF12"
        Me.sAF12.Size = New System.Drawing.Size(60, 22)
        Me.sAF12.TabIndex = 36
        Me.sAF12.Text = "0"
        '
        'sAF12b
        '
        Me.sAF12b.Location = New System.Drawing.Point(356, 318)
        Me.sAF12b.Name = "sAF12b"
        Me.sAF12b.Size = New System.Drawing.Size(60, 22)
        Me.sAF12b.TabIndex = 37
        Me.sAF12b.Text = "7"
        '
        'lblSAF13
        '
        Me.lblSAF13.Location = New System.Drawing.Point(12, 347)
        Me.lblSAF13.Name = "lblSAF13"
        Me.lblSAF13.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF13.TabIndex = 38
        Me.lblSAF13.Text = "13. Last And 10"
        '
        'sAF13
        '
        Me.sAF13.Location = New System.Drawing.Point(290, 344)
        Me.sAF13.Name = "sAF13"
        Me.sAF13.Size = New System.Drawing.Size(60, 22)
        Me.sAF13.TabIndex = 39
        Me.sAF13.Text = "0"
        '
        'sAF13b
        '
        Me.sAF13b.Location = New System.Drawing.Point(356, 344)
        Me.sAF13b.Name = "sAF13b"
        Me.sAF13b.Size = New System.Drawing.Size(60, 22)
        Me.sAF13b.TabIndex = 40
        Me.sAF13b.Text = "17"
        '
        'lblSAF14
        '
        Me.lblSAF14.Location = New System.Drawing.Point(12, 373)
        Me.lblSAF14.Name = "lblSAF14"
        Me.lblSAF14.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF14.TabIndex = 41
        Me.lblSAF14.Text = "14. Prime Number Test"
        '
        'sAF14
        '
        Me.sAF14.Location = New System.Drawing.Point(290, 370)
        Me.sAF14.Name = "sAF14"
        Me.sAF14.Size = New System.Drawing.Size(60, 22)
        Me.sAF14.TabIndex = 42
        Me.sAF14.Text = "0"
        '
        'sAF14b
        '
        Me.sAF14b.Location = New System.Drawing.Point(356, 370)
        Me.sAF14b.Name = "sAF14b"
        Me.sAF14b.Size = New System.Drawing.Size(60, 22)
        Me.sAF14b.TabIndex = 43
        Me.sAF14b.Text = "1"
        '
        'lblSAF15
        '
        Me.lblSAF15.Location = New System.Drawing.Point(12, 399)
        Me.lblSAF15.Name = "lblSAF15"
        Me.lblSAF15.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF15.TabIndex = 44
        Me.lblSAF15.Text = "15. Sum Of Line"
        '
        'sAF15
        '
        Me.sAF15.Location = New System.Drawing.Point(290, 396)
        Me.sAF15.Name = "sAF15"
        Me.sAF15.Size = New System.Drawing.Size(60, 22)
        Me.sAF15.TabIndex = 45
        Me.sAF15.Text = "0"
        '
        'sAF15b
        '
        Me.sAF15b.Location = New System.Drawing.Point(356, 396)
        Me.sAF15b.Name = "sAF15b"
        Me.sAF15b.Size = New System.Drawing.Size(60, 22)
        Me.sAF15b.TabIndex = 46
        Me.sAF15b.Text = "3"
        '
        'lblSAF16
        '
        Me.lblSAF16.Location = New System.Drawing.Point(12, 425)
        Me.lblSAF16.Name = "lblSAF16"
        Me.lblSAF16.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF16.TabIndex = 47
        Me.lblSAF16.Text = "16. Double Digits"
        '
        'sAF16
        '
        Me.sAF16.Location = New System.Drawing.Point(290, 422)
        Me.sAF16.Name = "sAF16"
        Me.sAF16.Size = New System.Drawing.Size(60, 22)
        Me.sAF16.TabIndex = 48
        Me.sAF16.Text = "0"
        '
        'sAF16b
        '
        Me.sAF16b.Location = New System.Drawing.Point(356, 422)
        Me.sAF16b.Name = "sAF16b"
        Me.sAF16b.Size = New System.Drawing.Size(60, 22)
        Me.sAF16b.TabIndex = 49
        Me.sAF16b.Text = "2"
        '
        'lblSAF17
        '
        Me.lblSAF17.Location = New System.Drawing.Point(12, 451)
        Me.lblSAF17.Name = "lblSAF17"
        Me.lblSAF17.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF17.TabIndex = 50
        Me.lblSAF17.Text = "17. High Low"
        '
        'sAF17
        '
        Me.sAF17.Location = New System.Drawing.Point(290, 448)
        Me.sAF17.Name = "sAF17"
        Me.sAF17.Size = New System.Drawing.Size(60, 22)
        Me.sAF17.TabIndex = 51
        Me.sAF17.Text = "0"
        '
        'sAF17b
        '
        Me.sAF17b.Location = New System.Drawing.Point(356, 448)
        Me.sAF17b.Name = "sAF17b"
        Me.sAF17b.Size = New System.Drawing.Size(60, 22)
        Me.sAF17b.TabIndex = 52
        Me.sAF17b.Text = "5"
        '
        'lblSAF18
        '
        Me.lblSAF18.Location = New System.Drawing.Point(12, 477)
        Me.lblSAF18.Name = "lblSAF18"
        Me.lblSAF18.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF18.TabIndex = 53
        Me.lblSAF18.Text = "18. ODD / Even"
        '
        'sAF18
        '
        Me.sAF18.Location = New System.Drawing.Point(290, 474)
        Me.sAF18.Name = "sAF18"
        Me.sAF18.Size = New System.Drawing.Size(60, 22)
        Me.sAF18.TabIndex = 54
        Me.sAF18.Text = "0"
        '
        'sAF18b
        '
        Me.sAF18b.Location = New System.Drawing.Point(356, 474)
        Me.sAF18b.Name = "sAF18b"
        Me.sAF18b.Size = New System.Drawing.Size(60, 22)
        Me.sAF18b.TabIndex = 55
        Me.sAF18b.Text = "1"
        '
        'lblSAF19
        '
        Me.lblSAF19.Location = New System.Drawing.Point(12, 503)
        Me.lblSAF19.Name = "lblSAF19"
        Me.lblSAF19.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF19.TabIndex = 56
        Me.lblSAF19.Text = "19. Multiple"
        '
        'sAF19
        '
        Me.sAF19.Location = New System.Drawing.Point(290, 500)
        Me.sAF19.Name = "sAF19"
        Me.sAF19.Size = New System.Drawing.Size(60, 22)
        Me.sAF19.TabIndex = 57
        Me.sAF19.Text = "0"
        '
        'sAF19b
        '
        Me.sAF19b.Location = New System.Drawing.Point(356, 500)
        Me.sAF19b.Name = "sAF19b"
        Me.sAF19b.Size = New System.Drawing.Size(60, 22)
        Me.sAF19b.TabIndex = 58
        Me.sAF19b.Text = "29"
        '
        'lblSAF20
        '
        Me.lblSAF20.Location = New System.Drawing.Point(12, 529)
        Me.lblSAF20.Name = "lblSAF20"
        Me.lblSAF20.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF20.TabIndex = 59
        Me.lblSAF20.Text = "20. Add / Subtract from each other"
        '
        'sAF20
        '
        Me.sAF20.Location = New System.Drawing.Point(290, 526)
        Me.sAF20.Name = "sAF20"
        Me.sAF20.Size = New System.Drawing.Size(60, 22)
        Me.sAF20.TabIndex = 60
        Me.sAF20.Text = "0"
        '
        'sAF20b
        '
        Me.sAF20b.Location = New System.Drawing.Point(356, 526)
        Me.sAF20b.Name = "sAF20b"
        Me.sAF20b.Size = New System.Drawing.Size(60, 22)
        Me.sAF20b.TabIndex = 61
        Me.sAF20b.Text = "12"
        '
        'lblSAF21
        '
        Me.lblSAF21.Location = New System.Drawing.Point(12, 555)
        Me.lblSAF21.Name = "lblSAF21"
        Me.lblSAF21.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF21.TabIndex = 62
        Me.lblSAF21.Text = "21. Divide / Remainder"
        '
        'sAF21
        '
        Me.sAF21.Location = New System.Drawing.Point(290, 552)
        Me.sAF21.Name = "sAF21"
        Me.sAF21.Size = New System.Drawing.Size(60, 22)
        Me.sAF21.TabIndex = 63
        Me.sAF21.Text = "0"
        '
        'sAF21b
        '
        Me.sAF21b.Location = New System.Drawing.Point(356, 552)
        Me.sAF21b.Name = "sAF21b"
        Me.sAF21b.Size = New System.Drawing.Size(60, 22)
        Me.sAF21b.TabIndex = 64
        Me.sAF21b.Text = "324"
        '
        'lblSAF22
        '
        Me.lblSAF22.Location = New System.Drawing.Point(12, 581)
        Me.lblSAF22.Name = "lblSAF22"
        Me.lblSAF22.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF22.TabIndex = 65
        Me.lblSAF22.Text = "22. Half or Double"
        '
        'sAF22
        '
        Me.sAF22.Location = New System.Drawing.Point(290, 578)
        Me.sAF22.Name = "sAF22"
        Me.sAF22.Size = New System.Drawing.Size(60, 22)
        Me.sAF22.TabIndex = 66
        Me.sAF22.Text = "0"
        '
        'sAF22b
        '
        Me.sAF22b.Location = New System.Drawing.Point(356, 578)
        Me.sAF22b.Name = "sAF22b"
        Me.sAF22b.Size = New System.Drawing.Size(60, 22)
        Me.sAF22b.TabIndex = 67
        Me.sAF22b.Text = "42"
        '
        'lblSAF23
        '
        Me.lblSAF23.Location = New System.Drawing.Point(12, 607)
        Me.lblSAF23.Name = "lblSAF23"
        Me.lblSAF23.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF23.TabIndex = 68
        Me.lblSAF23.Text = "23. Frontwards / Backwards"
        '
        'sAF23
        '
        Me.sAF23.Location = New System.Drawing.Point(290, 604)
        Me.sAF23.Name = "sAF23"
        Me.sAF23.Size = New System.Drawing.Size(60, 22)
        Me.sAF23.TabIndex = 69
        Me.sAF23.Text = "0"
        '
        'sAF23b
        '
        Me.sAF23b.Location = New System.Drawing.Point(356, 604)
        Me.sAF23b.Name = "sAF23b"
        Me.sAF23b.Size = New System.Drawing.Size(60, 22)
        Me.sAF23b.TabIndex = 70
        Me.sAF23b.Text = "24"
        '
        'lblSAF24
        '
        Me.lblSAF24.Location = New System.Drawing.Point(12, 633)
        Me.lblSAF24.Name = "lblSAF24"
        Me.lblSAF24.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF24.TabIndex = 71
        Me.lblSAF24.Text = "24. Fibonacci Filter"
        '
        'sAF24
        '
        Me.sAF24.Location = New System.Drawing.Point(290, 630)
        Me.sAF24.Name = "sAF24"
        Me.sAF24.Size = New System.Drawing.Size(60, 22)
        Me.sAF24.TabIndex = 72
        Me.sAF24.Text = "0"
        '
        'sAF24b
        '
        Me.sAF24b.Location = New System.Drawing.Point(356, 630)
        Me.sAF24b.Name = "sAF24b"
        Me.sAF24b.Size = New System.Drawing.Size(60, 22)
        Me.sAF24b.TabIndex = 73
        Me.sAF24b.Text = "3"
        '
        'lblSAF25
        '
        Me.lblSAF25.Location = New System.Drawing.Point(12, 659)
        Me.lblSAF25.Name = "lblSAF25"
        Me.lblSAF25.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF25.TabIndex = 74
        Me.lblSAF25.Text = "25. Hot / Cold Filter"
        '
        'sAF25
        '
        Me.sAF25.Location = New System.Drawing.Point(290, 656)
        Me.sAF25.Name = "sAF25"
        Me.sAF25.Size = New System.Drawing.Size(60, 22)
        Me.sAF25.TabIndex = 75
        Me.sAF25.Text = "0"
        '
        'sAF25b
        '
        Me.sAF25b.Location = New System.Drawing.Point(356, 656)
        Me.sAF25b.Name = "sAF25b"
        Me.sAF25b.Size = New System.Drawing.Size(60, 22)
        Me.sAF25b.TabIndex = 76
        Me.sAF25b.Text = "3"
        '
        'lblSAF26
        '
        Me.lblSAF26.Location = New System.Drawing.Point(12, 685)
        Me.lblSAF26.Name = "lblSAF26"
        Me.lblSAF26.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF26.TabIndex = 77
        Me.lblSAF26.Text = "26. Set Numbers Filter"
        '
        'sAF26
        '
        Me.sAF26.Location = New System.Drawing.Point(290, 682)
        Me.sAF26.Name = "sAF26"
        Me.sAF26.Size = New System.Drawing.Size(60, 22)
        Me.sAF26.TabIndex = 78
        Me.sAF26.Text = "0"
        '
        'sAF26b
        '
        Me.sAF26b.Location = New System.Drawing.Point(356, 682)
        Me.sAF26b.Name = "sAF26b"
        Me.sAF26b.Size = New System.Drawing.Size(60, 22)
        Me.sAF26b.TabIndex = 79
        Me.sAF26b.Text = "7"
        '
        'lblSAF27
        '
        Me.lblSAF27.Location = New System.Drawing.Point(12, 711)
        Me.lblSAF27.Name = "lblSAF27"
        Me.lblSAF27.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF27.TabIndex = 80
        Me.lblSAF27.Text = "27. Least Common Numbers Filter"
        '
        'sAF27
        '
        Me.sAF27.Location = New System.Drawing.Point(290, 708)
        Me.sAF27.Name = "sAF27"
        Me.sAF27.Size = New System.Drawing.Size(60, 22)
        Me.sAF27.TabIndex = 81
        Me.sAF27.Text = "0"
        '
        'sAF27b
        '
        Me.sAF27b.Location = New System.Drawing.Point(356, 708)
        Me.sAF27b.Name = "sAF27b"
        Me.sAF27b.Size = New System.Drawing.Size(60, 22)
        Me.sAF27b.TabIndex = 82
        Me.sAF27b.Text = "2"
        '
        'lblSAF28
        '
        Me.lblSAF28.Location = New System.Drawing.Point(12, 737)
        Me.lblSAF28.Name = "lblSAF28"
        Me.lblSAF28.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF28.TabIndex = 83
        Me.lblSAF28.Text = "28. Sorted Numbers"
        '
        'sAF28
        '
        Me.sAF28.Location = New System.Drawing.Point(290, 734)
        Me.sAF28.Name = "sAF28"
        Me.sAF28.Size = New System.Drawing.Size(60, 22)
        Me.sAF28.TabIndex = 84
        Me.sAF28.Text = "0"
        '
        'sAF28b
        '
        Me.sAF28b.Location = New System.Drawing.Point(356, 734)
        Me.sAF28b.Name = "sAF28b"
        Me.sAF28b.Size = New System.Drawing.Size(60, 22)
        Me.sAF28b.TabIndex = 85
        Me.sAF28b.Text = "232"
        '
        'lblSAF29
        '
        Me.lblSAF29.Location = New System.Drawing.Point(12, 763)
        Me.lblSAF29.Name = "lblSAF29"
        Me.lblSAF29.Size = New System.Drawing.Size(272, 20)
        Me.lblSAF29.TabIndex = 86
        Me.lblSAF29.Text = "29. Compare with Previous Drawings"
        '
        'sAF29
        '
        Me.sAF29.Location = New System.Drawing.Point(290, 760)
        Me.sAF29.Name = "sAF29"
        Me.sAF29.Size = New System.Drawing.Size(60, 22)
        Me.sAF29.TabIndex = 87
        Me.sAF29.Text = "0"
        '
        'sAF29b
        '
        Me.sAF29b.Location = New System.Drawing.Point(356, 760)
        Me.sAF29b.Name = "sAF29b"
        Me.sAF29b.Size = New System.Drawing.Size(60, 22)
        Me.sAF29b.TabIndex = 88
        Me.sAF29b.Text = "28"
        '
        'btnSAClose
        '
        Me.btnSAClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSAClose.Location = New System.Drawing.Point(303, 794)
        Me.btnSAClose.Name = "btnSAClose"
        Me.btnSAClose.Size = New System.Drawing.Size(113, 42)
        Me.btnSAClose.TabIndex = 89
        Me.btnSAClose.Text = "Close"
        Me.btnSAClose.UseVisualStyleBackColor = True
        '
        'SetAnswers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 848)
        Me.Controls.Add(Me.btnSAClose)
        Me.Controls.Add(Me.sAF29b)
        Me.Controls.Add(Me.sAF29)
        Me.Controls.Add(Me.lblSAF29)
        Me.Controls.Add(Me.sAF28b)
        Me.Controls.Add(Me.sAF28)
        Me.Controls.Add(Me.lblSAF28)
        Me.Controls.Add(Me.sAF27b)
        Me.Controls.Add(Me.sAF27)
        Me.Controls.Add(Me.lblSAF27)
        Me.Controls.Add(Me.sAF26b)
        Me.Controls.Add(Me.sAF26)
        Me.Controls.Add(Me.lblSAF26)
        Me.Controls.Add(Me.sAF25b)
        Me.Controls.Add(Me.sAF25)
        Me.Controls.Add(Me.lblSAF25)
        Me.Controls.Add(Me.sAF24b)
        Me.Controls.Add(Me.sAF24)
        Me.Controls.Add(Me.lblSAF24)
        Me.Controls.Add(Me.sAF23b)
        Me.Controls.Add(Me.sAF23)
        Me.Controls.Add(Me.lblSAF23)
        Me.Controls.Add(Me.sAF22b)
        Me.Controls.Add(Me.sAF22)
        Me.Controls.Add(Me.lblSAF22)
        Me.Controls.Add(Me.sAF21b)
        Me.Controls.Add(Me.sAF21)
        Me.Controls.Add(Me.lblSAF21)
        Me.Controls.Add(Me.sAF20b)
        Me.Controls.Add(Me.sAF20)
        Me.Controls.Add(Me.lblSAF20)
        Me.Controls.Add(Me.sAF19b)
        Me.Controls.Add(Me.sAF19)
        Me.Controls.Add(Me.lblSAF19)
        Me.Controls.Add(Me.sAF18b)
        Me.Controls.Add(Me.sAF18)
        Me.Controls.Add(Me.lblSAF18)
        Me.Controls.Add(Me.sAF17b)
        Me.Controls.Add(Me.sAF17)
        Me.Controls.Add(Me.lblSAF17)
        Me.Controls.Add(Me.sAF16b)
        Me.Controls.Add(Me.sAF16)
        Me.Controls.Add(Me.lblSAF16)
        Me.Controls.Add(Me.sAF15b)
        Me.Controls.Add(Me.sAF15)
        Me.Controls.Add(Me.lblSAF15)
        Me.Controls.Add(Me.sAF14b)
        Me.Controls.Add(Me.sAF14)
        Me.Controls.Add(Me.lblSAF14)
        Me.Controls.Add(Me.sAF13b)
        Me.Controls.Add(Me.sAF13)
        Me.Controls.Add(Me.lblSAF13)
        Me.Controls.Add(Me.sAF12b)
        Me.Controls.Add(Me.sAF12)
        Me.Controls.Add(Me.lblSAF12)
        Me.Controls.Add(Me.sAF11b)
        Me.Controls.Add(Me.sAF11)
        Me.Controls.Add(Me.lblSAF11)
        Me.Controls.Add(Me.sAF10b)
        Me.Controls.Add(Me.sAF10)
        Me.Controls.Add(Me.lblSAF10)
        Me.Controls.Add(Me.sAF9b)
        Me.Controls.Add(Me.sAF9)
        Me.Controls.Add(Me.lblSAF9)
        Me.Controls.Add(Me.sAF8b)
        Me.Controls.Add(Me.sAF8)
        Me.Controls.Add(Me.lblSAF8)
        Me.Controls.Add(Me.sAF7b)
        Me.Controls.Add(Me.sAF7)
        Me.Controls.Add(Me.lblSAF7)
        Me.Controls.Add(Me.sAF6b)
        Me.Controls.Add(Me.sAF6)
        Me.Controls.Add(Me.lblSAF6)
        Me.Controls.Add(Me.sAF5b)
        Me.Controls.Add(Me.sAF5)
        Me.Controls.Add(Me.lblSAF5)
        Me.Controls.Add(Me.sAF4b)
        Me.Controls.Add(Me.sAF4)
        Me.Controls.Add(Me.lblSAF4)
        Me.Controls.Add(Me.sAF3b)
        Me.Controls.Add(Me.sAF3)
        Me.Controls.Add(Me.lblSAF3)
        Me.Controls.Add(Me.sAF2b)
        Me.Controls.Add(Me.sAF2)
        Me.Controls.Add(Me.lblSAF2)
        Me.Controls.Add(Me.sAF1b)
        Me.Controls.Add(Me.sAF1)
        Me.Controls.Add(Me.lblSAF1)
        Me.Controls.Add(Me.lblHighest)
        Me.Controls.Add(Me.lblLowest)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SetAnswers"
        Me.Text = "Set Answers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSAF1 As Label
    Friend WithEvents sAF1 As TextBox
    Friend WithEvents sAF1b As TextBox
    Friend WithEvents lblSAF2 As Label
    Friend WithEvents sAF2 As TextBox
    Friend WithEvents sAF2b As TextBox
    Friend WithEvents lblSAF3 As Label
    Friend WithEvents sAF3 As TextBox
    Friend WithEvents sAF3b As TextBox
    Friend WithEvents lblSAF4 As Label
    Friend WithEvents sAF4 As TextBox
    Friend WithEvents sAF4b As TextBox
    Friend WithEvents lblSAF5 As Label
    Friend WithEvents sAF5 As TextBox
    Friend WithEvents sAF5b As TextBox
    Friend WithEvents lblSAF6 As Label
    Friend WithEvents sAF6 As TextBox
    Friend WithEvents sAF6b As TextBox
    Friend WithEvents lblSAF7 As Label
    Friend WithEvents sAF7 As TextBox
    Friend WithEvents sAF7b As TextBox
    Friend WithEvents lblSAF8 As Label
    Friend WithEvents sAF8 As TextBox
    Friend WithEvents sAF8b As TextBox
    Friend WithEvents lblSAF9 As Label
    Friend WithEvents sAF9 As TextBox
    Friend WithEvents sAF9b As TextBox
    Friend WithEvents lblSAF10 As Label
    Friend WithEvents sAF10 As TextBox
    Friend WithEvents sAF10b As TextBox
    Friend WithEvents lblSAF11 As Label
    Friend WithEvents sAF11 As TextBox
    Friend WithEvents sAF11b As TextBox
    Friend WithEvents lblSAF12 As Label
    Friend WithEvents sAF12 As TextBox
    Friend WithEvents sAF12b As TextBox
    Friend WithEvents lblSAF13 As Label
    Friend WithEvents sAF13 As TextBox
    Friend WithEvents sAF13b As TextBox
    Friend WithEvents lblSAF14 As Label
    Friend WithEvents sAF14 As TextBox
    Friend WithEvents sAF14b As TextBox
    Friend WithEvents lblSAF15 As Label
    Friend WithEvents sAF15 As TextBox
    Friend WithEvents sAF15b As TextBox
    Friend WithEvents lblSAF16 As Label
    Friend WithEvents sAF16 As TextBox
    Friend WithEvents sAF16b As TextBox
    Friend WithEvents lblSAF17 As Label
    Friend WithEvents sAF17 As TextBox
    Friend WithEvents sAF17b As TextBox
    Friend WithEvents lblSAF18 As Label
    Friend WithEvents sAF18 As TextBox
    Friend WithEvents sAF18b As TextBox
    Friend WithEvents lblSAF19 As Label
    Friend WithEvents sAF19 As TextBox
    Friend WithEvents sAF19b As TextBox
    Friend WithEvents lblSAF20 As Label
    Friend WithEvents sAF20 As TextBox
    Friend WithEvents sAF20b As TextBox
    Friend WithEvents lblSAF21 As Label
    Friend WithEvents sAF21 As TextBox
    Friend WithEvents sAF21b As TextBox
    Friend WithEvents lblSAF22 As Label
    Friend WithEvents sAF22 As TextBox
    Friend WithEvents sAF22b As TextBox
    Friend WithEvents lblSAF23 As Label
    Friend WithEvents sAF23 As TextBox
    Friend WithEvents sAF23b As TextBox
    Friend WithEvents lblSAF24 As Label
    Friend WithEvents sAF24 As TextBox
    Friend WithEvents sAF24b As TextBox
    Friend WithEvents lblSAF25 As Label
    Friend WithEvents sAF25 As TextBox
    Friend WithEvents sAF25b As TextBox
    Friend WithEvents lblSAF26 As Label
    Friend WithEvents sAF26 As TextBox
    Friend WithEvents sAF26b As TextBox
    Friend WithEvents lblSAF27 As Label
    Friend WithEvents sAF27 As TextBox
    Friend WithEvents sAF27b As TextBox
    Friend WithEvents lblSAF28 As Label
    Friend WithEvents sAF28 As TextBox
    Friend WithEvents sAF28b As TextBox
    Friend WithEvents lblSAF29 As Label
    Friend WithEvents sAF29 As TextBox
    Friend WithEvents sAF29b As TextBox
    Friend WithEvents lblLowest As Label
    Friend WithEvents lblHighest As Label
    Friend WithEvents btnSAClose As Button
End Class
