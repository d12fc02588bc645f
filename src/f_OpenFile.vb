Imports System.IO
Imports System.Threading

Public Class f_OpenFile
#Region "Variables"
    Dim MyCurrentDrive As String                           'Das angewählte Lauferk
    Dim MyCurrentDir As String                             'Das aktuell angewählte Verzeichniss
    Dim MyDirs As ObjectModel.ReadOnlyCollection(Of String) 'Enthält das Ergebnis der Suche nach Unterverzeichnissen
    Dim MyDir As String                                     'Enthält denn Verzeichnisnamen, wärend er hinzugefügt wird
    Dim MySep As String = System.IO.Path.DirectorySeparatorChar
    Dim SearchItemIndex As Integer = -1                      'Aktuell angewählter SearchItem
    Dim MyString As String = ""                             'Aktuell zu suchender String
    Dim MyFrm As f_FilesList                                'Das f_Filelist Formular (für den Verlzeich mit den geöffneten Dateien)
#End Region

    ''' <summary>
    ''' Read back in Load through ShowDriveAndDir.
    ''' </summary>
    Private Sub f_OpenFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Aktuelles Verzeichniss speichern, für nächstes mal.
        My.Settings.PathMem = MyCurrentDir
    End Sub

    Private Sub f_OpenFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Zuweisung der Tool-Tasten
        Select Case e.KeyCode
            Case Keys.Escape
                Close()
            Case Keys.Return
                If Me.ActiveControl.Text.Equals(tsSearchText.Text) And Me.ActiveControl.Name = "" Then
                    SearchForName() 'Da wir uns noch im Such-Control befinden, Suche nach Name einleiten.
                ElseIf lvDirectories.Name.Equals(Me.ActiveControl.Name) Then
                    OpenOrShow() 'Das List-View Control hat den Fokus, also Drucken oder Anzeigen
                End If
            Case Keys.F12
                SearchForName() 'Das Formular muss nicht unbedingt den Fokus haben, darum Suche nach Name einleiten.
            Case Keys.Home
                OneDirUp() 'Ein Verzeichniss höher.
        End Select
    End Sub

    Private Sub f_OpenFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Ermittln, welches Formular (f_FilesList) aufgerufen hat.
        For Each F As Form In Me.Owner.MdiChildren
            If F.Name = "f_FilesList" Then
                MyFrm = F
                Exit For
            End If
        Next
        'Alle Laufwerke anzeigen
        Dim drives As DriveInfo() = DriveInfo.GetDrives()
        For Each diN As DriveInfo In drives
            Try
                ' IsReady skips drives with no usable volume. A failure on one drive is caught, so
                ' the other drives are still listed.
                If diN.IsReady Then
                    tsDrives.Items.Add(diN.Name & "[" & diN.VolumeLabel & "]")
                End If
            Catch ex As Exception
                ErrMsg(ex.Message, "Load/Drives")
            End Try
        Next diN
        ShowDriveAndDir(My.Settings.PathMem)
        tsM1.ToolTipText = My.Settings.PathMem1
        tsM2.ToolTipText = My.Settings.PathMem2
        tsSearchText.TextBox.MinimumSize = tsSearchText.Size 'Mono lays a ToolStripTextBox out 0 pixels wide otherwise.
    End Sub

#Region "DragDrop"
    Private MouseIsDown As Boolean
    Private MousePoint As Point = New Point()
    Private Sub lvDirectories_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDirectories.DoubleClick
        OpenOrShow()
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        OneDirUp()
    End Sub

    Private Sub lvDirectories_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvDirectories.MouseDown
        MouseIsDown = True
        MousePoint = Cursor.Position
    End Sub

    Private Sub lvDirectories_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvDirectories.MouseMove
        Dim XisMoved As Boolean
        Dim XAct As Int16 = Cursor.Position.X
        Dim XSub As Int16
        Dim YisMoved As Boolean
        Dim YAct As Int16 = Cursor.Position.Y
        Dim YSub As Int16
        XSub = MousePoint.X - XAct
        YSub = MousePoint.Y - YAct
        If (XSub < 0) Then XSub *= -1
        If (YSub < 0) Then YSub *= -1
        ' A drag only starts once the cursor has moved more than 10 pixels on either axis from the
        ' MouseDown point.
        If XSub > 10 Then XisMoved = True 'Erst ab 10 Pixel.
        If YSub > 10 Then YisMoved = True 'Erst ab 10 Pixel.
        ' The button held is asked too: nothing clears MouseIsDown when it is released.
        If MouseIsDown AndAlso e.Button <> MouseButtons.None AndAlso (XisMoved Or YisMoved) Then
            If lvDirectories.SelectedItems.Count > 0 Then
                Dim MyList As New List(Of String)
                For Each LLI As ListViewItem In lvDirectories.SelectedItems
                    ' MyCurrentDir always ends with a separator after ShowDirsAndFiles, so the
                    ' concatenation gives the full path.
                    Dim MyFileName As String = MyCurrentDir & LLI.Text
                    MyList.Add(MyFileName)
                Next
                'Ich nehme so, nicht Listview, da Listview nicht aus Listview zieht.
                MouseIsDown = False 'Mono passes mouse moves on during DoDragDrop; each would start another drag.
                lvDirectories.DoDragDrop(MyList, DragDropEffects.Copy)
            End If
            ' Cleared so one mouse press starts at most one drag.
            MouseIsDown = False
        End If
    End Sub

    Private Sub btnM1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Computer.Keyboard.ShiftKeyDown Or My.Settings.PathMem1 = "" Then
            My.Settings.PathMem1 = MyCurrentDir
        Else
            ShowDriveAndDir(My.Settings.PathMem1)
        End If
    End Sub

    Private Sub btnM2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Computer.Keyboard.ShiftKeyDown Or My.Settings.PathMem2 = "" Then
            My.Settings.PathMem2 = MyCurrentDir
        Else
            ShowDriveAndDir(My.Settings.PathMem2)
        End If
    End Sub

#End Region

    Private Sub ShowDriveAndDir(ByVal MyPath As String)
        'Laufwerk und Verzeichniss anzeigen.
        If IsNothing(MyPath) Or MyPath = "" Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        lvDirectories.OwnerDraw = True
        Try
            If Not MyPath.EndsWith(MySep) Then MyPath &= MySep
            Dim MyArr() As String = Split(MyPath, MySep)
            For Each SoD As String In tsDrives.Items
                ' Drive entries look like "C:\[Label]", so the first letter of the path picks the
                ' drive.
                If SoD.StartsWith(MyPath.Substring(0, 1).ToUpper) Then
                    'Laufwerk anwählen
                    With tsDrives
                        .SelectedItem = SoD
                    End With
                    ' MyCurrentDrive was just set by the SelectedIndexChanged handler, which the
                    ' SelectedItem assignment raises.
                    ShowDirsAndFiles(MyCurrentDrive) 'Durch den .SelectedIndex wird MyCurrentDriver festgelgt
                    For i As Int32 = 1 To MyArr.Length - 2
                        'Verzeichiss anwählen
                        lvDirectories.SelectedItems.Clear()
                        ' Look up by item key, which is the full path without a trailing
                        ' separator. Example: "C:\A\B\" splits to {"C:", "A", "B", ""}, so i runs
                        ' 1 to 2, opening A and then B. Each OpenOrShow on a folder moves
                        ' MyCurrentDir into it, so the next key resolves inside the new folder.
                        lvDirectories.Items(MyCurrentDir & MyArr(i)).Selected = True
                        OpenOrShow()
                    Next
                End If
            Next
        Catch ex As Exception
            ErrMsg(ex.Message, "Load/return path")
        End Try
        lvDirectories.OwnerDraw = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SearchForName()
        Dim Found As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Both sides are upper-cased, so the search ignores case. The same text continues
            ' after the last hit, so repeated F12 cycles through matches; new text starts again at
            ' the first item.
            If MyString <> tsSearchText.Text.ToUpper Then
                'Wenn MyString vom neuen Text im tsSearchText.Text abweicht, dann suche neu aufsetzen
                MyString = tsSearchText.Text.ToUpper
                'Von ganz vorne Anfangen.
                SearchItemIndex = -1
            End If
            For li As Int32 = SearchItemIndex + 1 To lvDirectories.Items.Count - 1
                ' This matches against the text, the name alone; the key holds the full path, in
                ' which text that occurs in the folder path would match every item.
                Dim liSub As String = lvDirectories.Items(li).Text
                If liSub.ToUpper.Contains(MyString) Then
                    'Suchstring im Namen vorhanden, also dieses Element aktiviern.
                    SearchItemIndex = li
                    With lvDirectories
                        .Select()
                        .SelectedItems.Clear()
                        .EnsureVisible(li)
                        .Items(li).Selected = True
                        .Items(li).Focused = True
                    End With
                    Found = True
                    Exit For
                End If
            Next
            ' Nothing found after the last hit, so start once more from the top. The recursive
            ' call cannot recurse again, because SearchItemIndex is -1 there. Example: 5 items
            ' with the last hit at 3 and no match at 4, so the search resumes at 0.
            If Not Found And SearchItemIndex > -1 Then
                'Suchstring nicht gefunden, aber in der Mitte der Items begonnen, also nochmal bis hierhin suchen
                SearchItemIndex = -1
                SearchForName() 'Ist schon beendet, wenn SearchItemIndex größer -1 ist.
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OpenOrShow()
        Me.Cursor = Cursors.WaitCursor
        'Anwählen eines Doppelkliks in eine Datei (Bilder und XML)
        Try
            Dim myRF As New c_ReadFiles
            With lvDirectories
                If .SelectedItems.Count = 1 Then
                    If .SelectedItems(0).ImageIndex > 1 Then
                        ' Remember the folder files were last read from.
                        My.Settings.PathRead = MyCurrentDir
                        myRF.ReadFile_Step_2(MyCurrentDir & .SelectedItems(0).Text, False)
                    Else
                        ShowDirsAndFiles(MyCurrentDir & .SelectedItems(0).Text)
                    End If
                ElseIf .SelectedItems.Count > 1 Then
                    For Each LLI As ListViewItem In .SelectedItems
                        If LLI.ImageIndex > 1 Then
                            My.Settings.PathRead = MyCurrentDir
                            ' With several items selected, the key (the full path) is used. It
                            ' equals MyCurrentDir plus the text used in the single-item branch.
                            myRF.ReadFile_Step_2(LLI.Name, False)
                        End If
                    Next
                End If
            End With
            Me.Text = "Explore [" & MyCurrentDir & "]"
            tsDrives.ToolTipText = Me.Text
        Catch ex As Exception
            ErrMsg(ex.Message, "OpenOrShow")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OneDirUp()
        'Nach oben zum Ahnen. :-)
        Me.Cursor = Cursors.WaitCursor
        Try
            If MyCurrentDir.EndsWith(MySep) Then
                MyCurrentDir = MyCurrentDir.Substring(0, MyCurrentDir.Length - 1)
                ' Collapse doubled separators that remain after the trailing one is removed.
                MyCurrentDir = MyCurrentDir.Replace(MySep & MySep, MySep)
            End If
            Dim MyPathParts() As String = Split(MyCurrentDir, MySep)
            If MyPathParts.Length > 1 Then
                ' Cut the last segment but keep its leading separator. Example: "C:\A\B\" becomes
                ' "C:\A\B", splits to {"C:", "A", "B"} and gives "C:\A\".
                MyCurrentDir = MyCurrentDir.Substring(0, MyCurrentDir.Length - MyPathParts(MyPathParts.Length - 1).Length)
                ShowDirsAndFiles(MyCurrentDir)
            Else
                'Wieder auf ganz oben kommen, dann muss noch ein MySep hinten hin. (C:\ z.B.)
                MyCurrentDir &= MySep
            End If
            Me.Text = "Explore [" & MyCurrentDir & "]"
            tsDrives.ToolTipText = Me.Text
        Catch ex As Exception
            ErrMsg(ex.Message, "OneDirUp")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ShowDirsAndFiles(ByVal MyDir As String)
        'Die Methode zum Anzeigen der Unterverzeichnisse und auch der Dateien im übergebenen Verzeichniss.
        Dim MyDirList As New List(Of String)
        If Not MyDir.EndsWith(MySep) Then MyDir &= MySep
        'Mit der ThreadKlasse die intensiven Sucharbeiten übernehmen lassn.
        Dim ThreadSearch As New Thread_Search(MyDir, FileIO.SearchOption.SearchTopLevelOnly, "*.*", MySep)
        Dim MyThread As New Thread(AddressOf ThreadSearch.SearchDir)
        MyThread.Start()
        Me.Cursor = Cursors.WaitCursor
        Try
            Do
                Application.DoEvents()
                ' Poll until the worker reports completion, with DoEvents keeping the form
                ' responsive. A Tag of "ESC" aborts the running thread and jumps past the
                ' directory listing. Tag starts as " " from the designer, so ToString has a value
                ' here.
                If Me.Tag.ToString = "ESC" AndAlso MyThread.ThreadState = System.Threading.ThreadState.Running Then
                    MyThread.Abort()
                    Me.Tag = ""
                    GoTo ExitDirs
                End If
                ' A folder that cannot be listed stays unopened; SearchDir has told why.
                If ThreadSearch.IsError Then GoTo ExitDirsAndFiles
                If ThreadSearch.IsCompleted Then
                    MyDirs = ThreadSearch.ResultSet
                    ' Reset because the same Thread_Search object is reused for the file search
                    ' below. Otherwise the second loop would see the old flag and finish at once.
                    ThreadSearch.IsCompleted = False
                    Exit Do
                End If
            Loop
            MyCurrentDir = MyDir
            lvDirectories.Items.Clear()
            ' Folders are added before files, so they stay grouped at the top of the list.
            MyDirList.AddRange(MyDirs)
            MyDirList.Sort()
            For Each MyDir In MyDirList
                ' Strip the current folder prefix. Example: MyCurrentDir "C:\Data\" and entry
                ' "C:\Data\Logs" give "Logs".
                Dim MyName As String = MyDir.Substring(MyCurrentDir.Length)
                ' The key is the full path and the text is only the name. Image index 1 marks a
                ' folder; OpenOrShow treats any index above 1 as a file.
                lvDirectories.Items.Add(MyDir, MyName, 1)
            Next
            With lvDirectories
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    .Items(0).Focused = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
ExitDirs:
        MyThread = New Thread(AddressOf ThreadSearch.SearchFilesTopOnly)
        MyThread.Start()
        Try
            Do
                Application.DoEvents()
                If Me.Tag.ToString = "ESC" AndAlso MyThread.ThreadState = System.Threading.ThreadState.Running Then
                    MyThread.Abort()
                    Me.Tag = ""
                    GoTo ExitDirsAndFiles
                End If
                If ThreadSearch.IsCompleted Then
                    MyDirs = ThreadSearch.AllFiles
                    ThreadSearch.IsCompleted = False
                    Exit Do
                End If
            Loop
            'Liste leeren
            MyDirList.Clear()
            MyDirList.AddRange(MyDirs)
            MyDirList.Sort()
            For Each MyDir In MyDirList
                Dim MyName As String = MyDir.Substring(MyCurrentDir.Length)
                'Replay-Datei
                If MyName.Contains("MA_RECORD") Or MyName.Contains("BSP_RECORD") Or MyName.Contains("EN_RECORD") Then
                    lvDirectories.Items.Add(MyDir, MyName, 3)
                ElseIf MyName.Contains(".lnk") Then
                    'Keine Verknüpfungen Anzeigen
                Else
                    lvDirectories.Items.Add(MyDir, MyName, 2)
                End If
            Next
            lvDirectories.Sort()
        Catch ex As Exception
            ErrMsg(ex.Message, "ShowDirsAndFiles")
        End Try
ExitDirsAndFiles:
        Me.Cursor = Cursors.Default
    End Sub

#Region "ToolStripe"

    Private Sub tsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsUp.Click
        OneDirUp()
    End Sub

    Private Sub tsM1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsM1.Click
        ' Shift-click, or an empty slot, stores the current folder; otherwise the stored folder is
        ' opened.
        If My.Computer.Keyboard.ShiftKeyDown Or My.Settings.PathMem1 = "" Then
            My.Settings.PathMem1 = MyCurrentDir
            tsM1.ToolTipText = MyCurrentDir
        Else
            ShowDriveAndDir(My.Settings.PathMem1)
        End If
    End Sub

    Private Sub tsM2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsM2.Click
        If My.Computer.Keyboard.ShiftKeyDown Or My.Settings.PathMem2 = "" Then
            My.Settings.PathMem2 = MyCurrentDir
            tsM2.ToolTipText = MyCurrentDir
        Else
            ShowDriveAndDir(My.Settings.PathMem2)
        End If
    End Sub


    Private Sub tsDrives_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsDrives.SelectedIndexChanged
        'Laufwerk wechseln.
        MyCurrentDrive = tsDrives.SelectedItem.ToString
        ' Cut at "[" and trim. Example: "C:\[System]" gives "C:\". Every entry has a "[" because
        ' Load builds them that way.
        MyCurrentDrive = Trim(MyCurrentDrive.Substring(0, MyCurrentDrive.IndexOf("["c)))
        ShowDirsAndFiles(MyCurrentDrive)
    End Sub
#End Region

End Class
