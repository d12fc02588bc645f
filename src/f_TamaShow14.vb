''' <summary>
''' An MDI child window that shows one file in several grids: a single-row header, a single-row
''' trailer, a detail grid, a grid of field descriptions for the selected detail row, and an error
''' list. Entering a detail row loads that row's fields into lstServiceDescription through
''' LoadSDRow, using the FILE_TYPE value from the header row. Edited cells are checked through
''' ValidateOneCell or ValidationOnly, or, when CorrectionStatus is False, only right-padded with
''' spaces to their MaxInputLength. Clicking an error entry selects and scrolls to the detail row
''' whose first cell holds that number. Filtering goes through a Thread_Filter bound to this form,
''' and NormalBehaviour is cleared while it runs so that row entry does not reload descriptions;
''' selected rows can also be copied between detail grids by dragging.
''' </summary>
Public Class f_TamaShow14
    Public SelectedColor As Color = Color.Chartreuse
    Public SelectedRowShow As Integer = 0
    Public NormalBehaviour As Boolean = True
    Public GridColor As Color = My.Settings.GridColor
    Private MyFilt As Thread_Filter
    Public CorrectionStatus As Boolean = True

    Public Sub New()
        My.Application.ChangeUICulture(My.Settings.Language)
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        ' Each of these grids is made exactly as tall as its column headers plus one template row,
        ' so it shows a single record row.
        lstHeader.Height = lstHeader.ColumnHeadersHeight + lstHeader.RowTemplate.Height
        lstTrailer.Height = lstTrailer.ColumnHeadersHeight + lstTrailer.RowTemplate.Height

        Dim col As DataGridViewColumn
        Dim colNo As Integer = 0
        ' Every column except the first gets its index appended to its header, so column 3 headed
        ' "Name" becomes "Name [3]", while column 0 keeps its text.
        For Each col In lstDetail.Columns
            If colNo > 0 Then
                col.HeaderText = col.HeaderText + " [" + colNo.ToString + "]"
            End If
            colNo += 1
        Next col
        ' The filter is built after InitializeComponent because it is handed this form, whose
        ' controls must already exist.
        MyFilt = New Thread_Filter(Me)
        ' Mono raises DropDownItemClicked for menu items only: a filter entry's own Click (after Mono closed the menu) stands for it.
        AddHandler tsFilter.DropDown.ItemAdded, Sub(s, a) AddHandler a.Item.Click, Sub(i, x) tsFilter_DropDownItemClicked(tsFilter, New ToolStripItemClickedEventArgs(a.Item))
        ' This needs at least 50 detail columns; with fewer, indexing column 49 throws inside the
        ' constructor.
        lstDetail.Columns(49).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
    End Sub

    ''' <summary>
    ''' f_Main.FollowActiveChild loads this window's own colour, row and correction choices into the
    ''' shared settings, so those settings always follow the active window.
    ''' </summary>
    Private Sub f_TamaShow14_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        MyFunctions.EnableItems(True)
        PaintMDIGrid(Me, GridColor)
    End Sub

    Private Sub f_TamaShow14_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled here and handed to CloseFormFake, so a close request never
        ' disposes the window through this path; the main window's closing closes it.
        If e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        e.Cancel = True
        CloseFormFake(Me)
    End Sub

    Private Sub lstDetail_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDetail.CellClick
        ' Mono: a left grid disposes its focused editing control and no control keeps the focus.
        If Not lstDetail.ContainsFocus Then lstDetail.Focus()
        Dim i As Integer = e.ColumnIndex
        Dim j As Integer = e.RowIndex
        ' SelectOrMark takes the row index before the column index, the reverse of the order in
        ' which they are read from the event.
        SelectOrMark(lstDetail, j, i, tslStatus)
    End Sub

    Private Sub lstDetail_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDetail.CellValidated
        Dim tmpString As String
        Dim tmp As DataGridViewTextBoxCell
        ' Nothing is validated or padded while the whole grid is read-only or while the main
        ' status label shows "...".
        If lstDetail.ReadOnly = True Then Exit Sub
        If StatusLabelMain.Text = "..." Then Exit Sub
        ' With CorrectionStatus True the cell goes through full validation; otherwise its value is
        ' only padded to its maximum length.
        If CorrectionStatus = True Then
            If lstDetail.CurrentCell.ReadOnly = True Then Exit Sub
            tmp = lstDetail.CurrentCell
            ValidateOneCell(tmp, Me.Name, "lstDetail")
        Else
            tmpString = ""
            tmp = lstDetail.CurrentCell
            ' Mono raises CellValidated before it stores the typed value (Windows after): pad it once stored.
            Dim Edited As DataGridViewTextBoxCell = tmp
            ' The lambda captures Edited rather than reading CurrentCell later, so the deferred
            ' padding still lands on the edited cell even if the current cell has moved by then.
            If tmp.IsInEditMode Then BeginInvoke(New MethodInvoker(Sub() Edited.Value = CStr(Edited.Value).PadRight(Edited.MaxInputLength, " "c))) : Exit Sub
            If Not IsNothing(tmp.Value) Then tmpString = tmp.Value.ToString + ""
            ' With MaxInputLength 5, "AB" becomes "AB" followed by three spaces; a value already
            ' at or beyond the limit is left unchanged.
            If tmpString.Length < tmp.MaxInputLength Then tmp.Value = tmpString.PadRight((tmp.MaxInputLength), " "c)
            tmp = Nothing
        End If
    End Sub

    Private Sub lstDetail_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstDetail.DragDrop
        Dim row As DataGridViewRow = New DataGridViewRow
        Dim lst As New List(Of DataGridViewRow)()
        ' The data is fetched by the same List(Of DataGridViewRow) type that DragOver checks for
        ' and that MouseDown places in the drag.
        lst = CType(e.Data.GetData(lst.GetType), List(Of DataGridViewRow))
        Dim cell As DataGridViewCell

        Try
            For Each row In lst
                ' Each dropped row is appended at the end, and its values are copied as strings by
                ' column index. A cell whose value is Nothing throws, the message box reports it,
                ' and rows copied before that point remain.
                lstDetail.Rows.Add()
                Dim tmpI As Integer = lstDetail.Rows.Count - 1
                For Each cell In row.Cells
                    lstDetail.Rows(tmpI).Cells(cell.ColumnIndex).Value = cell.Value.ToString
                Next cell
            Next row
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lstDetail_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstDetail.DragOver
        ' Only a dragged row list gets the Copy effect; any other data keeps the default effect,
        ' so it cannot be dropped here.
        If e.Data.GetDataPresent(GetType(List(Of DataGridViewRow))) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub lstDetail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDetail.MouseDown
        ' A drag starts only when Shift is held and the press falls inside the row-header strip,
        ' left of RowHeadersWidth and to the right of x = 0.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            Dim mPos As Point
            mPos = e.Location
            If (mPos.X > 0 And e.Location.X < lstDetail.RowHeadersWidth) Then
                Dim lst As New List(Of DataGridViewRow)()
                For Each row As DataGridViewRow In lstDetail.SelectedRows
                    lst.Add(row)
                Next row
                lstDetail.DoDragDrop(lst, DragDropEffects.Copy)
            End If
        End If
    End Sub


    Private Sub lstDetail_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDetail.RowEnter
        Dim LocFileType As String
        ' While a filter is being applied, row entry does nothing, so descriptions are not
        ' reloaded for each row the filter touches.
        If NormalBehaviour = False Then Exit Sub
        Dim RowLoaded As Boolean
        Try
            ' The header's FILE_TYPE decides how LoadSDRow reads the entered detail row.
            LocFileType = lstHeader.Rows(0).Cells("FILE_TYPE").Value.ToString
            RowLoaded = LoadSDRow(e.RowIndex, lstServiceDescription, lstDetail, GridColor, Me.Name, LocFileType)
            If Not RowLoaded Then
                Exit Sub
            End If
        Catch ex As System.Exception
            ErrMsg(ex.Message, "lstDetail_RowEnter")
        End Try
    End Sub

    Private Sub lstDetail_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles lstDetail.RowsRemoved
        ' When the last detail row is removed, the description grid is cleared so that it does not
        ' keep showing the fields of a row that no longer exists.
        If lstDetail.Rows.Count = 0 Then
            lstServiceDescription.Rows.Clear()
        End If
    End Sub

    Private Sub lstError_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstError.CellEnter
        Dim found As Boolean = False
        If lstError Is Nothing Then Exit Sub
        Dim rowD As DataGridViewRow
        ' The first cell of an error entry holds a detail row number, and it is matched against
        ' the first cell of the detail rows, not their index; numbers below 2 are ignored.
        Dim rowNumber As Integer = CInt(lstError.CurrentRow.Cells(0).Value)
        Try
            If rowNumber < 2 Then Exit Sub
            With Me.lstDetail
                .ClearSelection()
                For Each rowD In .Rows
                    If CInt(rowD.Cells(0).Value) = rowNumber Then
                        ' The row is made visible in case a filter had hidden it, then it is
                        ' selected and scrolled to the top.
                        rowD.Visible = True
                        rowD.Selected = True
                        .FirstDisplayedCell = rowD.Cells(0)
                        found = True
                        Exit For
                    End If
                Next rowD
            End With
            If found = False Then
                MsgBox(My.Resources.MsgRowNotFound, MsgBoxStyle.Information, My.Resources.MsgRowNotFound)
            End If
        Catch ex As System.Exception
            ErrMsg(ex.Message, "lstError_CellEnter")
        End Try
    End Sub

    Private Sub lstHeader_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstHeader.CellValidated
        If StatusLabelMain.Text = "..." Then Exit Sub
        Dim tmp As DataGridViewTextBoxCell
        tmp = lstHeader.CurrentCell
        ' Header cells are always fully validated, whatever CorrectionStatus is set to.
        ValidateOneCell(tmp, Me.Name, "lstHeader")
    End Sub


    Private Sub tsFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsFilter.Click
        ' NormalBehaviour stays False only for the duration of FilterMe, and it is restored once
        ' FilterMe returns.
        NormalBehaviour = False
        MyFilt.FilterMe()
        NormalBehaviour = True
    End Sub
    Private Sub tsFilter_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsFilter.DropDownItemClicked
        Try
            ' The clicked menu entry's Name must match a lstDetail column name, and that column
            ' becomes the one the filter works on.
            MyFilt.ChosenColumn = lstDetail.Columns(e.ClickedItem.Name)
            Dim item As ToolStripDropDownItem = DirectCast(e.ClickedItem, ToolStripDropDownItem)
            MyFilt.GetAllValues(item)
            ' The entry's submenu is shown again after GetAllValues has filled it.
            item.DropDown.Show()
        Catch ex As System.Exception
            ErrMsg(ex.Message, "DropdownItemClicked")
        End Try
    End Sub

    Private Sub lstServiceDescription_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstServiceDescription.CellValidated
        Dim tmp As DataGridViewTextBoxCell
        If StatusLabelMain.Text = "..." Then Exit Sub

        tmp = lstServiceDescription.CurrentCell
        ' Only the value column (FldValue) is validated. Cell 4 of the row gives the field type,
        ' taken as its first character.
        If tmp.OwningColumn.Index = 6 Then
            Dim FieldType As Char
            Dim MyMaxLen As Integer
            FieldType = CChar(lstServiceDescription.CurrentRow.Cells(4).Value)
            MyMaxLen = tmp.MaxInputLength
            ValidationOnly(tmp, FieldType, MyMaxLen)
        End If
    End Sub

    Private Sub lstServiceDescription_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServiceDescription.Leave
        Dim tmp As DataGridViewTextBoxCell
        Dim FieldType As Char
        Dim MyMaxLen As Integer
        Try

            With Me.lstServiceDescription
                ' An empty description grid has no current cell, so this check guards the cell
                ' access below.
                If .Rows.Count > 0 Then
                    tmp = lstServiceDescription.CurrentCell
                    ' Mono ends the edit before Leave (Windows after): an editable cell (EditOnEnter) was being edited.
                    If tmp.IsInEditMode Or Not tmp.ReadOnly Then
                        .EndEdit()
                        FieldType = CChar(lstServiceDescription.CurrentRow.Cells(4).Value)
                        MyMaxLen = tmp.MaxInputLength
                        ValidationOnly(tmp, FieldType, MyMaxLen)
                    End If
                    ' CheckLine runs on every leave that has rows, whether or not a cell was
                    ' validated first.
                    CheckLine(lstDetail, lstServiceDescription)

                End If
            End With

        Catch ex As System.Exception
            ErrMsg(ex.Message, "Leave Service Description")
        End Try
    End Sub


End Class
