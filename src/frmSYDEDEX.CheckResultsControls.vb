Imports CodeVendor.Controls

Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

#Region "Form objects "

    ''' <summary>
    ''' WithEvents lets any method of frmSYDEDEX with a Handles clause on these fields receive their
    ''' events. Assigning a new control to one of these fields moves those handlers from the old
    ''' control to the new one, so replace controls only through the field.
    ''' </summary>
    Public WithEvents cmbFilter As ComboBox
    ''' <summary>
    ''' Like every field below, CmbPP holds Nothing until a ComboBox is assigned to it, so reading
    ''' its properties before then throws a NullReferenceException.
    ''' </summary>
    Public WithEvents CmbPP As ComboBox
    Public WithEvents PBR As TextBox
    ''' <summary>
    ''' WB1 through WB5 are five distinct TextBox fields, not an indexed collection, so code that
    ''' works on all of them must name each one.
    ''' </summary>
    Public WithEvents WB5 As TextBox
    Public WithEvents WB4 As TextBox
    Public WithEvents WB3 As TextBox
    Public WithEvents WB2 As TextBox
    Public WithEvents WB1 As TextBox
    Public WithEvents T6 As TextBox
    Public WithEvents T5 As TextBox
    Public WithEvents T4 As TextBox
    Public WithEvents T3 As TextBox
    Public WithEvents T2 As TextBox
    Public WithEvents btnCheck_Results_Start As Button
    Public WithEvents btnCheck_Results_Close As Button
    Public WithEvents T1 As TextBox
    ''' <summary>
    ''' The number in _lblNumbers_0 through _lblNumbers_8 is only part of each name: these nine
    ''' Label fields are independent, are declared out of index order, and cannot be looped over
    ''' without listing them.
    ''' </summary>
    Public WithEvents _lblNumbers_8 As Label
    Public WithEvents _Label6_8 As Label
    Public WithEvents RsTotal As Label
    Public WithEvents _lblNumbers_1 As Label
    Public WithEvents _lblNumbers_0 As Label
    Public WithEvents _lblNumbers_7 As Label
    Public WithEvents _lblNumbers_6 As Label
    Public WithEvents _lblNumbers_5 As Label
    Public WithEvents _lblNumbers_4 As Label
    Public WithEvents _lblNumbers_3 As Label
    Public WithEvents _lblNumbers_2 As Label
    ''' <summary>
    ''' _Label6_0 through _Label6_8 are likewise nine separate Label fields spread across this
    ''' region, and _Label8_0 through _Label8_3 add four more.
    ''' </summary>
    Public WithEvents _Label6_7 As Label
    Public WithEvents _Label6_6 As Label
    Public WithEvents _Label6_5 As Label
    Public WithEvents _Label6_4 As Label
    Public WithEvents _Label6_3 As Label
    Public WithEvents lblMatchR As Label
    Public WithEvents lblTotalF As Label
    Public WithEvents Label12 As Label
    Public WithEvents lblPowerPlay As Label
    Public WithEvents lblwpp As Label
    Public WithEvents lblw As Label
    Public WithEvents lblCostPP As Label
    Public WithEvents lblCost As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label9 As Label
    Public WithEvents _Label8_3 As Label
    Public WithEvents _Label8_2 As Label
    Public WithEvents _Label8_1 As Label
    Public WithEvents _Label8_0 As Label
    Public WithEvents Label14 As Label
    Public WithEvents _Label6_2 As Label
    Public WithEvents _Label6_1 As Label
    Public WithEvents _Label6_0 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label16 As Label
    Public WithEvents lblInformation As Label
    Public WithEvents Label18 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label3 As Label
    Public WithEvents picWait As PictureBox
    Public WithEvents Label5 As Label
    ''' <summary>
    ''' Declaring tabMain and tabFilters as TabPage fields does not place them inside tabPBFS; a
    ''' page shows only once it is added to that TabControl's TabPages collection.
    ''' </summary>
    Public WithEvents tabPBFS As TabControl
    Public WithEvents tabMain As TabPage
    Public WithEvents tabFilters As TabPage
    Public WithEvents lblPp As Label
    Public WithEvents btnUpdatePB_Numbers As Button
    Public WithEvents lblWb3 As Label
    Public WithEvents lblPb As Label
    ''' <summary>
    ''' Because these fields are Public, any code holding a reference to the form can read or
    ''' reassign them, not only frmSYDEDEX itself.
    ''' </summary>
    Public WithEvents lblWb5 As Label

#End Region
End Class
