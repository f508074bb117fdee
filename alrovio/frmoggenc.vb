''' <summary>
''' Encodes a chosen audio file to Ogg through an ActiveX encoder control, with a tag and bitrate
''' form. Browse must pick a source file before Encode is enabled. Encode then asks for an output
''' folder, copies the form fields onto the encoder and shows a single reused status form. The
''' encoder's PercentDone events drive that form's progress bar until 100 re-enables encoding;
''' closing this form disposes the status form.
''' </summary>
Public Class frmoggenc
    Inherits System.Windows.Forms.Form
    Private statusForm As New frmencstatus
    Private Sub frmoggenc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        BitrateComboBox.SelectedIndex = 0
        EncodeButton.Enabled = False
        ArtistTextBox.Text = PathUtils.TrackArtist
        AlbumTextBox.Text = PathUtils.TrackAlbum
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        SourceFileDialog.ShowDialog()
        ' Cancelling before any file was ever picked leaves FileName empty, so Encode stays
        ' disabled.
        If SourceFileDialog.FileName = "" Then Exit Sub
        FileLabel.Text = SourceFileDialog.FileName
        TitleTextBox.Text = PathUtils.GetFileBaseName(SourceFileDialog.FileName)
        EncodeButton.Enabled = True
    End Sub

    Private Sub frmoggenc_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles MyBase.Closing
        statusForm.Dispose()
    End Sub

    Private Sub Encoder_PercentDone(ByVal sender As Object, ByVal e As AxOGGENCLib._DOggEncEvents_PercentDoneEvent) _
    Handles Encoder.PercentDone

        statusForm.EncodeProgress.Value = e.nPercent
        statusForm.PercentLabel.Text = e.nPercent & "%"
        ' The status form is hidden and its bar reset rather than closed, so the same instance
        ' serves the next encode.
        If e.nPercent = 100 Then
            EncodeButton.Enabled = True
            statusForm.EncodeProgress.Value = 0
            statusForm.Hide()
        End If
    End Sub

    Private Sub EncodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncodeButton.Click
        If TitleTextBox.Text = "" Then
            MessageBox.Show("Please enter a track title", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim folder As String = PathUtils.SelectOutputDirectory()
            If folder = "" Then Exit Sub
            ' Encode stays disabled until PercentDone reports 100.
            EncodeButton.Enabled = False
            ' A selected item such as 128 becomes the string "128000".
            Encoder.bitrate = BitrateComboBox.SelectedItem & "000"
            Encoder.openfilename = SourceFileDialog.FileName
            Encoder.Title = TitleTextBox.Text
            Encoder.Artist = ArtistTextBox.Text
            Encoder.Album = AlbumTextBox.Text
            ' A track entry that is not a number is left out, as an empty one is.
            If IsNumeric(TrackTextBox.Text) Then
                Encoder.tracknumber = CInt(TrackTextBox.Text)
            End If
            ' The title text is used unchanged as the file name, giving folder\Title.ogg.
            Encoder.savefilename = folder & "\" & TitleTextBox.Text & ".ogg"
            statusForm.Owner = Me
            statusForm.Text = "Encoding " & folder & "\" & TitleTextBox.Text & ".ogg"
            statusForm.Show()
            Encoder.Encode()
        End If
    End Sub

End Class
