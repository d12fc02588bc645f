
''' <summary>The explorer window.</summary>
Public Class ExplorerTests

    ''' <summary>
    ''' PathMem is set before the click so the explorer opens in that folder, as the title checks
    ''' show; the newest f_OpenFile among the open forms is returned.
    ''' </summary>
    Private Shared Function OpenExplorer(ByVal main As f_Main, ByVal folder As String) As f_OpenFile
        My.Settings.PathMem = folder
        main.tsbtnOpenFileEx.PerformClick()
        Ui.Pump()
        Return Application.OpenForms.OfType(Of f_OpenFile)().Last()
    End Function

    ''' <summary>
    ''' SingleOrDefault gives Nothing when no item has the text, which the link check relies on, and
    ''' throws if two items share it.
    ''' </summary>
    Private Shared Function Item(ByVal ex As f_OpenFile, ByVal text As String) As ListViewItem
        Return ex.lvDirectories.Items.Cast(Of ListViewItem)().SingleOrDefault(Function(i) i.Text = text)
    End Function

    ''' <summary>
    ''' Protected handlers such as OnDoubleClick and OnKeyDown are found by name among the
    ''' non-public instance methods of the control's runtime type and invoked with the given
    ''' arguments.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {e})
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub DoubleClickOnRecordFileReadsItsLogicalFiles()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain()
                       ' The file written from Records.Text holds two logical files.
                       Dim path = Ui.TempFile("MA_RECORD_1.txt", Records.Text(vbCrLf))
                       Dim ex = OpenExplorer(main, IO.Path.GetDirectoryName(path))
                       Dim before = main.TAMForms.Count
                       Item(ex, "MA_RECORD_1.txt").Selected = True
                       Raise(ex.lvDirectories, "OnDoubleClick", EventArgs.Empty)
                       ' Double-clicking a record file adds one record window per logical file,
                       ' two here, and lists both in the list window; row 1 shows the name from
                       ' the second header.
                       Assert.Equal(before + 2, main.TAMForms.Count)
                       Assert.Equal(2, main.ListForm.dgvLogicalFiles.Rows.Count)
                       Assert.Equal("TM-MA0000002", main.ListForm.dgvLogicalFiles.Rows(1).Cells(2).Value)
                       Assert.Empty(boxes.Seen)
                       ex.Close()
                       main.Close()
                       Ui.Pump()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub KindsGoingUpMemorySlotAndSearchByName()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain()
                       Dim dir = IO.Path.GetDirectoryName(Ui.TempFile("MA_RECORD_1.txt", Records.Text(vbCrLf)))
                       IO.File.WriteAllText(IO.Path.Combine(dir, "plain.txt"), "x")
                       IO.File.WriteAllText(IO.Path.Combine(dir, "link.lnk"), "x")
                       IO.File.WriteAllText(IO.Path.Combine(dir, "test.csv"), "x")
                       IO.Directory.CreateDirectory(IO.Path.Combine(dir, "sub"))
                       ' The parent is written with a trailing "/" because the title shows folders
                       ' that way.
                       Dim parent = IO.Path.GetDirectoryName(dir) & "/"
                       Dim ex = OpenExplorer(main, dir)
                       ' The title has the form "Explore [folder/]".
                       Assert.Equal("Explore [" & dir & "/]", ex.Text)
                       ' Folders 1, files 2, record files 3; links are not listed.
                       Assert.Equal(1, Item(ex, "sub").ImageIndex)
                       Assert.Equal(2, Item(ex, "plain.txt").ImageIndex)
                       Assert.Equal(3, Item(ex, "MA_RECORD_1.txt").ImageIndex)
                       Assert.Null(Item(ex, "link.lnk"))
                       ' F12 finds the next name holding the text and starts again at the top.
                       ex.tsSearchText.Text = "txt"
                       Dim found As New List(Of String)
                       ' Two names hold "txt", so the third F12 wraps back to the first match.
                       For n = 1 To 3
                           Raise(ex, "OnKeyDown", New KeyEventArgs(Keys.F12))
                           found.Add(ex.lvDirectories.SelectedItems(0).Text)
                       Next
                       Assert.Equal({"MA_RECORD_1.txt", "plain.txt", "MA_RECORD_1.txt"}, found)
                       ' The names are searched, not the paths: "test" is also in the folder's own name.
                       ex.tsSearchText.Text = "test"
                       found.Clear()
                       For n = 1 To 2
                           Raise(ex, "OnKeyDown", New KeyEventArgs(Keys.F12))
                           found.Add(ex.lvDirectories.SelectedItems(0).Text)
                       Next
                       Assert.Equal({"test.csv", "test.csv"}, found)
                       ' A folder removed since it was listed is not opened; the error is told once.
                       IO.Directory.Delete(IO.Path.Combine(dir, "sub"))
                       ex.lvDirectories.SelectedItems.Clear()
                       Item(ex, "sub").Selected = True
                       Raise(ex.lvDirectories, "OnDoubleClick", EventArgs.Empty)
                       ' The unchanged title shows the explorer stayed in the folder, and exactly
                       ' one message names the directory search.
                       Assert.Equal("Explore [" & dir & "/]", ex.Text)
                       Assert.Contains("Search Directory", Assert.Single(boxes.Seen))
                       boxes.Seen.Clear()
                       ' Home goes up one folder.
                       Raise(ex, "OnKeyDown", New KeyEventArgs(Keys.Home))
                       ' The parent folder lists the test folder as a folder, image 1.
                       Assert.Equal("Explore [" & parent & "]", ex.Text)
                       Assert.Equal(1, Item(ex, IO.Path.GetFileName(dir)).ImageIndex)
                       ' An empty slot keeps the folder, a kept one is opened again.
                       My.Settings.PathMem1 = ""
                       ex.tsM1.PerformClick()
                       ' Clicking the empty slot stores the current folder in PathMem1 and shows
                       ' it as the button's tooltip.
                       Assert.Equal(parent, My.Settings.PathMem1)
                       Assert.Equal(parent, ex.tsM1.ToolTipText)
                       ex.lvDirectories.SelectedItems.Clear()
                       Item(ex, IO.Path.GetFileName(dir)).Selected = True
                       Raise(ex.lvDirectories, "OnDoubleClick", EventArgs.Empty)
                       Assert.Equal("Explore [" & dir & "/]", ex.Text)
                       ' With the slot filled, the click goes back to the stored parent, where the
                       ' test folder is listed again.
                       ex.tsM1.PerformClick()
                       Ui.Pump()
                       Assert.NotNull(Item(ex, IO.Path.GetFileName(dir)))
                       ' No message appeared after the one for the deleted folder was cleared.
                       Assert.Empty(boxes.Seen)
                       ex.Close()
                       main.Close()
                       Ui.Pump()
                   End Using
               End Sub)
    End Sub

End Class

''' <summary>Record file text: two logical files of version 1.4 in one physical file.</summary>
Public Module Records
    ''' <summary>
    ''' Seven lines, each padded to 850 characters and each ended by lineEnd, the last included; a
    ''' line starting with "H" opens each logical file and a "T" line closes it, two logical files
    ''' in all.
    ''' </summary>
    Public Function Text(ByVal lineEnd As String) As String
        Dim lines = {"HTTMBSP0000001  V01.40EUR   20240101", "D1 0000000000123ANNA", "D2 0000000000456BERT", "T  0000000003",
                     "HTTM-MA0000002  V01.40USD   20240102", "D1 0000000000789CARL", "T  0000000002"}
        Return String.Join(lineEnd, lines.Select(Function(l) l.PadRight(850))) & lineEnd
    End Function
End Module
