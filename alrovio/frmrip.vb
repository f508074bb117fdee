' Lists the CD drives in a combo box and shows the selected drive's tracks, with durations, in a
' checked list. It rips each checked track to a WAV file in a folder the user picks. Choosing a
' drive sets the shared lDriveID, which the tray, track-listing and rip calls all use. Ripping
' runs one track at a time. The status form is shown, CdRipper's PercentDone events update it and
' hide it at 100 percent, and the rip loop pumps messages until it is hidden before starting the
' next track. A string abort flag, checked in that event handler, stops the current job.
Partial Public Class frmrip

    ''' <summary>
    ''' A single status form is reused for every track, and its Visible state is what
    ''' RipButton_Click waits on.
    ''' </summary>
    Dim ripstat As frmripstatus = New frmripstatus
    Dim StrOutPath As String
    ''' <summary>
    ''' GetDrives leaves this at the last drive's ID, but selecting index 0 at the end of that
    ''' method replaces it with the first drive's ID.
    ''' </summary>
    Dim lDriveID As Long

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmrip_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetDrives()
    End Sub
    Private Sub GetDrives()
        'Gets drives and appends to combo box list
        '=========================================
        Dim drivecount As Long
        Dim drivename As String
        Dim I As Integer
        DriveComboBox.Items.Clear()
        ' With zero drives the loop does not run and no entry is selected, so lDriveID is not set.
        drivecount = CdRipper.GetDriveCount
        For I = 0 To drivecount - 1
            drivename = ""

            'Get ID
            '======
            lDriveID = CdRipper.GetDriveID(I)

            'Get vendor string
            '=================
            CdRipper.GetVendorID(lDriveID)
            ' Each Get call returns its text through strBuf, so the buffer is read right after the
            ' call and before the next one.
            drivename = CdRipper.strBuf

            'Get product id
            '==============
            CdRipper.GetProductID(lDriveID)
            drivename = drivename & " " & CdRipper.strBuf

            'Get firmware revision
            '=====================
            CdRipper.GetFirmwareRev(lDriveID)
            drivename = drivename & " " & CdRipper.strBuf

            'Append to combo box
            '===================
            DriveComboBox.Items.Add(drivename)
        Next
        If DriveComboBox.Items.Count > 0 Then
            ' After Clear the index is -1, so setting it to 0 raises SelectedIndexChanged, which
            ' sets lDriveID and loads the tracks.
            DriveComboBox.SelectedIndex = 0
        End If

    End Sub
    Private Sub GetCDTracks()
        'Gets track list into listview and
        'displays error if no CD is inserted
        '===================================

        Try
            CdRipper.CDInfo(lDriveID)
            Dim ntracks As Integer
            ntracks = CdRipper.TotalTracks
            ' A zero track count and an exception give the same warning, but the list is still
            ' rebuilt from TotalTracks afterwards.
            If ntracks < 1 Then
                MessageBox.Show("Please insert an Audio CD", "No CD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Please insert an Audio CD", "No CD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        GetTrackNames(CdRipper.TotalTracks)

    End Sub

    Private Sub DriveComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriveComboBox.SelectedIndexChanged
        ' The combo index equals the drive index used when GetDrives built the list.
        lDriveID = CdRipper.GetDriveID(DriveComboBox.SelectedIndex)
        Call GetCDTracks()
    End Sub
    Private Sub GetTrackNames(ByVal trackcount As Integer)

        Dim trackname As String
        Dim I As Integer

        'Add each song to list box
        '=========================================
        TrackListBox.Items.Clear()
        For I = 1 To trackcount
            Dim seconds As Short = CddbControl.GetTrackTime(I)
            ' Single-digit numbers are zero-padded, so track 7 reads "Track 07" and track 12 reads
            ' "Track 12".
            If I < 10 Then
                trackname = "Track 0" & I & "  (" & CddbControl.SecondsToTimeString(seconds) & ")"
            Else
                trackname = "Track " & I & "  (" & CddbControl.SecondsToTimeString(seconds) & ")"
            End If
            TrackListBox.Items.Add(trackname)
        Next

    End Sub
    Private Sub RipTrack(ByVal trackname As String, ByVal row As Integer)
        'Rips a track
        Dim path As String

        ' The list text ends with the duration in parentheses, and TrimTitleSuffix is applied
        ' before the text becomes the file name.
        trackname = PathUtils.TrimTitleSuffix(trackname)
        path = StrOutPath & "\" & trackname & ".wav"
        StatusBar.Text = "Ripping " & trackname
        ripstat.PercentLabel.Text = "0%"
        ripstat.Progress.Minimum = 0
        ripstat.Progress.Maximum = 100
        ripstat.Progress.Value = 0
        ripstat.Text = "Ripping status " & path
        ripstat.Owner = Me
        ripstat.Show()
        ' The row is the zero-based list index and track numbers start at 1, so row 0 rips track
        ' 1.
        CdRipper.RipWave(lDriveID, path, row + 1, 0)

    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        GetCDTracks()

    End Sub
    Private Sub RipButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RipButton.Click
        'Rip
        StrOutPath = PathUtils.SelectOutputDirectory()
        ' An empty result means no folder was chosen, so nothing is ripped.
        If StrOutPath = "" Then Exit Sub
        ' An Abort ends only the rip it was pressed in.
        PathUtils.Aborted = "false"

        'Rip checked tracks to wav files named after the track
        '===========================================
        Dim x As Integer
        Dim trackname As String
        For x = 0 To TrackListBox.Items.Count - 1
            If TrackListBox.GetItemChecked(x) Then
                trackname = TrackListBox.Items(x)
                RipTrack(trackname, x)
                Me.ripstat.Refresh()
                ' Waits here, with DoEvents keeping the window responsive, until PercentDone hides
                ' the status form, so tracks never rip concurrently.
                While ripstat.Visible
                    System.Windows.Forms.Application.DoEvents()
                End While
            End If
        Next
        StatusBar.Text = "Ready"
    End Sub

    Private Sub CdRipper_PercentDone(ByVal sender As Object, ByVal e As AxDGCDRIPSTANDARDLib._DDGCDRipStandardEvents_PercentDoneEvent) Handles CdRipper.PercentDone
        Dim percent As Integer
        percent = CInt(e.nPercent)
        ripstat.Progress.Value = percent
        ripstat.PercentLabel.Text = percent & "%"
        ' The flag is compared as the text "true", and RipButton_Click resets it to "false" before
        ' each rip.
        If PathUtils.Aborted = "true" Then
            CdRipper.AbortJob()
        End If
        If e.nPercent = 100 Then
            ' Hiding the form ends the wait loop in RipButton_Click, which lets the next checked
            ' track start.
            ripstat.Hide()
            ripstat.Progress.Value = 0
        End If
    End Sub

    Private Sub SelectAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllButton.Click
        Dim X As Integer
        For X = 0 To TrackListBox.Items.Count - 1
            TrackListBox.SetItemChecked(X, True)
        Next X

    End Sub

    Private Sub OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        CdRipper.OpenTray(lDriveID)
        ' The list is emptied while the tray is open, and CloseButton reloads it from the disc.
        TrackListBox.Items.Clear()

    End Sub
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        CdRipper.CloseTray(lDriveID)
        GetCDTracks()
    End Sub

    Private Sub ClearAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllButton.Click
        Dim X As Integer
        For X = 0 To TrackListBox.Items.Count - 1
            TrackListBox.SetItemChecked(X, False)
        Next X

    End Sub
End Class
