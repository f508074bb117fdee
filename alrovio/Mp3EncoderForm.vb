Imports System.Text.RegularExpressions

Public Class Mp3EncoderForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'This (ugly) form will encode to mp3 the currently selected WAV file.

    Private Sub Mp3EncoderForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BitrateComboBox.SelectedIndex = 0
        Me.EncodeButton.Enabled = False
        'Determine Artist, Album, Year
        Me.ArtistTextBox.Text = PathUtils.TrackArtist
        Me.AlbumTextBox.Text = PathUtils.TrackAlbum
        Me.YearTextBox.Text = PathUtils.TrackYear
        Me.GenreComboBox.SelectedIndex = 0
        If PathUtils.TrackGenre <> "" Then
            Me.GenreComboBox.SelectedItem = PathUtils.TrackGenre
        End If
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Me.SourceFileDialog.ShowDialog()
        ' If the dialog is cancelled before any file was picked, FileName is empty, and Encode
        ' stays disabled.
        If Me.SourceFileDialog.FileName = "" Then Exit Sub
        Me.FileLabel.Text = Me.SourceFileDialog.FileName
        'Determine track title
        Me.TitleTextBox.Text = PathUtils.GetFileBaseName(Me.SourceFileDialog.FileName)
        Me.EncodeButton.Enabled = True
    End Sub

    Private Sub EncodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncodeButton.Click
        Dim strOptions, strOutput As String
        Dim strProgPath As String = Application.StartupPath & "\lame.exe"
        'Validate that we know what to call the track
        If Me.TitleTextBox.Text = "" Then
            MessageBox.Show("Please enter a track title", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'Determine output path
        strOutput = PathUtils.SelectOutputDirectory()
        If strOutput = "" Then Exit Sub
        Me.EncodeButton.Enabled = False
        'Build encode string
        strOptions = "-h -b " & Me.BitrateComboBox.SelectedItem & " -p --tt " & Chr(34) & EscapeArgument(Me.TitleTextBox.Text) & Chr(34) & " --tl " & Chr(34) & EscapeArgument(Me.AlbumTextBox.Text) & Chr(34)
        Dim myProcess As System.Diagnostics.Process
        strOptions = strOptions & "  --ta " & Chr(34) & EscapeArgument(Me.ArtistTextBox.Text) & Chr(34) & " --ty " & Chr(34) & EscapeArgument(Me.YearTextBox.Text) & Chr(34) & " --tn " & Chr(34) & EscapeArgument(Me.TrackTextBox.Text) & Chr(34)
        strOptions = strOptions & " --tg " & Chr(34) & EscapeArgument(Me.GenreComboBox.SelectedItem) & Chr(34) & " " & Chr(34) & Me.SourceFileDialog.FileName & Chr(34) & " " & Chr(34) & strOutput & "\" & EscapeArgument(Me.TitleTextBox.Text) & ".mp3" & Chr(34)
        myProcess = System.Diagnostics.Process.Start(strProgPath, strOptions)
        ' This blocks the form until the encoder exits, so the button is only re-enabled after the
        ' MP3 is written.
        myProcess.WaitForExit()
        myProcess.Close()
        Me.EncodeButton.Enabled = True
    End Sub

    'Escapes a value so that it stays a single quoted command line argument.
    Private Shared Function EscapeArgument(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Dim text As String = value.ToString()
        ' Doubles any backslashes before a double quote and escapes the quote, so a\"b becomes
        ' a\\\"b and the quote stays inside the argument.
        text = Regex.Replace(text, "(\\*)""", "$1$1\""")
        ' Trailing backslashes are doubled so they do not escape the closing quote the caller
        ' adds. For example x\ becomes x\\.
        Return Regex.Replace(text, "(\\+)$", "$1$1")
    End Function

End Class
