Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Reflection
Imports System.Threading

' The tests share the process's forms, environment and PathUtils, so they run one at a time.
<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

''' <summary>
''' Answers the modal windows that the program opens while a test waits, as a person would: each
''' answer acts on the next modal window shown, in order, and the windows are noted as
''' "caption: buttons".
''' </summary>
Friend Class Person
    Implements IDisposable

    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New List(Of Form)
    Private WithEvents Ticker As New System.Windows.Forms.Timer With {.Interval = 100}
    Friend ReadOnly Windows As New List(Of String)

    Friend Sub New(ParamArray steps As Action(Of Form)())
        For Each answer In steps
            answers.Enqueue(answer)
        Next
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        Dim window = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso Not answered.Contains(f))
        If window Is Nothing OrElse answers.Count = 0 Then Return
        answered.Add(window)
        Windows.Add(window.Text & ": " & String.Join(",", window.Controls.OfType(Of Button)().Select(Function(b) b.Text)))
        Dim answer = answers.Dequeue()
        window.BeginInvoke(Sub()
                               Try
                                   answer(window)
                               Catch ex As Exception
                                   Windows.Add("not answered: " & ex.Message)
                                   window.Close()
                               End Try
                           End Sub)
    End Sub

    ''' <summary>
    ''' Raises a control's event as a mouse would, through its protected On method ("Click", "Scroll").
    ''' </summary>
    Friend Shared Sub Use(control As Control, eventName As String)
        control.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    Friend Shared Function Press(text As String) As Action(Of Form)
        Return Sub(window) window.Controls.OfType(Of Button)().Single(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>
    ''' Types the path into a file dialog's name box and presses Open or Save.
    ''' </summary>
    Friend Shared Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(window)
                   window.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   window.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Opens the folder tree down to the path, selects it and presses OK.
    ''' </summary>
    Friend Shared Function ChooseFolder(path As String) As Action(Of Form)
        Return Sub(window)
                   Dim tree = window.Controls.OfType(Of TreeView)().Single()
                   Dim node = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) CStr(n.Tag) = "/")
                   For Each folder In path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                       node.Expand()
                       node = node.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = folder)
                   Next
                   tree.SelectedNode = node
                   Press("OK")(window)
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub

    Private Shared ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)

    ''' <summary>
    ''' One thread runs every test, as the program's one UI thread: WinForms posts to the thread
    ''' that first used it.
    ''' </summary>
    Shared Sub New()
        Dim ui As New Thread(Sub()
                                 For Each test In work.GetConsumingEnumerable()
                                     test()
                                 Next
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    Friend Shared Sub OnUiThread(test As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             test()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Keeps the UI thread's messages flowing until the condition holds; fails after a minute.
    ''' </summary>
    Friend Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim timeout = Date.Now.AddMinutes(1)
        While Not condition()
            Assert.True(Date.Now < timeout, "timed out")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Writes a CD-quality WAV of a sine wave at the given peak (0 to 1).
    ''' </summary>
    Friend Shared Sub WriteWav(path As String, seconds As Double, peak As Double)
        Dim frames = CInt(44100 * seconds)
        Using writer As New BinaryWriter(File.Create(path))
            writer.Write("RIFF".ToCharArray()) : writer.Write(36 + frames * 4) : writer.Write("WAVEfmt ".ToCharArray())
            writer.Write(16) : writer.Write(CShort(1)) : writer.Write(CShort(2)) : writer.Write(44100) : writer.Write(44100 * 4)
            writer.Write(CShort(4)) : writer.Write(CShort(16)) : writer.Write("data".ToCharArray()) : writer.Write(frames * 4)
            For i = 0 To frames - 1
                Dim sample = CShort(Math.Round(peak * 32767 * Math.Sin(2 * Math.PI * 440 * i / 44100)))
                writer.Write(sample) : writer.Write(sample)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The largest sample, as a share of full scale, of a 16-bit WAV with a 44-byte header.
    ''' </summary>
    Friend Shared Function Peak(path As String) As Double
        Dim data = File.ReadAllBytes(path)
        Dim largest = 0
        For i = 44 To data.Length - 2 Step 2
            largest = Math.Max(largest, Math.Abs(CInt(BitConverter.ToInt16(data, i))))
        Next
        Return largest / 32767
    End Function

    Friend Shared Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Class
