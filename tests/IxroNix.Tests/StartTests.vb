''' <summary>The start, the file list window and the end.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormShowsFileListAndMergesItsToolbarWithoutErrorBox()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain()
                       ' The start shows the file list at once, as an MDI child of the main form.
                       Assert.True(main.ListForm.Visible)
                       Assert.Same(main, main.ListForm.MdiParent)
                       main.ListForm.Activate()
                       Ui.Pump()
                       ' Activating the list merges its toolbar into tsMain, which then holds
                       ' tsbtnRead.
                       Assert.Contains(main.tsbtnRead, main.tsMain.Items.Cast(Of ToolStripItem)())
                       Assert.StartsWith("IxroNix - 1.", main.Text)
                       Assert.Empty(boxes.Seen)
                       main.Close()
                       Ui.Pump()
                       ' After Close the form may be either disposed or only hidden; the test
                       ' accepts both.
                       Assert.True(main.IsDisposed OrElse Not main.Visible)
                   End Using
               End Sub)
    End Sub

End Class
