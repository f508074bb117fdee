Imports System.IO

''' <summary>
''' The Audio Ripper window as the Ripping menu opens it, on a disc of two WAV files: the stand-in
''' drive reads its disc from the folder named by STANDIN_DISC.
''' </summary>
Public Class RippingTests

    ''' <summary>
    ''' Each test instance gets its own disc folder.
    ''' </summary>
    Private ReadOnly disc As String = Person.NewFolder()

    Public Sub New()
        ' Track 01 lasts 2 s at half scale and Track 02 lasts 3.5 s at a quarter, so the list
        ' shows 0:02 and 0:03.
        Person.WriteWav(Path.Combine(disc, "a.wav"), 2, 0.5)
        Person.WriteWav(Path.Combine(disc, "b.wav"), 3.5, 0.25)
        ' The environment variable is process-wide, and the tests run one at a time, so setting it
        ' here governs the whole test.
        Environment.SetEnvironmentVariable("STANDIN_DISC", disc)
    End Sub

    ''' <summary>
    ''' Single fails if the menu opened no ripper or more than one.
    ''' </summary>
    Private Shared Function OpenRipper(main As alrovio.MainForm) As alrovio.frmrip
        main.Show()
        main.RippingMenuItem.PerformClick()
        Return main.MdiChildren.OfType(Of alrovio.frmrip)().Single()
    End Function

    ''' <summary>
    ''' Joins any list's items with "|" so a whole list compares as one string.
    ''' </summary>
    Private Shared Function Items(list As IEnumerable) As String
        Return String.Join("|", list.Cast(Of Object)())
    End Function

    <Fact>
    Public Sub ListsTheDriveAndTheTracksOfItsDisc()
        Person.OnUiThread(
            Sub()
                Using main As New alrovio.MainForm
                    Dim ripper = OpenRipper(main)
                    Assert.Equal("STANDIN Virtual CD-ROM 1.0", Items(ripper.DriveComboBox.Items))
                    Assert.Equal("Track 01  (0:02)|Track 02  (0:03)", Items(ripper.TrackListBox.Items))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub WarnsWithoutDiscAndWhileTheTrayIsOpen()
        Person.OnUiThread(
            Sub()
                ' A folder that does not exist makes the drive report no disc when the ripper
                ' opens.
                Environment.SetEnvironmentVariable("STANDIN_DISC", Path.Combine(disc, "none"))
                Using main As New alrovio.MainForm, person As New Person(Person.Press("OK"), Person.Press("OK"))
                    Dim ripper = OpenRipper(main)
                    Assert.Equal("", Items(ripper.TrackListBox.Items))
                    Environment.SetEnvironmentVariable("STANDIN_DISC", disc)
                    ripper.RefreshButton.PerformClick()
                    Assert.Equal(2, ripper.TrackListBox.Items.Count)
                    ' Open ejects the tray, which must empty the list; Refresh must not list the
                    ' disc again until Close.
                    ripper.OpenButton.PerformClick()
                    Assert.Equal(0, ripper.TrackListBox.Items.Count)
                    ripper.RefreshButton.PerformClick()
                    Assert.Equal(0, ripper.TrackListBox.Items.Count)
                    ripper.CloseButton.PerformClick()
                    Assert.Equal(2, ripper.TrackListBox.Items.Count)
                    ' Exactly two "No CD" warnings are expected across all these steps.
                    Assert.Equal({"No CD: OK", "No CD: OK"}, person.Windows)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllAndClearAllTickEveryTrack()
        Person.OnUiThread(
            Sub()
                Using main As New alrovio.MainForm
                    Dim ripper = OpenRipper(main)
                    ripper.SelectAllButton.PerformClick()
                    Assert.Equal(2, ripper.TrackListBox.CheckedItems.Count)
                    ripper.ClearAllButton.PerformClick()
                    Assert.Equal(0, ripper.TrackListBox.CheckedItems.Count)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub RipWritesEachTickedTrackIntoTheChosenFolder()
        Person.OnUiThread(
            Sub()
                Dim folder = Person.NewFolder()
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFolder(folder))
                    Dim ripper = OpenRipper(main)
                    ripper.SelectAllButton.PerformClick()
                    ripper.RipButton.PerformClick()
                    ' RipButton returns only after writing, so files can be compared at once; each
                    ' must match its source byte for byte.
                    Assert.Equal(File.ReadAllBytes(Path.Combine(disc, "a.wav")), File.ReadAllBytes(Path.Combine(folder, "Track 01.wav")))
                    Assert.Equal(File.ReadAllBytes(Path.Combine(disc, "b.wav")), File.ReadAllBytes(Path.Combine(folder, "Track 02.wav")))
                    Assert.Equal("Ready", ripper.StatusBar.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AbortStopsTheRipAndTheNextRipIsWhole()
        Person.OnUiThread(
            Sub()
                Dim folder = Person.NewFolder()
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFolder(folder), Person.ChooseFolder(folder))
                    Dim ripper = OpenRipper(main)
                    ripper.SelectAllButton.PerformClick()
                    ' The first progress event presses Abort on the owned status window, so the
                    ' rip stops early.
                    Dim pressAbort As AxDGCDRIPSTANDARDLib._DDGCDRipStandardEvents_PercentDoneEventHandler =
                        Sub() ripper.OwnedForms.OfType(Of alrovio.frmripstatus)().Single().AbortButton.PerformClick()
                    AddHandler ripper.CdRipper.PercentDone, pressAbort
                    ripper.RipButton.PerformClick()
                    RemoveHandler ripper.CdRipper.PercentDone, pressAbort
                    For Each track In {"a.wav|Track 01.wav", "b.wav|Track 02.wav"}
                        Dim names = track.Split("|"c)
                        ' Both tracks must exist and be shorter than their source, so the abort
                        ' cut the whole job and not just one track.
                        Assert.InRange(New FileInfo(Path.Combine(folder, names(1))).Length, 0, New FileInfo(Path.Combine(disc, names(0))).Length - 1)
                    Next
                    ' The handler is removed, so this second rip runs to the end and must write
                    ' Track 02 whole over its partial file.
                    ripper.RipButton.PerformClick()
                    Assert.Equal(File.ReadAllBytes(Path.Combine(disc, "b.wav")), File.ReadAllBytes(Path.Combine(folder, "Track 02.wav")))
                End Using
            End Sub)
    End Sub

End Class
