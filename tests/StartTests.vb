Public Class StartTests

    ''' <summary>
    ''' The program's main form loads through FrmSYDEDEX_Load with the shipped Database folder and no
    ''' internet connection, and ends ready with its pages enabled.
    ''' </summary>
    <Fact>
    Public Sub MainFormLoadsToReadyOffline()
        Ui.Run(Sub()
                   ' A new window, as the program makes at its start; other tests may have shown the last one.
                   EvriDor.My.MyProject.Forms.frmSYDEDEX = Nothing
                   Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                   f.Show()
                   Assert.Equal("Ready...", f.lblInformation.Text)
                   Assert.True(f.tabPBFS.Enabled)
               End Sub)
    End Sub

End Class
