Imports System.IO
Imports System.Text

''' <summary>
''' The Encoding menu's four windows, as the menu opens them, on a WAV file that the test makes.
''' </summary>
Public Class EncodingTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test writes its WAV into a fresh
    ''' temporary folder and never sees another test's output.
    ''' </summary>
    Private ReadOnly folder As String = Person.NewFolder()
    Private ReadOnly source As String = Path.Combine(folder, "song.wav")

    Public Sub New()
        ' The source is one second of a 440 Hz sine at a quarter of full scale; the Normalise
        ' tests later check that it still peaks at 0.25.
        Person.WriteWav(source, 1, 0.25)
    End Sub

    ''' <summary>
    ''' The main window is shown before the click so the menu has a visible MDI parent to open into;
    ''' Single fails the test if the click opened no window of type T, or more than one.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(main As alrovio.MainForm, item As MenuItem) As T
        main.Show()
        item.PerformClick()
        Return main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Code page 28591 maps each byte to one character, so string indexes equal byte offsets, which
    ''' the Vorbis check depends on; trailing NULs are dropped because the fixed-width tag fields
    ''' are padded with them.
    ''' </summary>
    Private Shared Function Text(data As Byte(), start As Integer, length As Integer) As String
        Return Encoding.GetEncoding(28591).GetString(data, start, length).TrimEnd(ChrW(0))
    End Function

    <Fact>
    Public Sub Mp3BrowseNamesTheTitleAndEncodeWritesTheTaggedMp3()
        Person.OnUiThread(
            Sub()
                Dim output = Person.NewFolder()
                ' The Person answers the Browse file dialog with the source, then the output
                ' folder dialog that Encode opens.
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFile(source), Person.ChooseFolder(output))
                    Dim mp3 = Open(Of alrovio.Mp3EncoderForm)(main, main.Mp3MenuItem)
                    mp3.BrowseButton.PerformClick()
                    Assert.Equal("song", mp3.TitleTextBox.Text)
                    ' Quotes, a backslash before a quote and a trailing backslash check that the
                    ' tag text reaches the encoder unaltered; the file name then keeps the quotes
                    ' as well.
                    mp3.TitleTextBox.Text = "Say ""Hi"""
                    mp3.ArtistTextBox.Text = "A\""B"
                    mp3.AlbumTextBox.Text = "Album\"
                    mp3.EncodeButton.PerformClick()
                    Dim data = File.ReadAllBytes(Path.Combine(output, "Say ""Hi"".mp3"))
                    ' An ID3v1 tag fills the last 128 bytes: "TAG", then 30-byte title, artist and
                    ' album fields at offsets 3, 33 and 63.
                    Dim tag = data.Length - 128
                    Assert.Equal("TAG", Text(data, tag, 3))
                    Assert.Equal({"Say ""Hi""", "A\""B", "Album\"}, {Text(data, tag + 3, 30), Text(data, tag + 33, 30), Text(data, tag + 63, 30)})
                    ' The file is read straight after the click with no WaitFor, so the MP3 must
                    ' already be written when the click returns.
                    Assert.True(mp3.EncodeButton.Enabled)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub OggEncodeWritesTheTaggedOggAtTheBitrateShown()
        Person.OnUiThread(
            Sub()
                Dim output = Person.NewFolder()
                ' Two folder answers, one for each Encode below.
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFile(source), Person.ChooseFolder(output), Person.ChooseFolder(output))
                    Dim ogg = Open(Of alrovio.frmoggenc)(main, main.OggMenuItem)
                    ogg.BrowseButton.PerformClick()
                    Assert.Equal("song", ogg.TitleTextBox.Text)
                    ogg.TitleTextBox.Text = "untracked"
                    ' A track number that is not a number must leave out the tracknumber comment,
                    ' as the first file checks.
                    ogg.TrackTextBox.Text = "seven"
                    ogg.EncodeButton.PerformClick()
                    ' OGG encoding ends after the click returns; the Encode button being enabled
                    ' again is the signal that it has finished.
                    Person.WaitFor(Function() ogg.EncodeButton.Enabled)
                    Dim data = File.ReadAllBytes(Path.Combine(output, "untracked.ogg"))
                    Assert.DoesNotContain("tracknumber=", Text(data, 0, data.Length))
                    ogg.TitleTextBox.Text = "song"
                    ogg.ArtistTextBox.Text = "Artist"
                    ogg.AlbumTextBox.Text = "Album"
                    ogg.TrackTextBox.Text = "7"
                    ogg.EncodeButton.PerformClick()
                    Person.WaitFor(Function() ogg.EncodeButton.Enabled)
                    data = File.ReadAllBytes(Path.Combine(output, "song.ogg"))
                    Dim all = Text(data, 0, data.Length)
                    For Each comment In {"title=song", "artist=Artist", "album=Album", "tracknumber=7"}
                        Assert.Contains(comment, all)
                    Next
                    ' In the Vorbis identification header, the nominal bitrate sits 20 bytes after
                    ' the packet-type byte 1: 6 bytes of "vorbis", 4 of version, 1 of channels, 4
                    ' of sample rate and 4 of maximum bitrate come first. So 96000 is 96 kbps.
                    Assert.Equal(96000, BitConverter.ToInt32(data, all.IndexOf(ChrW(1) & "vorbis") + 20))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub EncodeWithoutTitleWarnsAndAsksNoFolder()
        Person.OnUiThread(
            Sub()
                Using main As New alrovio.MainForm
                    Dim mp3 = Open(Of alrovio.Mp3EncoderForm)(main, main.Mp3MenuItem)
                    Dim ogg = Open(Of alrovio.frmoggenc)(main, main.OggMenuItem)
                    ' Anonymous objects let the same steps run against both windows.
                    For Each window In {New With {.Browse = mp3.BrowseButton, .Title = mp3.TitleTextBox, .Encode = mp3.EncodeButton},
                                        New With {.Browse = ogg.BrowseButton, .Title = ogg.TitleTextBox, .Encode = ogg.EncodeButton}}
                        ' A new Person for each window starts Windows empty, so Last is that
                        ' window's final dialog.
                        Using person As New Person(Person.ChooseFile(source), Person.Press("OK"))
                            window.Browse.PerformClick()
                            window.Title.Text = ""
                            window.Encode.PerformClick()
                            ' The warning must be the last window, so no folder dialog follows a
                            ' missing title.
                            Assert.Equal("Oops: OK", person.Windows.Last())
                            Assert.True(window.Encode.Enabled)
                        End Using
                    Next
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub EncodeWithTheFolderChoiceCancelledWritesNothing()
        Person.OnUiThread(
            Sub()
                Using main As New alrovio.MainForm
                    Dim mp3 = Open(Of alrovio.Mp3EncoderForm)(main, main.Mp3MenuItem)
                    Dim ogg = Open(Of alrovio.frmoggenc)(main, main.OggMenuItem)
                    Dim monkey = Open(Of alrovio.frmmonkenc)(main, main.MonkeyMenuItem)
                    ' SelectOutputDirectory returns Nothing on cancel, and Nothing joined with
                    ' "/song.mp3" gives "/song.mp3"; each Output is that path, which must stay
                    ' absent.
                    For Each window In {New With {.Browse = mp3.BrowseButton, .Encode = mp3.EncodeButton, .Output = "/song.mp3"},
                                        New With {.Browse = ogg.BrowseButton, .Encode = ogg.EncodeButton, .Output = "/song.ogg"},
                                        New With {.Browse = monkey.BrowseButton, .Encode = monkey.EncodeButton, .Output = "/song.ape"}}
                        Using person As New Person(Person.ChooseFile(source), Person.Press("Cancel"))
                            window.Browse.PerformClick()
                            window.Encode.PerformClick()
                            Person.WaitFor(Function() window.Encode.Enabled)
                            ' Only the file dialog and the cancelled folder dialog may appear.
                            Assert.Equal(2, person.Windows.Count)
                            Assert.False(File.Exists(window.Output))
                        End Using
                    Next
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NormaliseWritesTheChosenFileAtTheSliderLevel()
        Person.OnUiThread(
            Sub()
                Dim target = Path.Combine(folder, "louder.wav")
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFile(source), Person.ChooseFile(target))
                    Dim norm = Open(Of alrovio.frmnormalise)(main, main.NormaliseMenuItem)
                    ' Setting Value does not raise Scroll, so the handler that updates the label
                    ' is called directly.
                    norm.LevelTrack.Value = 50
                    Person.Use(norm.LevelTrack, "Scroll")
                    Assert.Equal("50%", norm.PercentLabel.Text)
                    norm.BrowseButton.PerformClick()
                    norm.NormaliseButton.PerformClick()
                    ' The owned progress window hiding marks the end of normalising.
                    Person.WaitFor(Function() Not norm.OwnedForms.Single().Visible)
                    ' A 50% level from a 0.25 source should peak at 0.5, within two decimal
                    ' places; the source must stay untouched.
                    Assert.Equal(0.5, Person.Peak(target), 2)
                    Assert.Equal(0.25, Person.Peak(source), 2)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NormaliseOverTheSourceReplacesItAndKeepsAFileAnEarlierRunLeft()
        Person.OnUiThread(
            Sub()
                ' A leftover ac.tmp beside the executable must survive the run unchanged.
                Dim earlier = Path.Combine(Application.StartupPath, "ac.tmp")
                File.WriteAllText(earlier, "left by an earlier run")
                ' Source is chosen both to open and to save over, and the third answer is OK for
                ' the confirmation that follows.
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFile(source), Person.ChooseFile(source), Person.Press("OK"))
                    Dim norm = Open(Of alrovio.frmnormalise)(main, main.NormaliseMenuItem)
                    norm.BrowseButton.PerformClick()
                    norm.NormaliseButton.PerformClick()
                    Person.WaitFor(Function() Not norm.OwnedForms.Single().Visible)
                    Assert.Equal(3, person.Windows.Count)
                    ' Writing over the source leaves it peaking at full scale.
                    Assert.Equal(1, Person.Peak(source), 2)
                    ' The run must not leave any other ac*.tmp file behind.
                    Assert.Equal({earlier}, Directory.GetFiles(Application.StartupPath, "ac*.tmp"))
                    Assert.Equal("left by an earlier run", File.ReadAllText(earlier))
                    File.Delete(earlier)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub MonkeysAudioWritesAnApeAtTheChosenLevelThatDecodesBack()
        Person.OnUiThread(
            Sub()
                Dim output = Person.NewFolder()
                Using main As New alrovio.MainForm, person As New Person(Person.ChooseFile(source), Person.ChooseFolder(output))
                    Dim monkey = Open(Of alrovio.frmmonkenc)(main, main.MonkeyMenuItem)
                    monkey.BrowseButton.PerformClick()
                    ' SelectedIndex 3 is expected to store 4000 in the header checked below.
                    monkey.CompressionCombo.SelectedIndex = 3
                    monkey.EncodeButton.PerformClick()
                    Person.WaitFor(Function() monkey.EncodeButton.Enabled)
                    Dim ape = Path.Combine(output, "song.ape")
                    Dim data = File.ReadAllBytes(ape)
                    ' The Int32 at byte 8 gives the offset of the UInt16 that holds the
                    ' compression level.
                    Assert.Equal(4000, BitConverter.ToUInt16(data, BitConverter.ToInt32(data, 8)))
                    ' Decoding with the Java decoder and comparing bytes shows the APE is
                    ' lossless.
                    Process.Start("java", "-jar /usr/share/java/jmac.jar d " & ape & " " & ape & ".wav").WaitForExit()
                    Assert.Equal(File.ReadAllBytes(source), File.ReadAllBytes(ape & ".wav"))
                End Using
            End Sub)
    End Sub

End Class
