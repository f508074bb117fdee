' Hosts the tool windows as MDI children of the main window and connects the menu to them. Each
' tool form is created along with the main form and kept in its own field. Its menu handler reuses
' that instance while it is alive, builds a fresh one once it has been disposed, then parents and
' shows it. Other menu items open the help file, a web page or the update check. The load handler
' enables the MP3 tool only when the external encoder is present.
Imports System.IO
Imports System.Math


Public Class MainForm

    ''' <summary>
    ''' CheckForUpdate is Shared, so this instance holds no state and calls through it act as calls
    ''' on the class.
    ''' </summary>
    Private updater As New UpdateChecker
    Private frmripper As New frmrip
    Private frmoggencoder As New frmoggenc
    Private frmmp3encoder As New Mp3EncoderForm
    Private frmnormalisewav As New frmnormalise
    Private frmmacencode As New frmmonkenc

    ''' <summary>
    ''' Built once from the startup folder; the load handler only tests whether the file exists
    ''' there.
    ''' </summary>
    Private lamepath As String = Application.StartupPath & "\lame.exe"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmksac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The MP3 item is switched on only when the encoder executable is found; if it is missing,
        ' this handler leaves the item as it was.
        If File.Exists(lamepath) = True Then
            Mp3MenuItem.Enabled = True
        End If
    End Sub

    Private Sub frmksac_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

#Region " Menus "

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub mnuripping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RippingMenuItem.Click
        If IsNothing(frmripper) = False Then
            ' A modeless form that has been closed is disposed and cannot be shown again, so a new
            ' one replaces it; a live one is re-parented and shown, bringing back the same window
            ' with its state.
            If frmripper.IsDisposed = False Then
                frmripper.MdiParent = Me
            Else
                frmripper = New frmrip
                frmripper.MdiParent = Me
            End If
        Else
            frmripper = New frmrip
            frmripper.MdiParent = Me
        End If

        ' Repaints the main window before the child appears.
        Refresh()
        frmripper.Show()
    End Sub

    ''' <summary>
    ''' Same reuse-or-recreate steps as the ripping handler; each tool form has its own field, so
    ''' opening one never touches another.
    ''' </summary>
    Private Sub mnuogg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OggMenuItem.Click
        If IsNothing(frmoggencoder) = False Then
            If frmoggencoder.IsDisposed = False Then
                frmoggencoder.MdiParent = Me
            Else
                frmoggencoder = New frmoggenc
                frmoggencoder.MdiParent = Me
            End If
        Else
            frmoggencoder = New frmoggenc
            frmoggencoder.MdiParent = Me
        End If

        Refresh()
        frmoggencoder.Show()
    End Sub

    Private Sub mnuwebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebsiteMenuItem.Click
        Process.Start("http://www.almenia.example")
    End Sub

    Private Sub mnump3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mp3MenuItem.Click
        If IsNothing(frmmp3encoder) = False Then
            If frmmp3encoder.IsDisposed = False Then
                frmmp3encoder.MdiParent = Me
            Else
                frmmp3encoder = New Mp3EncoderForm
                frmmp3encoder.MdiParent = Me
            End If
        Else
            frmmp3encoder = New Mp3EncoderForm
            frmmp3encoder.MdiParent = Me
        End If

        Refresh()
        frmmp3encoder.Show()
    End Sub

    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        ' Not an MDI child: a fresh instance is made on each click, and as an owned form it stays
        ' above the main form and closes with it.
        Dim frmaboutbox As New frmabout

        frmaboutbox.Owner = Me
        frmaboutbox.Show()
    End Sub

    Private Sub mnunorm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormaliseMenuItem.Click
        If IsNothing(frmnormalisewav) = False Then
            If frmnormalisewav.IsDisposed = False Then
                frmnormalisewav.MdiParent = Me
            Else
                frmnormalisewav = New frmnormalise
                frmnormalisewav.MdiParent = Me
            End If
        Else
            frmnormalisewav = New frmnormalise
            frmnormalisewav.MdiParent = Me
        End If

        Refresh()
        frmnormalisewav.Show()
    End Sub

    Private Sub mnuindex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexMenuItem.Click
        ' Process.Start opens the help file through its shell association, looking for it in the
        ' startup folder.
        Dim strfilepath As String = Application.StartupPath & "\audio cobolt.chm"
        Process.Start(strfilepath)
    End Sub

    Private Sub mnuupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateMenuItem.Click
        ' The running product version is what the downloaded version line is compared against.
        Dim ver As String = Application.ProductVersion
        Dim url As String = "http://www.almenia.example/software/ksacver.txt"

        updater.CheckForUpdate(ver, url)
    End Sub

    Private Sub mnumonkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonkeyMenuItem.Click
        If IsNothing(frmmacencode) = False Then
            If frmmacencode.IsDisposed = False Then
                frmmacencode.MdiParent = Me
            Else
                frmmacencode = New frmmonkenc
                frmmacencode.MdiParent = Me
            End If
        Else
            frmmacencode = New frmmonkenc
            frmmacencode.MdiParent = Me
        End If

        Refresh()
        frmmacencode.Show()
    End Sub
#End Region

End Class
