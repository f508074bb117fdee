Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' The Help menu's jobs: Update against a version file served on loopback, the About box, and the
''' help file that Index opens.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub UpdateAnswersNewerSameMalformedOrMissingVersionFile()
        Person.OnUiThread(
            Sub()
                ' Binding port 0 lets the OS pick a free port, which is read and then released so
                ' HttpListener can use it.
                Dim probe As New TcpListener(IPAddress.Loopback, 0)
                probe.Start()
                Dim url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/software/ksacver.txt"
                probe.Stop()
                Dim versionFile = ""
                Dim server As New HttpListener
                ' The prefix keeps everything up to and including the last slash, "/software/", as
                ' HttpListener requires.
                server.Prefixes.Add(url.Substring(0, url.LastIndexOf("/"c) + 1))
                server.Start()
                ' Each request reads versionFile at that moment, so the test changes the reply
                ' between calls; Close makes GetContext throw, which ends the loop.
                Dim serving As New Thread(Sub()
                                              Try
                                                  While True
                                                      Dim context = server.GetContext()
                                                      Dim body = Encoding.ASCII.GetBytes(versionFile)
                                                      context.Response.OutputStream.Write(body, 0, body.Length)
                                                      context.Response.Close()
                                                  End While
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
                serving.Start()
                Dim versionTemp = Path.Combine(Application.StartupPath, "ver.tmp")
                ' Six answers in order: No, OK (same version), No, OK (malformed), Yes, OK (server
                ' gone).
                Using person As New Person(Person.Press("No"), Person.Press("OK"), Person.Press("No"), Person.Press("OK"), Person.Press("Yes"), Person.Press("OK"))
                    versionFile = "version = 1.0.1" & vbCrLf & "url = http://127.0.0.1/download" & vbCrLf
                    alrovio.UpdateChecker.CheckForUpdate("1.0.0", url)
                    Assert.False(File.Exists(versionTemp))
                    versionFile = "version = 1.0.0" & vbCrLf & "url = http://127.0.0.1/download" & vbCrLf
                    alrovio.UpdateChecker.CheckForUpdate("1.0.0", url)
                    Assert.False(File.Exists(versionTemp))
                    ' 1.10.0 must count as newer than 1.9.0, so parts compare as numbers, not as
                    ' text.
                    versionFile = "version = 1.10.0" & vbCrLf
                    alrovio.UpdateChecker.CheckForUpdate("1.9.0", url)
                    versionFile = "<html>Not here</html>"
                    alrovio.UpdateChecker.CheckForUpdate("1.0.0", url)
                    Assert.False(File.Exists(versionTemp))
                    ' "2.0" with no url line still offers an update, and answering Yes must write
                    ' no ver.tmp.
                    versionFile = "version = 2.0"
                    alrovio.UpdateChecker.CheckForUpdate("1.0.0", url)
                    Assert.False(File.Exists(versionTemp))
                    ' With the server closed the request fails and an Error box appears.
                    server.Close()
                    alrovio.UpdateChecker.CheckForUpdate("1.0.0", url)
                    Assert.False(File.Exists(versionTemp))
                    Assert.Equal({"Update: Yes,No", "Update: OK", "Update: Yes,No", "Error: OK", "Update: Yes,No", "Error: OK"}, person.Windows)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensFromTheMenuAndClickingItsPictureClosesIt()
        Person.OnUiThread(
            Sub()
                Using main As New alrovio.MainForm
                    main.Show()
                    main.AboutMenuItem.PerformClick()
                    ' About is an owned form, not an MDI child.
                    Dim about = main.OwnedForms.OfType(Of alrovio.frmabout)().Single()
                    Assert.True(about.Visible)
                    ' A PictureBox has no PerformClick, so OnClick is raised by reflection.
                    Person.Use(about.AboutPicture, "Click")
                    Assert.True(about.IsDisposed)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub IndexFindsItsHelpFileBesideTheExecutable()
        Dim help = File.ReadAllBytes(Application.StartupPath & "\audio cobolt.chm")
        ' A compiled help file starts with "ITSF".
        Assert.Equal("ITSF", Encoding.ASCII.GetString(help, 0, 4))
    End Sub

End Class
