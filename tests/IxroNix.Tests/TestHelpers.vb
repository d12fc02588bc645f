Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test bodies on one UI thread of their own, the way the program runs on its main thread,
''' and pumps its messages between the steps.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread

    Public Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf Loop_)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim(False)
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         ' Forms left open make Mono crash when the runner ends.
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             f.Dispose()
                         Next
                         ' A new start has no menu open. Mono keeps the handlers of drop-downs left open when
                         ' their window closed, and a later click or maximize calls them on their removed
                         ' owner: NullReferenceException, after which Mono closes all forms.
                         For Each tracker In {"AppClicked", "AppFocusChange"}
                             GetType(ToolStripManager).GetField(tracker, BindingFlags.Static Or BindingFlags.NonPublic)?.SetValue(Nothing, Nothing)
                         Next
                         finished.Set()
                     End Try
                 End Sub)
        If Not finished.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("the UI thread did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Loop_()
        Do
            Dim job As Action = Nothing
            If Work.TryTake(job, 10) Then job() Else Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Lets the program's events, timers and threads run for a while, and raises Application.Idle
    ''' after each round as the program's message loop does once its queue is empty.
    ''' </summary>
    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Application.RaiseIdle(EventArgs.Empty)
            Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Makes and shows the main form as the program's start does (My.Forms.f_Main), with the
    ''' given command line in place of the runner's.
    ''' </summary>
    Public Function StartMain(ParamArray ByVal commandLine() As String) As f_Main
        Dim app = Global.IxroNix.My.MyProject.Application
        Dim prop = GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty(
            "InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic)
        prop.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(commandLine.ToList()))
        For Each old As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf old Is f_Main Then old.Dispose()
        Next
        Dim main As f_Main = Global.IxroNix.My.MyProject.Forms.f_Main
        main.Show()
        Pump()
        Return main
    End Function

    ''' <summary>A file in a fresh temporary folder of its own.</summary>
    Public Function TempFile(ByVal name As String, ByVal text As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "ixronix-test-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim path As String = IO.Path.Combine(dir, name)
        IO.File.WriteAllText(path, text, System.Text.Encoding.GetEncoding(1252))
        Return path
    End Function

End Module

''' <summary>
''' Answers the message boxes and input boxes that the program opens while a test runs: a timer on
''' the UI thread, which keeps ticking in their modal loops, records each text and presses the
''' answer that the test queued (OK/Yes where none is queued).
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable

    Private WithEvents Ticker As New System.Windows.Forms.Timer With {.Interval = 50}
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Inputs As New Queue(Of String)

    Public Sub New()
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            Dim textField = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If textField IsNot Nothing Then
                Seen.Add(f.Text & " | " & CStr(textField.GetValue(f)))
                Dim buttons = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(),
                                    If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK))
            Else
                Dim box = AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                If box Is Nothing OrElse f.AcceptButton Is Nothing Then Continue For
                Seen.Add(f.Text & " | input")
                If Inputs.Count > 0 Then box.Text = Inputs.Dequeue()
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    Public Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Dim result As New List(Of Control)
        For Each c As Control In parent.Controls
            result.Add(c)
            result.AddRange(AllControls(c))
        Next
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub

End Class

''' <summary>
''' Answers the file and folder dialogs (under Mono a form of their own): types the queued path, or
''' else the path given, into the file name box and presses Save/Open/OK once a dialog.
''' </summary>
Public Class FileDialogAnswerer
    Implements IDisposable

    Private WithEvents Ticker As New System.Windows.Forms.Timer With {.Interval = 60}
    Private ReadOnly Done As New HashSet(Of Form)
    Private ReadOnly FileName As String
    Public ReadOnly Paths As New Queue(Of String)
    Public ReadOnly Seen As New List(Of String)
    Public Answered As Integer

    Public Sub New(Optional ByVal fileName As String = Nothing)
        Me.FileName = fileName
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse f.GetType().Name <> "DialogForm" OrElse Not Done.Add(f) Then Continue For
            Seen.Add(f.Text)
            Answered += 1
            Dim all = DialogAnswerer.AllControls(f)
            Dim name = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
            Dim path As String = If(Paths.Count > 0, Paths.Dequeue(), FileName)
            If name IsNot Nothing AndAlso path IsNot Nothing Then name.Text = path
            all.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open" OrElse b.Text = "OK").PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub

End Class
