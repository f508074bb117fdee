' Lets the user choose an input file, one of four compression levels and an output folder, then
' passes them to Encoder.Compress to write a .ape file named after the input. The combo handler
' keeps compressionlevel up to date for the encode click. Progress arrives through PercentDone
' events and is shown on a single reused status form. At 100 percent, that handler hides the
' status form and re-enables encoding.
Option Strict On

Partial Public Class frmmonkenc

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call

   End Sub

   Private compressionlevel As Integer
   ''' <summary>
   ''' Created once with the form and hidden rather than closed after each job, so it can be shown
   ''' again.
   ''' </summary>
   Dim statusForm As frmencstatus = New frmencstatus

   Private Sub frmmonkenc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Setting the index here raises SelectedIndexChanged, so compressionlevel starts at 1000
      ' rather than 0.
      CompressionCombo.SelectedIndex = 0
      ' Encoding stays blocked until a file has been chosen.
      EncodeButton.Enabled = False
   End Sub

   Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
      Call OpenFile.ShowDialog()
      ' An empty name leaves the label and button unchanged.
      If OpenFile.FileName = "" Then
         Exit Sub
      End If
      FileLabel.Text = OpenFile.FileName
      EncodeButton.Enabled = True
   End Sub

   Private Sub CompressionCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompressionCombo.SelectedIndexChanged
      ' Index 2 gives 3000; any index outside 0 to 3 keeps the previous level.
      If CompressionCombo.SelectedIndex() = 0 Then
         compressionlevel = 1000
      End If

      If CompressionCombo.SelectedIndex() = 1 Then
         compressionlevel = 2000
      End If

      If CompressionCombo.SelectedIndex() = 2 Then
         compressionlevel = 3000
      End If

      If CompressionCombo.SelectedIndex() = 3 Then
         compressionlevel = 4000
      End If
   End Sub

   Private Sub EncodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncodeButton.Click
      Dim folder As String = CStr(PathUtils.SelectOutputDirectory())
      ' An empty result means no folder was chosen, so nothing starts.
      If folder = "" Then Exit Sub
      ' Disabled to stop a second Compress while one runs.
      EncodeButton.Enabled = False
      statusForm.Owner = Me
      statusForm.Show()
      ' The job ends in Encoder_PercentDone at 100.
      Encoder.Compress(OpenFile.FileName, folder & "\" & CStr(PathUtils.GetFileBaseName(OpenFile.FileName)) & ".ape", compressionlevel)
   End Sub

   ''' <summary>
   ''' TimeLeft events are received and ignored.
   ''' </summary>
   Private Sub Encoder_TimeLeft(ByVal sender As System.Object, ByVal e As AxMAENCLib._DMAEncEvents_TimeLeftEvent) Handles Encoder.TimeLeft

   End Sub

   Private Sub Encoder_PercentDone(ByVal sender As System.Object, ByVal e As AxMAENCLib._DMAEncEvents_PercentDoneEvent) Handles Encoder.PercentDone
      ' The rounded value feeds both the bar and the label, so 42 shows "42%".
      Dim intpercent As Integer = CInt(e.nPercent)
      statusForm.EncodeProgress.Value = intpercent
      statusForm.PercentLabel.Text = CStr(intpercent) & "%"
      ' The job counts as finished only at exactly 100. The bar is reset so the next job starts
      ' empty.
      If e.nPercent = 100 Then
         statusForm.EncodeProgress.Value = 0
         statusForm.Hide()
         EncodeButton.Enabled = True
      End If
   End Sub
End Class
