' Windows Forms form whose constructor builds its controls through InitializeComponent and whose
' Dispose releases the designer component container before the base form, alongside private
' integer and string fields that start at 0 or 1.
Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#End Region

    Private ReadOnly _dt As Integer = 0
    Private ReadOnly _nextDrawingDate As String = 1

    Private _ft As Integer = 0
    Private _sfn As Integer = 0

    Private _checkFilterCount As Integer = 1
    Private _drawMonth As String = 1
    Private _drawDay As String = 1
    Private _drawYear As String = 1
    Private _ddp As Integer = 0
    Private _filterFile As String = 1
    Private _grandTotal As String = 1
    Private _matchKeepOld As Integer = 0
    Private _noMatchKeepOld As Integer = 0

End Class
