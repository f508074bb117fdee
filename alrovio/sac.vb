' Holds a folder-picker wrapper and the update check. CheckForUpdate downloads a small version
' file to a temporary file in the startup folder and reads its first two lines as version and
' address entries. It compares the version with the running one and, if the user agrees, opens the
' address in the browser. The temporary file is state shared by both methods: DownloadVersionFile
' writes it, and CheckForUpdate reads it and then deletes it. Option Strict Off lets the untyped
' property and the implicit narrowing of the WebRequest.Create result compile.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Math
Imports System.Net

''' <summary>
''' Wraps WinForms' FolderBrowserDialog. ReturnPath is empty unless the last ShowDialog returned OK.
''' </summary>
Public Class dirbrowser

    Private browsertext As String = "Choose a Directory..."

    Private returnedpath As String = ""

    Private browser As New System.Windows.Forms.FolderBrowserDialog

    Public WriteOnly Property Description()

        Set(ByVal value)

            browsertext = value

        End Set

    End Property

    Public ReadOnly Property ReturnPath() As String

        Get

            Return returnedpath

        End Get

    End Property

    ''' <summary>
    ''' Description and root are applied on every call, so a Description set between calls takes
    ''' effect next time, and the root is reset to My Computer each time.
    ''' </summary>
    Public Function ShowDialog() As DialogResult


        browser.Description = browsertext



        browser.RootFolder = Environment.SpecialFolder.MyComputer



        Dim result As DialogResult = browser.ShowDialog()



        If result = DialogResult.OK Then

            returnedpath = browser.SelectedPath

        Else

            returnedpath = ""

        End If

        Return result

    End Function

End Class
Friend Class UpdateChecker

    ''' <summary>
    ''' ReDim with upper bound 100000 gives 100001 bytes, so at most that much is kept and a longer
    ''' file is cut there; any failure in request, read or write only shows a message.
    ''' </summary>
    Public Shared Sub DownloadVersionFile(ByVal urlpath As String)
        Dim s As Stream
        Dim fs As FileStream
        Dim bytesleft As Integer
        Dim byteread As Integer
        Dim contents() As Byte
        Try
            Dim request As HttpWebRequest = WebRequest.Create(urlpath)
            Dim response As HttpWebResponse = request.GetResponse
            s = response.GetResponseStream
            ReDim contents(100000)
            bytesleft = contents.Length
            byteread = 0
            ' Read may return fewer bytes than asked, so the offset and remaining count move by
            ' what came back; zero means the stream has ended.
            Do While bytesleft > 0
                Dim readbytes As Integer = s.Read(contents, byteread, bytesleft)
                If readbytes = 0 Then
                    Exit Do
                End If
                byteread += readbytes
                bytesleft -= readbytes
            Loop
            Dim fn As String = Application.StartupPath & "\ver.tmp"
            fs = New FileStream(fn, FileMode.OpenOrCreate, FileAccess.Write)
            ' Only the bytes actually read are written, not the whole buffer.
            fs.Write(contents, 0, byteread)
        Catch ex As Exception
            MsgBox("Could Not Retrieve Update File", MsgBoxStyle.Exclamation, "Error")

        Finally
            ' Both streams are closed whether or not an error occurred; either may still be
            ' Nothing if the failure came before it was opened.
            If s IsNot Nothing Then s.Close()
            If fs IsNot Nothing Then fs.Close()
        End Try
    End Sub

    Public Shared Sub CheckForUpdate(ByVal ver As String, ByVal url As String)
        Dim versionline, addressline As String
        Dim sr As StreamReader
        Dim f As String = Application.StartupPath & "\ver.tmp"

        ' When the download fails before the file is opened, nothing is written here and the
        ' File.Exists test below skips the rest.
        DownloadVersionFile(url)

        If File.Exists(f) = True Then

            sr = New StreamReader(f)
            versionline = sr.ReadLine()
            addressline = sr.ReadLine()
            sr.Close()

            Dim data() As String
            Dim newest As Version = Nothing
            ' The separator includes the spaces. A first line without " = " and a version after
            ' it is no version file. Versions compare by their numbers, so 1.10 is newer than 1.9.
            data = Split(versionline, " = ")

            ' For a first line such as "Version = 2.1.0", Split gives two entries and data(1) is
            ' "2.1.0"; a line without the separator gives one entry, UBound 0, and the error
            ' message.
            If UBound(data) < 1 OrElse Not Version.TryParse(data(1), newest) Then
                MsgBox("Could Not Retrieve Update File", MsgBoxStyle.Exclamation, "Error")
            ElseIf newest > New Version(ver) Then


                If MessageBox.Show("Update Available. Go to website?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    data = Split(addressline, " = ")
                    Dim updateuri As Uri = Nothing
                    ' The address opens only if the second line has the separator and an absolute
                    ' http or https address after it; otherwise answering Yes does nothing.
                    If UBound(data) > 0 AndAlso Uri.TryCreate(data(1), UriKind.Absolute, updateuri) AndAlso (updateuri.Scheme = Uri.UriSchemeHttp OrElse updateuri.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start(updateuri.AbsoluteUri)
                    End If


                End If

            Else
                MsgBox("No Update Available", MsgBoxStyle.Information, "Update")
            End If

            ' Deleted after every outcome, so each check works from a fresh download.
            File.Delete(f)

        End If

    End Sub

End Class
