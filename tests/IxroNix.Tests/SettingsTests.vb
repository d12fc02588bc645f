''' <summary>The settings window (user settings and file-extension associations).</summary>
Public Class SettingsTests

    ''' <summary>
    ''' S is the program's single settings object; the tests write to it directly, so every test
    ''' that changes a value puts it back in a Finally block.
    ''' </summary>
    Private Shared ReadOnly S As Global.IxroNix.My.MySettings = Global.IxroNix.My.MySettings.Default

    ''' <summary>
    ''' Clicks the main toolbar's settings button and pumps so the window is created and shown. It
    ''' takes the last open f_Settings, which is the newest one if an earlier window is still open.
    ''' </summary>
    Private Shared Function OpenSettings(ByVal main As f_Main) As f_Settings
        main.tsbtnSettings.PerformClick()
        Ui.Pump()
        Return Application.OpenForms.OfType(Of f_Settings)().Last()
    End Function

    ''' <summary>
    ''' Finds the grid row whose first cell holds the setting's name. First throws when no row
    ''' matches, so a setting that is renamed or missing from the grid fails the test here.
    ''' </summary>
    Private Shared Function Row(ByVal f As f_Settings, ByVal name As String) As DataGridViewRow
        Return f.lstSettings.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = name)
    End Function

    <Fact>
    Public Sub SettingsAreListedEditedAndSaved()
        ' The old value is read before Ui.Run so that the Finally on the UI thread can restore it
        ' even when an assertion fails.
        Dim old = S.MatchMakingAirlines
        Ui.Run(Sub()
                   Try
                       Using boxes As New DialogAnswerer
                           Dim f = OpenSettings(Ui.StartMain())
                           Dim main = CType(f.MdiParent, f_Main)
                           ' The grid must show one row per settings property: a missing setting
                           ' or a duplicate row changes this count.
                           Assert.Equal(S.Properties.Count, f.lstSettings.Rows.Count)
                           ' Setting Value directly skips the grid's edit check; only the save
                           ' copies the text into S.
                           Row(f, "MatchMakingAirlines").Cells(1).Value = "279, T00"
                           f.SaveChangesToolStripMenuItem.PerformClick()
                           Assert.Equal("279, T00", S.MatchMakingAirlines)
                           ' No box at all means that neither the start nor the save showed an
                           ' error.
                           Assert.Empty(boxes.Seen)
                           main.Close() : main.Dispose()
                       End Using
                   Finally
                       S.MatchMakingAirlines = old
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongValuesAreRefused()
        ' Both values are kept because the first step touches IndexFileType and the second touches
        ' GridColor.
        Dim oldType = S.IndexFileType, oldColor = S.GridColor
        Ui.Run(Sub()
                   Try
                       Using boxes As New DialogAnswerer
                           Dim f = OpenSettings(Ui.StartMain())
                           Dim main = CType(f.MdiParent, f_Main)
                           ' Typed into the grid: the cell's type refuses it and the old value stays.
                           f.lstSettings.Focus()
                           ' The cell is made current and BeginEdit(True) creates the editing
                           ' control, so the text goes through the grid's own parsing, as typed
                           ' text would.
                           f.lstSettings.CurrentCell = Row(f, "IndexFileType").Cells(1)
                           f.lstSettings.BeginEdit(True)
                           f.lstSettings.EditingControl.Text = "abc"
                           f.lstSettings.EndEdit()
                           Ui.Pump()
                           ' Exactly one box appears, captioned with the program name and naming
                           ' the refused setting.
                           Assert.Equal({"IxroNix | Value in IndexFileType is wrong."}, boxes.Seen)
                           Assert.Equal(oldType, Row(f, "IndexFileType").Cells(1).Value)
                           ' Put in without the grid's check: saving stops at that setting.
                           Row(f, "GridColor").Cells(1).Value = "abc"
                           ' Last is used because Seen still holds the IndexFileType box from the
                           ' first step.
                           f.SaveChangesToolStripMenuItem.PerformClick()
                           Assert.Equal("IxroNix | Value in GridColor is wrong.", boxes.Seen.Last())
                           Assert.Equal(oldColor, S.GridColor)
                           main.Close() : main.Dispose()
                       End Using
                   Finally
                       ' Restored whether or not the save went through, since a failing assertion
                       ' may leave either value changed.
                       S.IndexFileType = oldType
                       S.GridColor = oldColor
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AssociationsAreConnectedShownAndRemoved()
        ' The associations are read and written in the real Registry.ClassesRoot, so every key the
        ' test makes is deleted again at the end.
        Dim root = Microsoft.Win32.Registry.ClassesRoot
        ' FileExtensions is a comma-separated list; exts(0) also serves as the extension that
        ' already has an association.
        Dim exts = S.FileExtensions.Split(","c)
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenSettings(Ui.StartMain())
                           Dim main = CType(f.MdiParent, f_Main)
                       ' An extension that already has a system association keeps it after the disconnect.
                       root.CreateSubKey("." & exts(0)).SetValue("Content Type", "text/plain")
                       Try
                           ' Connect shows a single box whose text contains the whole
                           ' FileExtensions setting, and writes one "created" line per extension
                           ' into txtInfo.
                           f.tsbtnConnect.PerformClick()
                           Assert.Contains(S.FileExtensions, boxes.Seen.Single())
                           For Each ext In exts
                               Assert.Contains(ext & " created", f.txtInfo.Text)
                           Next
                           ' The open command is the quoted executable path followed by the quoted
                           ' %1 argument.
                           Assert.Equal("""" & Application.ExecutablePath & """ ""%1""", CStr(root.OpenSubKey("." & exts(0) & "\shell\open\command").GetValue("")))
                           f.tsbtnShowCurrent.PerformClick()
                           ' ShowCurrent lists one line ending in the quoted %1 for each
                           ' extension, so the count must equal the number of extensions.
                           Assert.Equal(exts.Length, f.txtInfo.Lines.Count(Function(l) l.EndsWith("""%1""")))
                       Finally
                           ' Disconnecting in Finally keeps a failed assertion from leaving the
                           ' associations in the registry.
                           f.tsbtnDisconnect.PerformClick()
                       End Try
                       ' Disconnect removes the open command of each extension but leaves the
                       ' Content Type value that existed before the connect.
                       Assert.All(exts, Sub(x) Assert.Null(root.OpenSubKey("." & x & "\shell\open\command")))
                       Assert.Equal("text/plain", root.OpenSubKey("." & exts(0)).GetValue("Content Type"))
                       Assert.Null(root.OpenSubKey("*\shell\BravoVel Tamara Viewer"))
                       f.tsbtnDisconnect.PerformClick() ' nothing is connected now
                       f.tsbtnShowCurrent.PerformClick() ' open verbs left without a command
                       Assert.DoesNotContain("%1", f.txtInfo.Text)
                       ' The extension keys, including the one made before the connect, are
                       ' deleted; False means no exception is thrown for a key that is already
                       ' gone.
                       For Each x In exts
                           root.DeleteSubKeyTree("." & x, False)
                       Next
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

End Class
