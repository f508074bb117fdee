Public Class frmnormalise

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private statusForm As New frmencstatus
    ''' <summary>
    ''' Path beside the executable, named anew by each Normalise so that a file left by a run that
    ''' never finished is neither in the way nor deleted. When saving over the source, the source is
    ''' moved here and the PercentDone handler deletes it.
    ''' </summary>
    Dim temp As String = Application.StartupPath & "\ac.tmp"

    Private Sub frmnormalise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LevelTrack.Minimum = 0
        LevelTrack.Maximum = 200
        ' 100 matches the initial "100%" label text.
        LevelTrack.Value = 100
        NormaliseButton.Enabled = False
        statusForm.Text = "Normalise WAV File"
    End Sub

    Private Sub LevelTrack_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelTrack.Scroll
        PercentLabel.Text = LevelTrack.Value & "%"
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        OpenDialog.ShowDialog()
        If OpenDialog.FileName = "" Then
            Exit Sub
        Else
            FilePathLabel.Text = OpenDialog.FileName
        End If
        NormaliseButton.Enabled = True
    End Sub


    'CMD NORMALISE------------------------------------
    Public Sub cmdnormalise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormaliseButton.Click
        Dim level As Integer
        level = LevelTrack.Value
        If SaveDialog.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        Else
            If SaveDialog.FileName = "" Then
                Exit Sub
            End If
        End If

        statusForm.Owner = Me
        statusForm.Show()
        temp = Application.StartupPath & "\ac" & Guid.NewGuid().ToString("N") & ".tmp"
        If OpenDialog.FileName = SaveDialog.FileName Then
            'Have to do something complicted because NORM will not
            'override a file with the same name
            System.IO.File.Move(OpenDialog.FileName, temp)
            Normaliser.Normalize(temp, SaveDialog.FileName, level)
        Else
            Normaliser.Normalize(FilePathLabel.Text, SaveDialog.FileName, level)
        End If
    End Sub

    Private Sub Normaliser_PercentDone(ByVal sender As Object, ByVal e As AxDGPNORMLib._DDGPNormEvents_PercentDoneEvent) Handles Normaliser.PercentDone
        Dim percent As Int32
        percent = CInt(e.nPercent)
        statusForm.EncodeProgress.Value = percent
        statusForm.PercentLabel.Text = percent & "%"
        ' Cleanup runs only when the control reports exactly 100. The bar is reset so the next run
        ' starts from zero.
        If e.nPercent = 100 Then
            statusForm.Hide()
            statusForm.EncodeProgress.Value = 0
            ' In the overwrite case this deletes the moved original, so only the normalised output
            ' remains.
            If System.IO.File.Exists(temp) Then
                System.IO.File.Delete(temp)
            End If
        End If
    End Sub


End Class
