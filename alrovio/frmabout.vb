''' <summary>
''' Shows the about box: clicking the picture closes and disposes it, and each link hands an address
''' to the shell, which opens it in the default browser or mail client.
''' </summary>
Public Class frmabout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub picabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutPicture.Click
        Me.Dispose()
    End Sub

    Private Sub lblweblink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebLink.LinkClicked
        Process.Start("http://www.almenia.example")
    End Sub

    Private Sub lblemaillink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailLink.LinkClicked
        ' The subject is in the mailto query, so the mail client opens a new message with it
        ' filled in.
        Process.Start("mailto:software@almenia.example?subject=Audio Cobolt")
    End Sub

    Private Sub lblfreedb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FreedbLabel.Click
        Process.Start("http://www.freedb.org")
    End Sub

End Class
