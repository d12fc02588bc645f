''' <summary>The internal viewer and the external editor.</summary>
Public Class ViewerTests

    ''' <summary>A folder outside the temporary one, whose files the list keeps with their path.</summary>
    Private Shared Function ReadRecordFile(ByVal main As f_Main) As String
        ' The folder lies under the user profile rather than the temp path. Each test deletes it
        ' with its whole tree at the end.
        Dim dir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "ixronix-viewer-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim path = IO.Path.Combine(dir, "two.txt")
        ' The records are written with CRLF line ends. The viewer test later finds its header by a
        ' line feed followed by "H".
        IO.File.WriteAllText(path, Records.Text(vbCrLf))
        ' ReadFile_Step_2 must return True; the pump then lets the file list take the logical
        ' files.
        Assert.True(New c_ReadFiles().ReadFile_Step_2(path, False))
        Ui.Pump()
        Return path
    End Function

    ''' <summary>
    ''' Clearing first leaves exactly the given row selected, so the buttons act on that logical
    ''' file only.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal list As f_FilesList, ByVal index As Integer)
        list.dgvLogicalFiles.ClearSelection()
        list.dgvLogicalFiles.Rows(index).Selected = True
    End Sub

    <Fact>
    Public Sub ViewerMarksSecondLogicalFileFindsAndSaves()
        Ui.Run(Sub()
                   Dim main = Ui.StartMain()
                   Dim path = ReadRecordFile(main)
                   Dim target = path & ".saved"
                   Dim viewer As f_OriginalShow
                   Using boxes As New DialogAnswerer
                       ' Row 1 is the second logical file in the list.
                       SelectRow(main.ListForm, 1)
                       main.ListForm.tsbtnInternalEditor.PerformClick()
                       Ui.Pump()
                       viewer = main.MdiChildren.OfType(Of f_OriginalShow)().Single()
                       Assert.Equal(path, viewer.Text)
                       ' The viewer holds the text, not the file.
                       IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None).Close()
                       Dim text = viewer.txtRichText.Text
                       ' The first header starts at 0 with no line feed before it, so the first LF
                       ' followed by "H" marks the second header; adding 1 gives the position of
                       ' its "H".
                       Dim second = text.IndexOf(vbLf & "H") + 1
                       ' The caret stands at the second header and only its block is marked.
                       Assert.Equal(second, viewer.txtRichText.SelectionStart)
                       ' Each probe is red exactly when it lies at or after the second header:
                       ' position 0 and second-2 must not be red, while second and the end of the
                       ' text must be. Where CARL stands decides its expected colour.
                       For Each at In {0, second - 2, second, text.IndexOf("CARL"), text.Length - 2}
                           viewer.txtRichText.Select(at, 1)
                           Assert.Equal(at >= second, viewer.txtRichText.SelectionColor = Color.Red)
                       Next
                       ' The queued text answers the Search input box that the find button opens.
                       boxes.Inputs.Enqueue("BERT")
                       viewer.tsbtnFind.PerformClick()
                       Assert.Equal(text.IndexOf("BERT"), viewer.txtRichText.SelectionStart)
                       ' The selection covers exactly the four letters of "BERT".
                       Assert.Equal(4, viewer.txtRichText.SelectionLength)
                       Assert.Equal({"Search | input"}, boxes.Seen)
                   End Using
                   ' The file dialog answerer types target into the Save As dialog and presses
                   ' Save.
                   Using files As New FileDialogAnswerer(target)
                       viewer.tsbtnSaveAs.PerformClick()
                   End Using
                   ' The saved file must hold exactly the viewer's text.
                   Assert.Equal(viewer.txtRichText.Text, IO.File.ReadAllText(target))
                   main.Close()
                   IO.Directory.Delete(IO.Path.GetDirectoryName(path), True)
                   Ui.Pump()
               End Sub)
    End Sub

    <Fact>
    Public Sub ExternalEditorIsChosenOnceOpensTheFileAndGivesTheMenuItsIcon()
        Ui.Run(Sub()
                   Dim main = Ui.StartMain()
                   Dim path = ReadRecordFile(main)
                   Dim editor = IO.Path.Combine(IO.Path.GetDirectoryName(path), "editor.exe")
                   ' The editor is a shell script that appends its first argument as a line to
                   ' editor.exe.out. Chmod makes it runnable, so this test needs a Unix-like
                   ' system.
                   IO.File.WriteAllText(editor, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & editor & ".out""" & vbLf)
                   Process.Start("chmod", "+x """ & editor & """").WaitForExit()
                   ' An empty EditorPath and no image force the first click to ask for the editor.
                   My.Settings.EditorPath = ""
                   main.ListForm.tsbtnOpenInEditor.Image = Nothing
                   Using files As New FileDialogAnswerer(editor)
                       SelectRow(main.ListForm, 0)
                       main.ListForm.tsbtnExternalEditor.PerformClick()
                       main.ListForm.tsbtnExternalEditor.PerformClick()
                       ' Two clicks answer only one dialog, so the second click uses the editor
                       ' chosen by the first.
                       Assert.Equal(1, files.Answered)
                   End Using
                   Assert.Equal(editor, My.Settings.EditorPath)
                   Assert.NotNull(main.ListForm.tsbtnOpenInEditor.Image)
                   ' The editor runs as a separate process, so the test polls for up to ten
                   ' seconds until both lines are written.
                   Dim until = Now.AddSeconds(10)
                   Do While Not (IO.File.Exists(editor & ".out") AndAlso IO.File.ReadAllLines(editor & ".out").Length = 2) AndAlso Now < until
                       Ui.Pump(100)
                   Loop
                   ' Each click passed the selected file's path as the single argument.
                   Assert.Equal({path, path}, IO.File.ReadAllLines(editor & ".out"))
                   ' At the next start the list takes the chosen editor's icon again.
                   Using list As New f_FilesList
                       Assert.NotNull(list.tsbtnOpenInEditor.Image)
                   End Using
                   ' An editor that is gone gives no icon, and the list still opens.
                   My.Settings.EditorPath = editor & ".gone"
                   ' The test only constructs and disposes the list; it passes if no exception is
                   ' thrown for the missing editor.
                   Using list As New f_FilesList
                   End Using
                   ' Reset so that later tests again start with no editor chosen.
                   My.Settings.EditorPath = ""
                   main.Close()
                   IO.Directory.Delete(IO.Path.GetDirectoryName(path), True)
                   Ui.Pump()
               End Sub)
    End Sub

End Class
