' Pairs rows from a CSV file loaded into dgvPICT with rows copied from another form's grid into
' dgvTAM, and collects each pair as an upload line in dgvMini. Both loaders append a KeyColumn
' built from a name with spaces removed, a date and an amount. The Match button compares these
' keys, writes an upload line for each equal pair through CreateUploadRecord and then removes both
' rows. The user can also pair rows by hand by Shift-dragging a dgvTAM row onto a dgvPICT row,
' which copies the key across and stores the old key in MemoList so Undo can restore it. The field
' separator, the date separator and the date-part order in mS1 to mS3 are shared state set by the
' two tool-strip combo boxes, so they must match the file's format before it is read or keys are
' rebuilt.
Imports System.IO

Public Class f_USLCC_Matching
    ''' <summary>
    ''' Whole text of the last opened CSV; GetPICTData reads it line by line, so it must be filled
    ''' first.
    ''' </summary>
    Private FileAsString As String = ""
    ''' <summary>
    ''' Separator used to split PURCHASING_DATE into its parts; set from the UI culture in the
    ''' constructor and afterwards by tsDateFormat.
    ''' </summary>
    Private MyDateSeparator As String
    ''' <summary>
    ''' Column separator for splitting CSV lines; only tsFieldSeparator's change handler assigns it,
    ''' ";" for index 0 and "," otherwise.
    ''' </summary>
    Private MyFieldSeparator As String
    ''' <summary>
    ''' Scratch value shared by CreatePICTKey and GetTamaraData: the upper-cased name with all
    ''' spaces removed, e.g. " ab cd " becomes "ABCD".
    ''' </summary>
    Private TravName As String
    Private CountSearched As Integer
    ''' <summary>
    ''' Total of automatically matched pairs; it is not reset in this form, so the status line
    ''' counts across Match runs.
    ''' </summary>
    Private CountMatched As Integer

    Private MDown As Boolean = False
    ''' <summary>
    ''' One entry per drag-and-drop mark since the last Match or Undo; entries hold row indexes, so
    ''' they are only valid while both grids keep their row order.
    ''' </summary>
    Private MemoList As New List(Of MemoLine)
    Private ChangeList As New List(Of ChangeLine)

    ''' <summary>
    ''' Loaded once into fields so every menu item shares these two instances; the drop-down
    ''' handlers tell ticked from unticked by comparing an item's image with bmpCheck.
    ''' </summary>
    Private bmpCheck As Bitmap = My.Resources.CheckNew
    Private bmpTrans As Bitmap = My.Resources.transparent

    Private tsItem As ToolStripItem
    Private ManualMarks As Boolean = False
    Private CellContent As String


    ''' <summary>
    ''' The UI culture is changed before InitializeComponent so the form's localized resources load
    ''' in the chosen language; the date format then starts from that culture's date separator.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer. 
        My.Application.ChangeUICulture(My.Settings.Language)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent call.

        MyDateSeparator = My.Application.Culture.DateTimeFormat.DateSeparator
        If MyDateSeparator = "/" Then
            tsDateFormat.SelectedIndex = 1
        Else
            tsDateFormat.SelectedIndex = 0
        End If
        ' The SelectedIndexChanged handlers below are what set MyFieldSeparator and mS1 to mS3,
        ' which the key code reads.
        tsFieldSeparator.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Undo record for one manual mark: the dgvTAM row index, the dgvPICT row index and the PICT
    ''' key that the drop overwrote.
    ''' </summary>
    Private Class MemoLine
        Private idxT As Integer
        Private idxP As Integer
        Private str As String
        Public Sub New(ByVal _idxT As Integer, ByVal _idxP As Integer, ByVal _str As String)
            idxT = _idxT
            idxP = _idxP
            str = _str
        End Sub
        Public Property RowIndexT() As Integer
            Get
                Return idxT
            End Get
            Set(ByVal value As Integer)
                idxT = value
            End Set
        End Property
        Public Property RowIndexP() As Integer
            Get
                Return idxP
            End Get
            Set(ByVal value As Integer)
                idxP = value
            End Set
        End Property
        Public Property Keyvalue() As String
            Get
                Return str
            End Get
            Set(ByVal value As String)
                str = value
            End Set
        End Property
    End Class

    Private Class ChangeLine
        Private xR As Integer
        Private xC As Integer
        Private str As String

        Public Sub New(ByVal _xR As Integer, ByVal _xC As Integer, ByVal _str As String)
            xR = _xR
            xC = _xC
            str = _str
        End Sub
        Public Property RowIndex() As Integer
            Get
                Return xR
            End Get
            Set(ByVal value As Integer)
                xR = value
            End Set
        End Property
        Public Property CellIndex() As Integer
            Get
                Return xC
            End Get
            Set(ByVal value As Integer)
                xC = value
            End Set
        End Property
        Public Property Keyvalue() As String
            Get
                Return str
            End Get
            Set(ByVal value As String)
                str = value
            End Set
        End Property
    End Class

    '------------------------------------------------------------------------------------------
    '-                                                                                       -
    '-    EVENTS                                                                             -
    '-                                                                                       -
    '------------------------------------------------------------------------------------------

    Private Sub tsbtnOpenPICTFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOpenPICTFile.Click
        ' Reads the whole chosen file into FileAsString and hands parsing to GetPICTData; if the
        ' file cannot be opened the error is reported and the grids are left as they are.
        Dim myOpen As New OpenFileDialog
        Dim myStreamReader As StreamReader
        With myOpen
            .Filter = "*.csv|*.csv"
            If .ShowDialog() = DialogResult.OK Then
                Try
                    myStreamReader = New StreamReader(.FileName)
                Catch ex As Exception
                    ErrMsg(ex.Message, "Open PICT File")
                    Exit Sub
                End Try
                Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the read.
                Application.DoEvents()
                FileAsString = myStreamReader.ReadToEnd
                myStreamReader.Dispose()
                Application.DoEvents()
                GetPICTData()
                Cursor = Cursors.Default
            End If
        End With
    End Sub

    Private Sub dgvTAM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTAM.MouseDown
        Dim grid As DataGridView

        ' A Shift-click with exactly one selected dgvTAM row starts a drag whose data is that
        ' row's index as an Integer; a row already in the marker colour only beeps.
        If My.Computer.Keyboard.ShiftKeyDown Then
            grid = dgvTAM
            If grid.SelectedRows.Count = 1 Then
                If grid.SelectedRows(0).DefaultCellStyle.BackColor = My.Settings.MatchMarkerColor Then
                    Beep()
                Else
                    grid.DoDragDrop(grid.SelectedRows(0).Index, DragDropEffects.Copy)
                End If
            End If
        End If

    End Sub

    Private Sub dgvPICT_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvPICT.DragDrop
        ' mark corresponding row
        Dim pt As Point
        Dim ht As DataGridView.HitTestInfo
        Dim r As Integer
        Dim memLine As MemoLine
        Dim PICTRow As Integer
        ' Index of the dragged dgvTAM row.
        r = CInt(e.Data.GetData("System.Int32", True))
        Try
            pt = dgvPICT.PointToClient(New Point(e.X, e.Y))
            ' HitTest finds the dgvPICT row under the drop point; a drop outside any row gives
            ' RowIndex -1, so the Rows access throws and the Catch reports it.
            ht = dgvPICT.HitTest(pt.X, pt.Y)
            PICTRow = ht.RowIndex
            If (dgvPICT.Rows(PICTRow).DefaultCellStyle.BackColor = My.Settings.MatchMarkerColor) Then
                Beep()
            Else
                ' The PICT key is saved before being overwritten so UndoMemo can put it back.
                memLine = New MemoLine(r, PICTRow, CStr(dgvPICT.Rows(PICTRow).Cells("KeyColumn").Value))
                MemoList.Add(memLine)
                With dgvPICT
                    ' Copying the TAM key into the PICT row makes both keys equal, so the next
                    ' Match pairs these two rows like any automatic match.
                    .Rows(PICTRow).Cells("KeyColumn").Value = dgvTAM.Rows(r).Cells("KeyColumn").Value
                    .Rows(PICTRow).DefaultCellStyle.BackColor = My.Settings.MatchMarkerColor
                    dgvTAM.Rows(r).DefaultCellStyle.BackColor = My.Settings.MatchMarkerColor
                End With
                ManualMarks = True
            End If
        Catch ex As Exception
            ErrMsg(ex.Message, "PICT drag & drop")
        End Try


    End Sub

    Private Sub dgvPICT_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvPICT.DragOver
        ' Only drags carrying an Integer, as started in dgvTAM_MouseDown, are accepted.
        If (e.Data.GetDataPresent(GetType(Integer))) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub tsbtnShowAllTamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShowAllTamara.Click
        Dim col As DataGridViewColumn
        Dim item As ToolStripItem
        Cursor = Cursors.WaitCursor

        Try
            With dgvTAM.Columns
                ' Acts as a toggle: if any column is hidden, all are shown and every menu item
                ' ticked; if all are already visible, the grid falls back to its important
                ' columns.
                If .Count = 0 Then
                    Exit Try
                ElseIf .Count <> .GetColumnCount(DataGridViewElementStates.Visible) Then
                    For Each col In dgvTAM.Columns
                        col.Visible = True
                    Next
                    For Each item In tsbtnTamaraFields.DropDownItems
                        item.Image = bmpCheck
                    Next
                Else
                    ShowImportantFields("T"c)
                End If
            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "View Tamara Details")
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnShowAllPict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShowAllPict.Click
        Dim col As DataGridViewColumn
        Dim item As ToolStripItem
        Cursor = Cursors.WaitCursor

        Try
            With dgvPICT.Columns
                If .Count = 0 Then
                    Exit Try
                ElseIf .Count <> .GetColumnCount(DataGridViewElementStates.Visible) Then
                    For Each col In dgvPICT.Columns
                        col.Visible = True
                    Next
                    For Each item In tsbtnPICTFields.DropDownItems
                        item.Image = bmpCheck
                    Next
                Else
                    ShowImportantFields("P"c)
                End If
            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "View Tamara Details")
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnResizeT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnResizeT.Click
        Cursor = Cursors.WaitCursor
        dgvTAM.AutoResizeColumns()
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnResizeP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnResizeP.Click
        Cursor = Cursors.WaitCursor
        dgvPICT.AutoResizeColumns()
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnPICTFields_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsbtnPICTFields.DropDownItemClicked
        Cursor = Cursors.WaitCursor
        ' Each menu item has the same Name as its column, so the item finds its column directly;
        ' its image is the only record of whether the column is shown.
        If e.ClickedItem.Image.Equals(bmpCheck) Then
            dgvPICT.Columns(e.ClickedItem.Name).Visible = False
            e.ClickedItem.Image = bmpTrans
        Else
            dgvPICT.Columns(e.ClickedItem.Name).Visible = True
            e.ClickedItem.Image = bmpCheck
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnTamaraFields_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsbtnTamaraFields.DropDownItemClicked
        If e.ClickedItem.Image.Equals(bmpCheck) Then
            dgvTAM.Columns(e.ClickedItem.Name).Visible = False
            e.ClickedItem.Image = bmpTrans
        Else
            dgvTAM.Columns(e.ClickedItem.Name).Visible = True
            e.ClickedItem.Image = bmpCheck
        End If
    End Sub

    Private Sub tsbtnReGenerateKeyPICT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnReGenerateKeyPICT.Click
        Dim Row As DataGridViewRow
        For Each Row In dgvPICT.Rows
            ' Rebuilds every PICT key, e.g. after the date format was changed; it stops at the
            ' first row whose key cannot be built, leaving later rows with their old keys.
            If Not CreatePICTKey(Row, "KeyColumn") Then
                Exit Sub
            End If
        Next
    End Sub

    Private Sub tsbtnLCCs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLCCs.Click
        Dim sLCCs As String
        sLCCs = InputBox(My.Resources.MsgLCCCodes, "", My.Settings.MatchMakingAirlines)
        ' InputBox returns an empty string on Cancel, so an empty answer keeps the stored list.
        If sLCCs <> "" Then
            My.Settings.MatchMakingAirlines = sLCCs
        End If
    End Sub

    Private Sub tsbtnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnColor.Click
        ' Rows count as marked by comparing their BackColor with this setting, so after a change
        ' rows tinted with the old colour no longer count as marked.
        If MsgBox(My.Resources.MsgMarksUndone, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            With clDlg
                If .ShowDialog() = DialogResult.OK Then
                    My.Settings.MatchMarkerColor = .Color
                End If
            End With
        End If
    End Sub

    Private Sub tsFieldSeparator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFieldSeparator.SelectedIndexChanged
        If tsFieldSeparator.SelectedIndex = 0 Then
            MyFieldSeparator = ";"
        Else
            MyFieldSeparator = ","
        End If
    End Sub
    Private Sub tsDateFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDateFormat.SelectedIndexChanged
        Try
            ' The three indexes put the split date parts in year, month, day order: with "/" a
            ' date MM/DD/YYYY splits to (MM, DD, YYYY) and parts 2, 0, 1 give YYYYMMDD; with "." a
            ' date DD.MM.YYYY splits to (DD, MM, YYYY) and parts 2, 1, 0 give YYYYMMDD as well.
            If tsDateFormat.SelectedIndex = 1 Then
                MyDateSeparator = "/"
                mS1 = 2
                mS2 = 0
                mS3 = 1
            Else
                MyDateSeparator = "."
                mS1 = 2
                mS2 = 1
                mS3 = 0
            End If
        Catch ex As Exception
            ErrMsg(ex.Message, "Date Format Change")
        End Try
    End Sub

    ''' <summary>
    ''' Positions in the split PURCHASING_DATE taken first, second and third into the PICT key; set
    ''' only by tsDateFormat_SelectedIndexChanged.
    ''' </summary>
    Private mS1 As Integer
    Private mS2 As Integer
    Private mS3 As Integer

    Private Sub tsbtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnUndo.Click
        Dim UndoneCount As Integer
        ' Counted before UndoMemo runs, because it empties MemoList.
        UndoneCount = MemoList.Count
        If UndoMemo() Then
            tsStatusLabel.Text = String.Format(My.Resources.MsgChangesUndone, UndoneCount)
        End If
    End Sub

    Private Sub tsbtnMiniUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnMiniUpload.Click
        Dim myDate As Date = My.Computer.Clock.LocalTime()
        ' Date parts are joined without padding or separators, so hour 9 and minute 5 give "95".
        Dim sDate As String = (myDate.Year & myDate.Month & myDate.Day & myDate.Hour & myDate.Minute & myDate.Second)

        Dim SB As New System.Text.StringBuilder
        Dim mySave As SaveFileDialog = New SaveFileDialog
        Dim mStreamWriter As StreamWriter
        With mySave
            .FileName = "dbi_loop." & sDate
            If .ShowDialog() = DialogResult.OK Then
                mStreamWriter = New StreamWriter(.FileName)
                ' Turning off the new-row placeholder keeps the empty last row out of the file;
                ' both settings are restored afterwards, also when the dialog is cancelled.
                dgvMini.AllowUserToAddRows = False
                dgvMini.ReadOnly = True
                For Each R As DataGridViewRow In dgvMini.Rows
                    For Each C As DataGridViewCell In R.Cells
                        ' Every cell is followed by a semicolon, so a row of n cells gives n
                        ' fields and a trailing separator; a cell without a value gives an empty
                        ' field.
                        If C.Value IsNot Nothing Then SB.Append(C.Value.ToString & "")
                        SB.Append(";")
                    Next
                    mStreamWriter.WriteLine(SB.ToString)
                    ' Setting Length to zero empties the builder for the next row.
                    SB.Length = 0
                Next
                mStreamWriter.Close()
            End If
            dgvMini.AllowUserToAddRows = True
            dgvMini.ReadOnly = False
            .Dispose()
        End With
    End Sub

    Private Sub tsbtnMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnMatch.Click
        If dgvPICT.Rows.Count = 0 Or dgvTAM.Rows.Count = 0 Then
            MsgBox(My.Resources.MsgNoMatches)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim CelPict As DataGridViewCell, CelTAM As DataGridViewCell
        Dim Row As DataGridViewRow

        Try
            ' Sorting puts both grids in key order before the scan; each PICT key is then compared
            ' with the TAM keys in that order and the first equal one is taken.
            dgvPICT.Sort(dgvPICT.Columns("KeyColumn"), System.ComponentModel.ListSortDirection.Ascending)
            dgvTAM.Sort(dgvTAM.Columns("KeyColumn"), System.ComponentModel.ListSortDirection.Ascending)

            My.Application.DoEvents()

            ' Any earlier selection in either grid is cleared first.
            For Each CelPict In dgvPICT.SelectedCells
                CelPict.Selected = False
            Next

            For Each CelPict In dgvTAM.SelectedCells
                CelPict.Selected = False
            Next

            ' Only key cells are selected, so the loops below compare key against key.
            For Each Row In dgvPICT.Rows
                Row.Cells("KeyColumn").Selected = True
            Next

            With dgvTAM
                ' dgvTAM is switched to multi-cell selection so single key cells can be selected;
                ' the end of the run restores full-row, single selection.
                .MultiSelect = True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End With

            For Each Row In dgvTAM.Rows
                Row.Cells("KeyColumn").Selected = True
            Next

        Catch ex As Exception
            ErrMsg(ex.Message, "Matching - Preparation")
            Cursor = Cursors.Default
            Exit Sub
        End Try

        Try

            For Each CelPict In dgvPICT.SelectedCells
                ' The rows' key cells, not dgvTAM.SelectedCells: under Mono removing the row that
                ' holds the current cell resets dgvTAM's selection.
                For Each Row In dgvTAM.Rows
                    CelTAM = Row.Cells("KeyColumn")
                    ' CStr: a PICT row whose key could not be built keeps an empty key cell.
                    If CStr(CelPict.Value) = CStr(CelTAM.Value) Then
                        ' The row is tinted before the upload record is built; if
                        ' CreateUploadRecord fails, the row stays tinted in the grid and the scan
                        ' goes on to later TAM rows.
                        dgvPICT.Rows(CelPict.RowIndex).DefaultCellStyle.BackColor = Color.BlanchedAlmond
                        If CreateUploadRecord(CelTAM.RowIndex, CelPict.RowIndex) Then
                            ' Both rows are removed and the inner loop is left at once, so the TAM
                            ' row collection is not enumerated further after a removal.
                            dgvPICT.Rows.RemoveAt(CelPict.RowIndex)
                            dgvTAM.Rows.RemoveAt(CelTAM.RowIndex)
                            CountMatched += 1
                            lblTamara.Text = dgvTAM.Rows.Count.ToString & " " & My.Resources.StatusRows
                            lblPICT.Text = dgvPICT.Rows.Count.ToString & " " & My.Resources.StatusRows
                            Exit For
                        End If
                    End If
                Next
                CountSearched += 1
                tsStatusLabel.Text = String.Format(My.Resources.StatusMatchedRows, CountMatched, dgvPICT.Rows.Count)
                Application.DoEvents()
            Next
            ' MemoList is emptied because the sort and the removals have changed the row indexes
            ' it stores; marks made before this run can no longer be undone.
            MemoList.Clear()
            ManualMarks = False
            With dgvTAM
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
            dgvPICT.MultiSelect = False
            For Each CelPict In dgvPICT.SelectedCells
                CelPict.Selected = False
            Next
            dgvPICT.MultiSelect = True

            MsgBox(My.Resources.MsgAllMatches)

        Catch ex As Exception
            ErrMsg(ex.Message, "Matching - Run Through")

        End Try

        Cursor = Cursors.Default
    End Sub
    '------------------------------------------------------------------------------------------
    '-                                                                                       -
    '-    PRIVATE FUNCTIONS & SUBS                                                           -
    '-                                                                                       -
    '------------------------------------------------------------------------------------------

    Private Sub GetPICTData()
        ' Parses FileAsString: the first line is the header, which defines dgvPICT's columns and
        ' the PICT field menu, then each accepted data line becomes a row with a newly built key.
        Dim sLine As String
        Dim sCol() As String
        Dim sColHead As String
        Dim iRec As Integer
        Dim sReader As New StringReader(FileAsString)

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        '========================================================================================
        '- Clear data, create columns which shall be filled with PICT data

        Try
            With dgvPICT
                ' Styles are taken from dgvTAM so both grids look alike.
                .DefaultCellStyle = dgvTAM.DefaultCellStyle
                .RowHeadersDefaultCellStyle = dgvTAM.RowHeadersDefaultCellStyle
                .RowHeadersBorderStyle = dgvTAM.RowHeadersBorderStyle
                .RowHeadersWidth = dgvTAM.RowHeadersWidth
                .ColumnHeadersHeight = dgvTAM.ColumnHeadersHeight
                .ColumnHeadersHeightSizeMode = dgvTAM.ColumnHeadersHeightSizeMode
                .ColumnHeadersDefaultCellStyle = dgvTAM.ColumnHeadersDefaultCellStyle

                ' Loading a file replaces all earlier PICT rows and columns, and their menu items.
                .Rows.Clear()
                .Columns.Clear()
                tsbtnPICTFields.DropDownItems.Clear()
            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "Get PICT data - Design")
        End Try

        Try
            sLine = sReader.ReadLine
            sCol = Split(sLine, MyFieldSeparator)
            ' Fewer than ten fields after the split is taken as a sign that the file uses the
            ' other separator; Yes flips both combo boxes and splits again, any other answer stops
            ' the load with the grid already cleared.
            If sCol.Length < 10 Then
                Select Case MsgBox("The file has a different local setting." & vbCrLf & "Change?", MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        '-- should switch field & date separtors
                        tsDateFormat.SelectedIndex = (tsDateFormat.SelectedIndex - 1) * -1
                        ' (i - 1) * -1 maps 0 to 1 and 1 to 0; the change handlers then set the
                        ' new separators, so the header is split again with the new field
                        ' separator, and the result is not checked a second time.
                        tsFieldSeparator.SelectedIndex = (tsFieldSeparator.SelectedIndex - 1) * -1
                        sCol = Split(sLine, MyFieldSeparator)
                    Case MsgBoxResult.Cancel, MsgBoxResult.Abort, MsgBoxResult.Ignore, MsgBoxResult.No
                        Exit Sub
                End Select
            End If
            For i As Integer = 0 To sCol.Length - 1
                ' Column names are the upper-cased headers with dots dropped and spaces turned
                ' into underscores, e.g. "Purchasing Date" becomes PURCHASING_DATE; CreatePICTKey,
                ' CreateUploadRecord and ShowImportantFields find columns by these names.
                sColHead = Replace(Replace(sCol(i).ToUpper, ".", ""), " ", "_")
                iRec = dgvPICT.Columns.Add(sColHead, sCol(i))
                With dgvPICT.Columns(iRec)
                    ' Each menu item gets its column's Name and is added in column order, so an
                    ' item's index equals its column's index, which ShowImportantFields relies on.
                    tsItem = tsbtnPICTFields.DropDownItems.Add(.HeaderText, bmpTrans)
                    tsItem.Name = .Name
                    tsItem.Text = .HeaderText
                End With
            Next
            ' KeyColumn is added after all file columns and starts ticked in the menu.
            iRec = dgvPICT.Columns.Add("KeyColumn", "Key Column")
            dgvPICT.Columns(iRec).Width = 400
            tsItem = tsbtnPICTFields.DropDownItems.Add("Key Column", bmpCheck)
            tsItem.Name = "KeyColumn"
            tsItem.Text = "Key Column"
        Catch ex As Exception
            ErrMsg(ex.Message, "Get PICT Data / Read Header & Create Column")
            Exit Sub
        End Try

        '========================================================================================
        '- Read PICT data lines to dgvPICT
        Try
            lblPICT.Text = My.Resources.StatusReadFile
            Application.DoEvents()
            sLine = sReader.ReadLine
            ' Reading stops at the end of the text or at the first empty line; lines after an
            ' empty line are not loaded.
            Do While Not ((sLine Is Nothing) Or sLine = "")
                sCol = Split(sLine, MyFieldSeparator)
                ' Only lines whose fourth field starts with one of these five prefixes are loaded
                ' and the rest are skipped; a fourth field shorter than three characters throws,
                ' and the Catch ends the load.
                Select Case sCol(3).Substring(0, 3)
                    Case "279", "332", "526", "S00", "T00"
                    Case Else
                        sLine = sReader.ReadLine()
                        Continue Do
                End Select

                ' Fields fill the columns by position, leaving KeyColumn for CreatePICTKey.
                iRec = dgvPICT.Rows.Add(sCol)
                If Not CreatePICTKey(dgvPICT.Rows(iRec), "KeyColumn") Then
                    ' A row whose key cannot be built ends the load; that row keeps an empty key
                    ' and the important-column view is not applied.
                    Exit Try
                End If
                sLine = sReader.ReadLine()
            Loop

            ShowImportantFields("P"c)
        Catch ex As Exception
            ErrMsg(ex.Message, "Get PICT Data / Read data lines")
        End Try

        lblPICT.Text = dgvPICT.Rows.Count.ToString & " " & My.Resources.StatusRows
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the PICT key from name, date parts in mS1, mS2, mS3 order and amount, and writes it
    ''' into KeyCol; returns False after reporting if a source column is missing, a value is Nothing
    ''' or the date has too few parts.
    ''' </summary>
    Private Function CreatePICTKey(ByVal nRow As DataGridViewRow, ByVal KeyCol As String) As Boolean
        Dim sPrice As String, sDateParts() As String
        With nRow
            Try
                ' Dots and commas are both dropped before Val, so "1.234,50" and "1,234.50" both
                ' give 123450; the key amount thus carries any decimals as plain digits.
                sPrice = Replace(Replace(.Cells("AMOUNT").Value.ToString, ".", ""), ",", "")
                sDateParts = Split(.Cells("PURCHASING_DATE").Value.ToString.Trim, MyDateSeparator)
                TravName = Replace(.Cells("INFO").Value.ToString.ToUpper.Trim, " ", "")
            Catch ex As Exception
                ErrMsg(ex.Message, "Create PICT Key (1)")
                Return False
            End Try

            Try
                ' A date written with a separator other than MyDateSeparator splits into one part,
                ' so index 2 is out of range and this Catch returns False; otherwise name ABCD,
                ' parts YYYY, MM, DD and amount 123450 give ABCDYYYYMMDD123450.
                .Cells(KeyCol).Value = TravName & sDateParts(mS1) & sDateParts(mS2) & sDateParts(mS3) & Val(sPrice).ToString
            Catch ex As Exception
                ErrMsg(ex.Message, "Create PICT Key (2)")
                Return False
            End Try

            Return True
        End With
    End Function

    ''' <summary>
    ''' Copies the columns of the given grid, plus the rows whose cell at TamParNo begins with three
    ''' characters found in the MatchMakingAirlines setting, into dgvTAM, then builds each copied
    ''' row's key.
    ''' </summary>
    Public Sub GetTamaraData(ByVal dgv As DataGridView)
        '========================================================================================
        '- Copy Columns from existing Grid

        Cursor = Cursors.WaitCursor

        Dim TamParNo As Integer, iCol As Integer, iRec As Integer
        Dim col As DataGridViewColumn

        Try
            With dgvTAM
                .DefaultCellStyle = dgv.DefaultCellStyle
                .RowHeadersDefaultCellStyle = dgv.RowHeadersDefaultCellStyle
                .RowHeadersBorderStyle = dgv.RowHeadersBorderStyle
                .RowHeadersWidth = dgv.RowHeadersWidth
                .ColumnHeadersHeight = dgv.ColumnHeadersHeight
                .ColumnHeadersHeightSizeMode = dgv.ColumnHeadersHeightSizeMode
                .ColumnHeadersDefaultCellStyle = dgv.ColumnHeadersDefaultCellStyle
            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "Get Tamara Data - Design")
        End Try

        ' Columns are added in source order, so a cell's ColumnIndex in dgv addresses the same
        ' column in dgvTAM when values are copied below, and menu item indexes match column
        ' indexes.
        For Each col In dgv.Columns
            iCol = dgvTAM.Columns.Add(col.Name, col.HeaderText)
            tsItem = tsbtnTamaraFields.DropDownItems.Add(col.HeaderText, bmpTrans)
            tsItem.Name = col.Name
            tsItem.Text = col.HeaderText
        Next
        ' iCol keeps KeyColumn's index for writing the key below.
        iCol = dgvTAM.Columns.Add("KeyColumn", "Key Column")
        tsItem = tsbtnTamaraFields.DropDownItems.Add("Key Column", bmpCheck)
        tsItem.Name = "KeyColumn"
        tsItem.Text = "Key Column"

        '========================================================================================
        '- Read Tamara Data lines to dgvTAM

        If dgv.FindForm.Name.Contains("13") Then
            TamParNo = 5
        Else
            TamParNo = 6
        End If

        lblTamara.Text = My.Resources.StatusReadFile
        Application.DoEvents()

        For Each row As DataGridViewRow In dgv.Rows
            ' Contains is a substring test on the whole setting string, so any separator may stand
            ' between the codes.
            If My.Settings.MatchMakingAirlines.Contains(row.Cells(TamParNo).Value.ToString.Substring(0, 3)) Then
                iRec = dgvTAM.Rows.Add()
                For Each cell As DataGridViewCell In row.Cells
                    dgvTAM.Rows.Item(iRec).Cells(cell.ColumnIndex).Value = cell.Value
                Next
                With dgvTAM.Rows(iRec)
                    TravName = Replace(.Cells("TRAVELLER_NAME").Value.ToString.ToUpper.Trim, " ", "")
                    ' The TAM key joins the name, PURCHASE_DATE exactly as stored and Val of the
                    ' amount text; Val reads digits with a dot as decimal point and stops at the
                    ' first other character, so "1,234" gives 1.
                    .Cells(iCol).Value = TravName & .Cells("PURCHASE_DATE").Value.ToString.Trim & Val(.Cells("TRANSACTION_AMOUNT").Value.ToString).ToString
                End With
            End If
        Next
        ShowImportantFields("T"c)
        lblTamara.Text = dgvTAM.Rows.Count.ToString & " " & My.Resources.StatusRows
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores each memo entry's PICT key and clears the tint on both rows, then empties MemoList;
    ''' on an exception, entries already restored stay restored, MemoList is kept and False is
    ''' returned.
    ''' </summary>
    Private Function UndoMemo() As Boolean
        Cursor = Cursors.WaitCursor
        Try
            For Each item As MemoLine In MemoList
                dgvPICT.Rows(item.RowIndexP).Cells("KeyColumn").Value = item.Keyvalue
                dgvPICT.Rows(item.RowIndexP).DefaultCellStyle.BackColor = Color.Empty
                dgvTAM.Rows(item.RowIndexT).DefaultCellStyle.BackColor = Color.Empty
            Next
            MemoList.Clear()
            Cursor = Cursors.Default
            ManualMarks = False
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrMsg(ex.Message, "Undo Memo")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Appends one dgvMini line for a matched pair: four PICT fields and the TAM invoice number in
    ''' the first five cells, then one cell per two-character code in MISSING_DBI; tsbtnMatch_Click
    ''' calls it before removing the rows.
    ''' </summary>
    Private Function CreateUploadRecord(ByVal TAMRow As Integer, ByVal PICTRow As Integer) As Boolean
        Dim rowPICT As DataGridViewRow = dgvPICT.Rows(PICTRow)
        Dim rowTam As DataGridViewRow = dgvTAM.Rows(TAMRow)
        ' The row is added up front, and the Catch removes it again so a failed pair leaves no
        ' partial line.
        Dim rowMini As DataGridViewRow = dgvMini.Rows(dgvMini.Rows.Add())
        Dim iChar As Integer

        Try
            With rowMini
                .Cells(0).Value = rowPICT.Cells("USED_ACCT-NO").Value.ToString
                .Cells(1).Value = rowPICT.Cells("TICKET-NO").Value.ToString
                .Cells(2).Value = rowPICT.Cells("FEP-SEGMENT").Value.ToString
                .Cells(3).Value = rowPICT.Cells("INFO").Value.ToString
                ' Uses INVOICE_NUMBER when dgvTAM has that column, else MERCHANT_INVOICE_NUMBER.
                .Cells(4).Value = rowTam.Cells(If(dgvTAM.Columns.Contains("INVOICE_NUMBER"), "", "MERCHANT_") & "INVOICE_NUMBER").Value.ToString
            End With
            Dim sDBiC(1) As Char
            Dim mReader As New StringReader(rowPICT.Cells("MISSING_DBI").Value.ToString)
            ' MISSING_DBI is read two characters at a time: a pair XY fills dgvMini's column named
            ' XY from dgvTAM's column DBI_XY, and Read returning 0 at the end of the text stops
            ' the loop.
            iChar = mReader.Read(sDBiC, 0, 2)
            Do While iChar <> 0
                rowMini.Cells(sDBiC(0) & sDBiC(1)).Value = rowTam.Cells("DBI_" & sDBiC(0) & sDBiC(1)).Value.ToString
                iChar = mReader.Read(sDBiC, 0, 2)
            Loop
            Return True
        Catch ex As Exception
            ErrMsg(ex.Message, "Create Upload Record")
            dgvMini.Rows.Remove(rowMini)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Hides every column of the chosen grid ("P" for dgvPICT, "T" for dgvTAM) and shows only the
    ''' four columns its key is built from, ticking their menu items by column index; any other
    ''' character changes nothing.
    ''' </summary>
    Private Sub ShowImportantFields(ByVal Grid As Char)
        '========================================================================================
        '- initially show important columns

        Try
            Dim MyGrid As DataGridView, col As DataGridViewColumn

            Select Case Grid
                Case "P"c
                    MyGrid = dgvPICT
                    For Each col In MyGrid.Columns
                        col.Visible = False
                    Next
                    With MyGrid
                        ' A missing column leaves col as Nothing, so the next line throws and the
                        ' Catch reports it.
                        col = .Columns("AMOUNT")
                        col.Visible = True
                        tsbtnPICTFields.DropDownItems(col.Index).Image = bmpCheck
                        col = .Columns("PURCHASING_DATE")
                        col.Visible = True
                        tsbtnPICTFields.DropDownItems(col.Index).Image = bmpCheck
                        col = .Columns("INFO")
                        col.Visible = True
                        tsbtnPICTFields.DropDownItems(col.Index).Image = bmpCheck
                        col = .Columns("KeyColumn")
                        col.Visible = True
                        tsbtnPICTFields.DropDownItems(col.Index).Image = bmpCheck
                    End With
                Case "T"c
                    MyGrid = dgvTAM
                    For Each col In MyGrid.Columns
                        col.Visible = False
                    Next
                    With MyGrid
                        col = .Columns("PURCHASE_DATE")
                        col.Visible = True
                        tsbtnTamaraFields.DropDownItems(col.Index).Image = bmpCheck
                        col = .Columns("TRAVELLER_NAME")
                        col.Visible = True
                        tsbtnTamaraFields.DropDownItems(col.Index).Image = bmpCheck
                        col = .Columns("TRANSACTION_AMOUNT")
                        col.Visible = True
                        tsbtnTamaraFields.DropDownItems(col.Index).Image = bmpCheck
                        col = .Columns("KeyColumn")
                        col.Visible = True
                        tsbtnTamaraFields.DropDownItems(col.Index).Image = bmpCheck
                    End With

            End Select
        Catch ex As Exception
            ErrMsg(ex.Message, "Show Important Fields")
        End Try
    End Sub

End Class
