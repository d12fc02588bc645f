' Lists logical files in a grid and opens their files, either in an internal viewer or in an
' external editor. Drops come from three sources: an Explorer file drop, a dragged mail attachment
' whose contents are written to a temporary file, or a List(Of String) from the internal browser.
' Each source passes its paths one at a time to c_ReadFiles.ReadFile_Step_2. MouseDown and MouseUp
' keep the MousePressed flag, which lets GetRowEditFile choose between the row under the context
' menu and the selected row. Both editor buttons build the file path by joining grid cells 8 and
' 6.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Public Class f_FilesList
    Dim MainForm As f_Main = MdiParent
    Dim TAMVersion As Short = 14  '.10-.14 = 1.6
    Dim MySep As String = System.IO.Path.DirectorySeparatorChar
    Dim SplitString() As String
    Dim OpenDir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Dim MyBasepath As String = AppDomain.CurrentDomain.BaseDirectory
    Dim ofd As New OpenFileDialog()
    Dim SelFilesCounter As Integer
    Dim sReader As StreamReader
    Dim TAMARAFileName As String
    Dim TAMARAFullName As String
    Dim LineType As Char
    Dim LineString As String
    Dim LineLength As Integer
    Dim LineCount As Integer = 0
    Dim Merchant As String
    Dim LogicalFileType As Char
    Dim TAMARAVersion As String
    Dim FormsCounter As Integer = 0
    Dim LogicalFileCounter As Integer = 0
    Dim TAMForm As Form
    Dim MousePressed As Boolean = False
    Dim MyRow As DataGridViewRow
    Dim MyCol As New DataGridViewTextBoxColumn
    Dim MyCell As DataGridViewCell
    Dim CHeader As Integer = 2
    Dim CDetail As Integer = 2
    Dim CTrailer As Integer = 2
    Dim CError As Integer = 2
    Dim ColumnCount As Integer
    Dim ColumnLength As Integer
    Dim i As Integer
    Dim id As Integer
    ''' <summary>
    ''' Colour passed to PaintMDIGrid each time the form is activated.
    ''' </summary>
    Public GridColor As Color
    Dim MySReader As StringReader
    Dim MyFileAsString As String = ""
    Dim LineLengthDef As Integer = 0
#Region "ExtractIcon"
    ''' <summary>
    ''' Shell flags: SHGFI_ICON combined with SHGFI_SMALLICON asks for the small icon handle in
    ''' hIcon.
    ''' </summary>
    Const SHGFI_ICON = &H100
    Const SHGFI_SMALLICON = &H1
    Const SHGFI_LARGEICON = &H0
    Dim nIndex As Integer = 0
    ''' <summary>
    ''' Layout passed by reference to SHGetFileInfo, so field order and the fixed string sizes must
    ''' match the native structure; with Declare Auto the strings are marshalled in the platform's
    ''' character width.
    ''' </summary>
    Private Structure SHFILEINFO
        Dim hIcon As IntPtr ' : icon
        Dim iIcon As Integer ' : icoIndex
        Dim dwAttributes As Integer ' : SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=260)> Dim szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=80)> Dim szTypeName As String
    End Structure
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
#End Region
    Public Sub New()
        MyBase.New()
        ' The UI culture is set before InitializeComponent so that localized resources load in the
        ' chosen language.
        My.Application.ChangeUICulture(My.Settings.Language)
        InitializeComponent()

        'Put any initialization after InitalizeComponent() call

        Tag = ""
        ' Restores the external editor button's icon from the stored editor path at start-up.
        If My.Settings.EditorPath <> "" Then
            GetFileIcon(My.Settings.EditorPath)
        End If

    End Sub
    Private Sub f_FilesList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        EnableItems(False)
        PaintMDIGrid(Me, GridColor)
    End Sub

    Private Sub f_FilesList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this list ends the whole application; the main window's closing ends it itself
        ' (under Mono an exit in its middle fails on the disposed main window). Mono closes this
        ' form again from Application.Exit, which is not passed on a second time.
        Static Exiting As Boolean
        ' Exiting is Static, so it keeps its value between calls and Application.Exit is started
        ' at most once.
        If Not Exiting And e.CloseReason <> CloseReason.MdiFormClosing Then Exiting = True : Application.Exit()
    End Sub

    Private Sub dgvLogicalFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLogicalFiles.DoubleClick
        ShowForms(Me)
    End Sub
    Private Sub dgvLogicalFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvLogicalFiles.DragDrop
        'Beim Loslassen wird die Datei gleich geöffnet
        Dim i As Integer
        Dim FilesCount As Integer
        Dim FirstPath As String = ""
        Dim SingleFile As Boolean = False
        'Check for FileDrop from Windows Explorer
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim File() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' FilesCount holds the last index, not the count: three dropped files give 2, so the
            ' loop runs 0 to 2 and the status shows "1 of 3" through "3 of 3".
            FilesCount = File.Length - 1
            If FilesCount > 0 Then
                SingleFile = False
            Else
                SingleFile = True
            End If
            FirstPath = My.Settings.PathRead

            Dim objRF_FFD As c_ReadFiles
            For i = 0 To FilesCount
                StatusLabelMain.Text = String.Format(My.Resources.MsgFilesToRead, i + 1, FilesCount + 1)
                objRF_FFD = New c_ReadFiles
                ' Exit For keeps i at the failing index; after a full run i is FilesCount + 1.
                ' Example: three files with a failure on the second leave i = 1, which is less
                ' than 3, so the "not all read" message is shown.
                If Not objRF_FFD.ReadFile_Step_2(File(i), SingleFile) Then Exit For
            Next i
            If i < FilesCount + 1 Then
                StatusLabelMain.Text = My.Resources.MsgFilesNotAllRead
            Else
                StatusLabelMain.Text = My.Resources.StatusIdle
            End If
        ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
            'Check for FileDrop from Outlook
            Dim ms As MemoryStream = e.Data.GetData("FileContents")
            Dim z As Integer = 0
            ' The array is sized to the stream length and filled one byte at a time from the
            ' current stream position.
            Dim bytes(ms.Length - 1) As Byte
            Dim TmpPath As String = System.IO.Path.GetTempFileName()
            Do While (z < ms.Length)
                bytes(z) = Convert.ToByte(ms.ReadByte())
                z = z + 1
            Loop
            Dim fileStream As New StreamWriter(TmpPath)
            With fileStream
                ' The bytes are written as they came, so ReadFile_Step_2 decodes them itself.
                .BaseStream.Write(bytes, 0, bytes.Length)
                .Flush()
                .Close()
                .Dispose()
            End With

            Dim objRF_FFD_FD_O As New c_ReadFiles
            ' SingleFile is never set in this branch, so it is still False here. The temporary
            ' file is deleted on both the failure path and the success path.
            If Not objRF_FFD_FD_O.ReadFile_Step_2(TmpPath, SingleFile) Then My.Computer.FileSystem.DeleteFile(TmpPath) : Exit Sub

            My.Computer.FileSystem.DeleteFile(TmpPath)
        ElseIf e.Data.GetDataPresent(GetType(List(Of String))) Then
            'Check for DragDrop from internal Browser
            Try

                Dim FilesToRead As New List(Of String)
                FilesToRead = CType(e.Data.GetData(GetType(List(Of String))), List(Of String))
                FilesCount = FilesToRead.Count

                ' Substring over the whole length gives the complete first entry, file or folder,
                ' which is stored as the read path.
                My.Settings.PathRead = FilesToRead(0).Substring(0, FilesToRead(0).Length)

                ' Here FilesCount is the real count, so the single-file test is > 1 rather than >
                ' 0 as in the Explorer branch.
                If FilesCount > 1 Then
                    SingleFile = False
                Else
                    SingleFile = True
                End If
                For i = 0 To FilesCount - 1
                    'Check if File or Directory
                    StatusLabelMain.Text = String.Format(My.Resources.MsgFilesToRead, i + 1, FilesCount)
                    If My.Computer.FileSystem.FileExists(FilesToRead(i)) Then
                        Dim objRF_OU As New c_ReadFiles
                        If Not objRF_OU.ReadFile_Step_2(FilesToRead(i), SingleFile) Then Exit For

                    ElseIf My.Computer.FileSystem.DirectoryExists(FilesToRead(i)) Then
                        ' A folder is searched recursively and every file found is read with
                        ' SingleFile False. The result is not checked, so one failure does not
                        ' stop the remaining files.
                        Dim MyDirectory As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(FilesToRead(i), FileIO.SearchOption.SearchAllSubDirectories)
                        Dim objRF_LF_DragDrop As New c_ReadFiles
                        For Each foundFile As String In MyDirectory
                            objRF_LF_DragDrop.ReadFile_Step_2(foundFile, False)
                        Next foundFile
                    End If
                Next i
                ' After a full loop i equals FilesCount; a smaller value means Exit For stopped at
                ' a file that failed.
                If i < FilesCount Then
                    StatusLabelMain.Text = My.Resources.MsgFilesNotAllRead
                Else
                    StatusLabelMain.Text = My.Resources.StatusIdle
                End If

            Catch ex As Exception
                ErrMsg(ex.Message, "Logical Files.DragDrop")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Accepts the same three formats that DragDrop handles; for any other data Effect is not
    ''' changed.
    ''' </summary>
    Private Sub dgvLogicalFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvLogicalFiles.DragEnter
        'Daten zulassen?
        If e.Data.GetDataPresent(DataFormats.FileDrop) Or _
        e.Data.GetDataPresent("FileGroupDescriptor") Or _
        e.Data.GetDataPresent(GetType(List(Of String))) Then
            'Ja, also das Icon entsprechend ändern
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub tsbtnOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnOpenFile.Click
        ShowForms(Me)
    End Sub

    ''' <summary>
    ''' The menu is cancelled when the grid is empty or no row can be resolved; otherwise the
    ''' resolved row is selected so that later actions work on it.
    ''' </summary>
    Private Sub ctxFilesList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxFilesList.Opening
        With dgvLogicalFiles
            If .Rows.Count = 0 Then
                e.Cancel = True
            End If
            If GetRowEditFile() = -1 Then
                e.Cancel = True
            Else
                .Rows(GetRowEditFile()).Selected = True
            End If
        End With
    End Sub
    Private Sub tsbtnDeleteFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnDeleteFile.Click
        ClearFileList(Me)
    End Sub
    ''' <summary>
    ''' Returns the row to work on, or -1 when the grid is empty, when the hit test misses every
    ''' row, or when an error occurs.
    ''' </summary>
    Private Function GetRowEditFile() As Integer
        Try
            With dgvLogicalFiles
                If .Rows.Count = 0 Then
                    Return -1
                End If

                Dim s As Point
                Dim Ht As DataGridView.HitTestInfo
                If MousePressed Then
                    ' While a button is held, the context menu's screen position is converted to
                    ' grid coordinates and hit-tested, so a right-click picks the row under the
                    ' menu.
                    s = .PointToClient(New Point(ctxFilesList.Left, ctxFilesList.Top))
                    Ht = .HitTest(s.X, s.Y)
                    Return Ht.RowIndex
                Else
                    ' If nothing is selected, this throws. The error is shown and the function
                    ' then returns -1.
                    Return .SelectedRows(0).Index
                End If
            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "Get Row Edit File")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Asks the shell for the small icon of the given file, wraps it in an ImageList and puts the
    ''' image on the editor button.
    ''' </summary>
    Private Function GetFileIcon(ByVal mName As String) As Boolean
        Dim Imgs As New ImageList
        Dim hImg As IntPtr
        Dim Info As New SHFILEINFO

        hImg = SHGetFileInfo(mName, 0, Info, Marshal.SizeOf(Info), SHGFI_ICON Or SHGFI_SMALLICON)
        ' A file that is gone gives no icon; the button keeps its image.
        If hImg = IntPtr.Zero Then Return False
        Dim ObjIcon As Icon = Icon.FromHandle(Info.hIcon)
        Imgs.Images.Add(ObjIcon)

        tsbtnOpenInEditor.Image = Imgs.Images(0)
    End Function

    Private Sub dgvLogicalFiles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvLogicalFiles.MouseDown
        ' Set while any mouse button is down on the grid; read by GetRowEditFile.
        MousePressed = True
    End Sub

    Private Sub dgvLogicalFiles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvLogicalFiles.MouseUp
        MousePressed = False
    End Sub
    Private Sub tsbtnInternalEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnInternalEditor.Click
        Cursor = Cursors.WaitCursor

        Try
            ' GetRowEditFile shows its own error and returns -1; indexing with -1 then throws, and
            ' the Catch below reports that too.
            Dim MyRow As DataGridViewRow = dgvLogicalFiles.Rows(GetRowEditFile())
            Dim MyStreamReader As New StreamReader(MyRow.Cells(8).Value.ToString & MyRow.Cells(6).Value.ToString)
            Dim MyString As String = MyStreamReader.ReadToEnd()
            MyStreamReader.Close()
            ' Each space is replaced by a middle dot (Chr(183)) so that blanks can be seen in the
            ' viewer.
            MyString = MyString.Replace(" "c, Chr(183))
            ' Cell 1 is passed to the viewer as an integer together with the file text.
            Dim FormChild As New f_OriginalShow(MyString, CInt(MyRow.Cells(1).Value))

            FormChild.Text = MyRow.Cells(8).Value.ToString & MyRow.Cells(6).Value.ToString

            ' The viewer becomes a sibling child window under the same MDI parent.
            FormChild.MdiParent = MdiParent
            FormChild.Show()
            MyRow = Nothing
        Catch ex As Exception
            ErrMsg(ex.Message, "Internal Editor")
        End Try
        ' Reached after the Try block on both success and error, so the wait cursor is always
        ' reset.
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnExternalEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnExternalEditor.Click
        Dim odExternalEditor As OpenFileDialog
        ' The user is asked for an editor only while none is stored. A cancelled dialog leaves the
        ' path empty, and the Shell call below then fails inside the Try.
        If My.Settings.EditorPath = "" Then
            odExternalEditor = New OpenFileDialog
            With odExternalEditor
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
                .Filter = "*.exe|*.exe"
                If .ShowDialog = DialogResult.OK Then
                    My.Settings.EditorPath = .FileName
                    GetFileIcon(.FileName)
                End If
            End With
        End If

        Cursor = Cursors.WaitCursor

        Try
            ' Uses the first selected row directly, not GetRowEditFile, so a right-click on an
            ' unselected row does not choose the file.
            Dim MyRow As DataGridViewRow = dgvLogicalFiles.SelectedRows(0)

            ' Both the editor path and the file path are wrapped in quotes so that paths with
            ' spaces reach Shell as single arguments.
            Shell("""" & My.Settings.EditorPath & """ """ & MyRow.Cells(8).Value.ToString & MyRow.Cells(6).Value.ToString & """", AppWinStyle.NormalFocus)
            MyRow = Nothing
        Catch ex As Exception
            ErrMsg(ex.Message, "Open in Editor")
        End Try
        Cursor = Cursors.Default
    End Sub
End Class
