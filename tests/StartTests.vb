Imports System.IO

''' <summary>
''' Startup, menu layout, tool-window reuse and the MP3 item's dependence on lame.exe.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensMainWindowWithItsMenusAndExitEndsIt()
        Person.OnUiThread(
            Sub()
                Dim menus As String = Nothing
                ' Run blocks this thread, so a timer polls until the main window is visible, then
                ' reads its menus and exits.
                Dim ticker As New Timer With {.Interval = 200}
                AddHandler ticker.Tick,
                    Sub()
                        Dim main = Application.OpenForms.OfType(Of alrovio.MainForm)().SingleOrDefault()
                        If main Is Nothing OrElse Not main.Visible Then Return
                        ticker.Stop()
                        ' Each menu renders as "Text(items)", with "*" after any item that is
                        ' disabled.
                        menus = String.Join("|", main.Menu.MenuItems.Cast(Of MenuItem)().Select(
                            Function(m) m.Text & "(" & String.Join(",", m.MenuItems.Cast(Of MenuItem)().Select(Function(i) i.Text & If(i.Enabled, "", "*"))) & ")"))
                        Assert.True(main.WindowMenuItem.MdiList)
                        main.ExitMenuItem.PerformClick()
                    End Sub
                ticker.Start()
                ' Run exits once Exit closes the main form.
                Dim program As New alrovio.My.MyApplication
                program.Run({})
                ' No "*" appears, so every item, MP3 included, must be enabled at startup.
                Assert.Equal("&Ripping()|&Encoding(MP3,OGG,Normalize WAV,Monkey's Audio)|&Window()|&Help(Index,Website,Update,-,About)|&Exit()", menus)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachToolWindowOpensOnceAndReopensAfterClosing()
        Person.OnUiThread(
            Sub()
                ' With no disc folder, each new ripper warns "No CD", and the two OK answers
                ' handle that.
                Environment.SetEnvironmentVariable("STANDIN_DISC", Nothing)
                Using main As New alrovio.MainForm, person As New Person(Person.Press("OK"), Person.Press("OK"))
                    main.Show()
                    For Each item In {main.RippingMenuItem, main.Mp3MenuItem, main.OggMenuItem, main.NormaliseMenuItem, main.MonkeyMenuItem}
                        item.PerformClick()
                        Dim window = main.ActiveMdiChild
                        item.PerformClick()
                        ' A second click must bring forward the existing window, not open a new
                        ' one.
                        Assert.Same(window, main.ActiveMdiChild)
                        Assert.Single(main.MdiChildren, Function(f) f.GetType() Is window.GetType())
                        window.Close()
                        item.PerformClick()
                        ' After Close, the click must open a fresh instance.
                        Assert.NotSame(window, main.ActiveMdiChild)
                        Assert.True(main.ActiveMdiChild.Visible)
                    Next
                    ' Two warnings: one for each ripper instance created.
                    Assert.Equal(2, person.Windows.Count)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Mp3IsEnabledOnlyWithLameBesideTheExecutable()
        Person.OnUiThread(
            Sub()
                Dim lame = Path.Combine(Application.StartupPath, "lame.exe")
                ' lame.exe is moved aside so the menu sees it missing.
                File.Move(lame, lame & ".away")
                Try
                    Using main As New alrovio.MainForm
                        main.Show()
                        Assert.False(main.Mp3MenuItem.Enabled)
                    End Using
                Finally
                    ' Restored in Finally so a failed assert does not leave later tests without
                    ' lame.exe.
                    File.Move(lame & ".away", lame)
                End Try
                Using main As New alrovio.MainForm
                    main.Show()
                    Assert.True(main.Mp3MenuItem.Enabled)
                End Using
            End Sub)
    End Sub

End Class
