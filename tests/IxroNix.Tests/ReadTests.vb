''' <summary>Record files read at the start, from the open dialog, dropped on the list; cancel.</summary>
Public Class ReadTests

    ''' <summary>
    ''' Pads with spaces, then cuts to exactly n characters, so every record gets its full width
    ''' whatever its pieces add up to: Fit("AB", 4) gives "AB  " and Fit("ABCDE", 3) gives "ABC".
    ''' </summary>
    Private Shared Function Fit(ByVal s As String, ByVal n As Integer) As String
        Return s.PadRight(n).Substring(0, n)
    End Function
    ''' <summary>
    ''' Builds an 850-character 1.4 header in which only the partner changes. The partner is padded
    ''' to 12 so the fields after it keep their positions, and the read list later shows it trimmed,
    ''' with version "V01.40".
    ''' </summary>
    Public Shared Function H14(ByVal partner As String) As String
        Return Fit("HS" & partner.PadRight(12) & "20240115V01.400001DEU1234001CCFILE1", 850)
    End Function
    ''' <summary>
    ''' Builds an 850-character 1.4 detail. The card is padded to 19 and the name to 30, so changing
    ''' either never moves the amount at the end of the fixed part.
    ''' </summary>
    Public Shared Function D14(ByVal card As String, Optional ByVal name As String = "MUELLER/HANS") As String
        Return Fit("DS" & card.PadRight(19) & "26121" & "1234567890".PadRight(30) & "20240110" & name.PadRight(30) &
                   "SER1".PadRight(32) & "EUR+000000000001234", 850)
    End Function
    ''' <summary>
    ''' The 1.4 trailer carries the detail count as five digits, so 3 gives "TS00003", padded to
    ''' 850.
    ''' </summary>
    Public Shared Function T14(ByVal count As Integer) As String
        Return Fit("TS" & count.ToString("00000"), 850)
    End Function
    ''' <summary>
    ''' A header for the 1.3 family: version V01.33 gets 700 characters and any other version 600,
    ''' the line lengths the version test expects for each.
    ''' </summary>
    Public Shared Function H13(ByVal partner As String, ByVal version As String) As String
        Return Fit("H" & partner.PadRight(12) & "20240115S" & version & "DEU1234001CC", If(version = "V01.33", 700, 600))
    End Function
    ''' <summary>
    ''' The detail length is passed in so it can match the header's version, 600 or 700.
    ''' </summary>
    Public Shared Function D13(ByVal card As String, ByVal length As Integer) As String
        Return Fit("DS" & card.PadRight(19) & "2612123" & "4567890123" & "20240110" & "SCHMIDT/ANNA".PadRight(30) & "+000000000000050EUR", length)
    End Function
    ''' <summary>
    ''' Joins the lines with CR LF and ends the last one too, the way the files are laid out on
    ''' disk.
    ''' </summary>
    Public Shared Function Lines(ParamArray ByVal l() As String) As String
        Return String.Join(vbCrLf, l) & vbCrLf
    End Function
    ''' <summary>Two logical 1.4 files, comments before the first header, a short and a long line.</summary>
    Public Shared Function TwoLogical14() As String
        ' The three details are 850, 700 (cut) and 855 (with "EXTRA") characters long. The second
        ' header starts a second logical file, so reading gives two list rows and two windows.
        Return Lines("# first comment", "# second comment", H14("PARTNER0001"), D14("4111111111111111"),
                     D14("5500000000000004").Substring(0, 700), D14("340000000000009") & "EXTRA", "# after details", T14(3),
                     H14("PARTNER0002"), D14("4000000000000002"), T14(1))
    End Function
    ''' <summary>
    ''' Finds the detail grid by name through RealDataGrid, so the tests reach it from either record
    ''' window type.
    ''' </summary>
    Public Shared Function Detail(ByVal f As Form) As DataGridView
        Return MyFunctions.RealDataGrid(f, "lstDetail")
    End Function
    ''' <summary>
    ''' Closing the main window and pumping lets its close handling run before the test's dialog
    ''' watcher is disposed.
    ''' </summary>
    Public Shared Sub Finish(ByVal main As f_Main)
        main.Close()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub FileOnTheCommandLineIsReadAndItsWindowShownInFront()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       ' Two details and a trailer count of 2, so the list's count column can be
                       ' checked against "2".
                       Dim file = Ui.TempFile("start14.txt", Lines(H14("SINGLE01"), D14("4111111111111111"), D14("4012888888881881"), T14(2)))
                       Dim main = Ui.StartMain(file)
                       ' The read runs at start-up; pumping for a while lets it finish and bring
                       ' the window to the front before anything is asserted.
                       Ui.Pump(500)
                       Dim row = main.ListForm.dgvLogicalFiles.Rows(0)
                       ' Cells 2, 4, 5 and 6 of a list row hold the partner, version, detail count
                       ' and file name; the partner is trimmed because it is stored padded.
                       Assert.Equal({"SINGLE01", "V01.40", "2", "start14.txt"},
                                    {Trim(row.Cells(2).Value), row.Cells(4).Value, CStr(row.Cells(5).Value), row.Cells(6).Value})
                       Assert.Same(main.TAMForms(0), main.ActiveMdiChild)
                       Assert.Equal(FormWindowState.Maximized, main.TAMForms(0).WindowState)
                       ' No message box was raised, so the read gave no error or warning.
                       Assert.Empty(boxes.Seen)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadButtonReadsTheChosenFilesOneRowPerLogicalFile()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f14 = Ui.TempFile("a14.txt", TwoLogical14())
                       Dim dir = IO.Path.GetDirectoryName(f14)
                       ' The 1.3 file is in the same folder as the 1.4 file, so one open dialog
                       ' started there can pick both.
                       IO.File.WriteAllText(IO.Path.Combine(dir, "b13.txt"), Lines(H13("PART13A", "V01.30"), D13("4111111111111111", 600), T13(1)))
                       Dim main = Ui.StartMain()
                       ' The open dialog starts in the folder from this setting, so the bare names
                       ' typed below resolve to these files.
                       Global.IxroNix.My.MySettings.Default.PathRead = dir
                       ' The answer must be set up before the click, because PerformClick does not
                       ' return while the modal dialog is open; quoted names choose several files
                       ' at once.
                       Using New FileDialogAnswer("""a14.txt"" ""b13.txt""")
                           main.tsbtnRead.PerformClick()
                       End Using
                       Ui.Pump()
                       Dim names = main.ListForm.dgvLogicalFiles.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(r.Cells(2).Value)).ToList()
                       ' Rows follow the order of the files and, within a file, of its logical
                       ' files: both 1.4 partners first, then the 1.3 one.
                       Assert.Equal({"PARTNER0001", "PARTNER0002", "PART13A"}, names.ToArray())
                       Assert.Equal(3, main.TAMForms.Count)
                       ' The 1.3 file opens the 1.3 record window type, the 1.4 file the other
                       ' type.
                       Assert.IsType(Of f_TamaShow13)(main.TAMForms(2))
                       ' The first logical file's three details give three grid rows; the comments
                       ' and the header are not in this grid.
                       Assert.Equal(3, Detail(main.TAMForms(0)).Rows.Count)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The 1.3 trailer: "T" and a five-digit count, padded to 600.
    ''' </summary>
    Private Shared Function T13(ByVal count As Integer) As String
        Return Fit("T" & count.ToString("00000"), 600)
    End Function

    <Fact>
    Public Sub FilesAndFoldersDroppedOnTheListAreRead()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim dropped = Ui.TempFile("drop14.txt", Lines(H14("DROPFILE"), D14("4111111111111111"), T14(1)))
                       Dim inFolder = Ui.TempFile("x13.txt", Lines(H13("INFOLDER", "V01.33"), D13("4111111111111111", 700), T13(1).PadRight(700)))
                       Dim main = Ui.StartMain()
                       Dim grid = main.ListForm.dgvLogicalFiles
                       ' OnDragDrop is protected on Control, so reflection calls it with a built
                       ' DragEventArgs and runs the grid's drop handling as a real drop would.
                       Dim drop = Sub(data As DataObject) GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(
                                      grid, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                       ' from the file manager: a list of paths
                       drop(New DataObject(DataFormats.FileDrop, New String() {dropped}))
                       ' from the explorer window: a List(Of String) holding a folder
                       Dim fromExplorer As New DataObject()
                       ' The data is stored under the List(Of String) type as its format and names
                       ' a folder, so the read has to look inside the folder to find x13.txt.
                       fromExplorer.SetData(GetType(List(Of String)), New List(Of String) From {IO.Path.GetDirectoryName(inFolder)})
                       drop(fromExplorer)
                       Ui.Pump()
                       ' One row per dropped source, in drop order; the folder's row shows the
                       ' partner of the only file in it.
                       Assert.Equal({"DROPFILE", "INFOLDER"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(r.Cells(2).Value)).ToArray())
                       Assert.Empty(boxes.Seen)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsARunningRead()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim many As New List(Of String) From {H14("LONGFILE")}
                       ' 400 details make the read long enough to interrupt; the card numbers run
                       ' from 4000000000000001 upwards.
                       For i = 1 To 400 : many.Add(D14(CStr(4000000000000000L + i))) : Next
                       many.Add(T14(400))
                       Dim file = Ui.TempFile("long14.txt", Lines(many.ToArray()))
                       Dim main = Ui.StartMain()
                       Global.IxroNix.My.MySettings.Default.PathRead = IO.Path.GetDirectoryName(file)
                       ' The timer is disposed as soon as the read click returns, so the cancel
                       ' can only land while that read is still running.
                       Using canceller As New Timer With {.Interval = 20}
                           AddHandler canceller.Tick, Sub()
                                                          Dim rows = main.ListForm.dgvLogicalFiles.Rows
                                                          ' Waits until the first row counts at least five
                                                          ' details, so the cancel hits a read that has
                                                          ' visibly started.
                                                          If rows.Count = 0 OrElse CInt(rows(0).Cells(5).Value) < 5 Then Return
                                                          canceller.Stop()
                                                          main.tsbtnCancel.PerformClick()
                                                      End Sub
                           canceller.Start()
                           Using New FileDialogAnswer("long14.txt")
                               main.tsbtnRead.PerformClick()
                           End Using
                       End Using
                       Ui.Pump()
                       ' A count from 5 to 399 shows the read stopped after the cancel rather than
                       ' finishing all 400.
                       Dim read = CInt(main.ListForm.dgvLogicalFiles.Rows(0).Cells(5).Value)
                       Assert.InRange(read, 5, 399)
                       ' After the cancel, the list form's Tag is left as an empty string.
                       Assert.Equal("", main.ListForm.Tag)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    Private Shared Function RowText(ByVal r As DataGridViewRow) As String
        ' Skips cell 0 and joins the rest, so the length of the result is the length of the record
        ' the row holds.
        Return String.Concat(r.Cells.Cast(Of DataGridViewCell).Skip(1).Select(Function(c) CStr(c.Value)))
    End Function

    <Fact>
    Public Sub VersionGivesWindowAndLineLength_UnknownVersionGivesTheError()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim v12 = Ui.TempFile("v12.txt", Lines(H13("P12", "V01.20"), D13("4111111111111111", 600), T13(1)))
                       Dim v133 = Ui.TempFile("v133.txt", Lines(H13("P133", "V01.33"), D13("4111111111111111", 700), T13(1).PadRight(700)))
                       Dim v14 = Ui.TempFile("v14.txt", Lines(H14("P14"), D14("4111111111111111"), T14(1)))
                       ' Changing the header's version to V02.1 gives a version the reader does
                       ' not accept.
                       Dim bad = Ui.TempFile("bad.txt", Lines(H14("PBAD").Replace("V01.4", "V02.1"), D14("4111111111111111")))
                       Dim main = Ui.StartMain(v12, v133, v14, bad)
                       ' V01.20 and V01.33 both open the 1.3 window and V01.40 opens the 1.4
                       ' window; the bad file opens none, so there are three windows.
                       Assert.Equal({GetType(f_TamaShow13), GetType(f_TamaShow13), GetType(f_TamaShow14)}, main.TAMForms.Select(Function(f) f.GetType()).ToArray())
                       For Each w In main.TAMForms
                           ' An empty fore colour on the first detail's first cell means its line
                           ' already had the length its version asks for.
                           Assert.Equal(Color.Empty, Detail(w).Rows(0).Cells(0).Style.ForeColor)
                       Next
                       ' Exactly one message box, for the bad file, with the file name on the line
                       ' after the error text.
                       Assert.Equal(1, boxes.Seen.Count)
                       Assert.Contains(Global.IxroNix.My.Resources.ErrWrongVersion & vbNewLine & "bad.txt", boxes.Seen(0))
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongLengthsFittedAndMarked_LogicalFilesSplit_EarlyCommentsGoToTheFirst()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain(Ui.TempFile("two14.txt", TwoLogical14()))
                       Dim rows = Detail(main.TAMForms(0)).Rows
                       ' All three details are held at 850 characters: the short one padded, the
                       ' long one cut.
                       Assert.Equal({850, 850, 850}, rows.Cast(Of DataGridViewRow).Select(Function(r) RowText(r).Length).ToArray())
                       ' Only the two lines whose length was changed are marked red.
                       Assert.Equal({Color.Empty, Color.Red, Color.Red}, rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Style.ForeColor).ToArray())
                       ' The tool tip gives the line's length as read: 855 here and 700 for the
                       ' row before.
                       Assert.Equal(String.Format(Global.IxroNix.My.Resources.MsgLengthAdjusted, 855), rows(2).Cells(0).ToolTipText)
                       Assert.Equal(String.Format(Global.IxroNix.My.Resources.MsgLengthAdjusted, 700), rows(1).Cells(0).ToolTipText)
                       ' Cutting the 855-character line back to 850 drops the five extra
                       ' characters.
                       Assert.DoesNotContain("EXTRA", RowText(rows(2)))
                       Assert.Equal(2, main.TAMForms.Count)
                       Assert.Equal(1, Detail(main.TAMForms(1)).Rows.Count)
                       Dim comments = Function(w As Form) MyFunctions.RealDataGrid(w, "lstError").Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(RowText(r))).ToArray()
                       ' Both comments before the first header and the one between the details go
                       ' to the first window's comment grid. The order is not checked, so the
                       ' result is sorted.
                       Assert.Equal({"# after details", "# first comment", "# second comment"}, comments(main.TAMForms(0)).OrderBy(Function(c) c).ToArray())
                       Assert.Empty(comments(main.TAMForms(1)))
                       Assert.Empty(boxes.Seen)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub FieldsCountUtf8Bytes()
        ' Lengths count UTF-8 bytes. "Ä" takes two, so "ÄBC" cut to 3 bytes keeps "ÄB", and "ÄB"
        ' (3 bytes) padded to 4 gets one space.
        Assert.Equal("ÄB", MyFunctions.Convert2MaxLength("ÄBC", 3, "A"c))
        Assert.Equal("ÄB ", MyFunctions.Convert2MaxLength("ÄB", 4, "A"c))
        ' Numeric fields are filled with leading zeros up to the length.
        Assert.Equal("0042", MyFunctions.Convert2MaxLength("42", 4, "N"c))
        ' Start and length are byte offsets: in "XÄY", byte 1 starts "Ä", which spans two bytes,
        ' so "Y" starts at byte 3.
        Assert.Equal("Ä", MyFunctions.ConvertUTF8String("XÄY", 1, 2))
        Assert.Equal("Y", MyFunctions.ConvertUTF8String("XÄY", 3, 1))
        Assert.Equal("", MyFunctions.ConvertUTF8String("XÄY", 0, 0))
    End Sub

    ''' <summary>Answers Mono's open dialog: types the names into its file-name box and presses Open.</summary>
    Public Class FileDialogAnswer
        Implements IDisposable
        ''' <summary>
        ''' Checks every 50 ms, because the dialog only appears after PerformClick has started and
        ''' is blocking.
        ''' </summary>
        Private WithEvents Ticker As New Timer With {.Interval = 50}
        Private ReadOnly Names As String
        Public Sub New(ByVal fileNames As String)
            Names = fileNames
            Ticker.Start()
        End Sub
        Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
            ' The list is copied first because pressing Open closes the dialog and changes
            ' Application.OpenForms during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not f.Visible OrElse Not f.Modal OrElse f.AcceptButton Is Nothing Then Continue For
                ' Only a plain ComboBox, not a subclass, in DropDown style is taken as the
                ' file-name box.
                Dim box = DialogAnswerer.AllControls(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                If box Is Nothing Then Continue For
                ' Stopped before typing, so the names are entered and Open is pressed only once.
                Ticker.Stop()
                box.Text = Names
                f.AcceptButton.PerformClick()
            Next
        End Sub
        ''' <summary>
        ''' Disposing the timer ends the polling, so no dialog opened later gets these names.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Ticker.Dispose()
        End Sub
    End Class

End Class
