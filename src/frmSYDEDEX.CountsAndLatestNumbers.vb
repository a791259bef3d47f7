Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

    Public Property Ft() As Integer
        Get
            Return _ft
        End Get
        Set(ByVal Value As Integer)

            _ft = Value
        End Set
    End Property
    Public Property Sfn() As Integer
        Get
            Return _sfn
        End Get
        Set(ByVal Value As Integer)

            _sfn = Value
        End Set
    End Property

    Sub BtnUpdatePB_Numbers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdatePB_Numbers.Click
        ' Kept so that a running filter's status can be restored after the download, and the
        ' Update tab's text once the numbers are shown.
        Dim PrevStatus As String = Label5.Text
        Dim PrevUpdateStatus As String = Label8.Text
        picWait.Visible = True
        picUpdateWait.Visible = True
        Label5.Text = "(Connecting)"
        Label8.Text = "Please Wait... (Connecting)"
        ' Lets the form repaint the new status before the download call, which runs on this
        ' thread.
        Application.DoEvents()
        Label5.Text = "(Retrieving Numbers)"
        Label8.Text = "Please Wait... (Retrieving Numbers)"
        ' Offline, or with a site unreachable, the Update tab shows the failure in place of its
        ' earlier text, and the rest of the handler still puts the window back as ready.
        Try
            GetMegaMillionsNumbers()
        Catch ex As System.Net.WebException
            PrevUpdateStatus = "Update Failed..." & vbLf & vbLf & ex.Message
        End Try
        Application.DoEvents()
        Label5.Text = "Select Filters To Run... (Ready)"
        picUpdateWait.Visible = False
        Label8.Text = PrevUpdateStatus
        tabPBFS.Enabled = True
        ' Only the finished text or the initial title means no filter run is in progress.
        ' Otherwise the run's wait image stays shown and the status saved before the download is
        ' put back.
        If lblFilterName.Text = "Finished..." OrElse lblFilterName.Text = "Mega Millions Filter System" Then
            picWait.Visible = False
        Else
            picWait.Visible = True
            Label5.Text = PrevStatus
            Application.DoEvents()

        End If

    End Sub

    Sub ResetFilterCounts(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' A run is already in progress, so its counters and labels are left untouched.
        If Label5.Text = "Running Filter..." Then
            Application.DoEvents()
            Exit Sub
        End If
        Label7.Text = "Calculating Combinations"
        Ft = 0
        Fnm = 0
        lblFT.Text = CStr(0)
        lblFNM.Text = CStr(0)
        picWait.Visible = True
        Application.DoEvents()
    End Sub

End Class
