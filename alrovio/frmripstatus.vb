Partial Public Class frmripstatus
    Inherits System.Windows.Forms.Form

    Private Sub AbortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbortButton.Click
        ' The click only sets this flag and does not stop any work itself.
        PathUtils.Aborted = "true"
    End Sub
    Private Sub frmripstatus_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hiding instead of closing keeps the form instance alive.
        Me.Hide()
    End Sub
    Private Sub frmripstatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
