''' <summary>
''' Fills lstLog from StatusLog on each load, clearing old entries first so they don't repeat.
''' </summary>
Public Class frmLog
    Private Sub frmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lstLog.Items.Clear()
        lstLog.Items.AddRange(StatusLog)
    End Sub
End Class
