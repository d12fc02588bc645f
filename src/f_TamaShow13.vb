' Shows one record file in header, detail, trailer, service-description and error grids, and lets
' the user edit, copy, filter and check the detail rows. The constructor numbers the detail column
' headers and sets up the filter helper; the grid events then hand each click, edit and row change
' to shared routines such as SelectOrMark, ValidateOneCell, LoadSDRow and CheckLine.
' CorrectionStatus decides whether an edited detail cell is validated or only padded.
' NormalBehaviour is cleared while a filter runs, so the row changes it causes load no service
' description. Each validation handler does nothing while the main status label reads "...".
Partial Public Class f_TamaShow13
    ''' <summary>
    ''' Variable including the Selected COlor
    ''' </summary>
    ''' <remarks>Used to transfer the values between Forms</remarks>
    Public SelectedColor As Color = Color.Chartreuse

    ''' <summary>
    ''' Variable including the Selected Row to be showed
    ''' </summary>
    ''' <remarks>0 = All Rows; 1 = Header Only; 2 = Detail Only; 3 = Trailer Only</remarks>
    Public SelectedRowShow As Integer = 0

    ''' <summary>
    ''' Grid Color for Tip/Tip and Head grids
    ''' </summary>
    ''' <remarks></remarks>
    Public GridColor As Color = My.Settings.GridColor

    ''' <summary>
    ''' Show if corrections to the first display of the Grid is allowed
    ''' </summary>
    ''' <remarks>True = Correction allowed</remarks>
    Public CorrectionStatus As Boolean = True

    ''' <summary>
    ''' Inidicates if the form is in NormalBehaviour
    ''' </summary>
    ''' <remarks>True = Normal Behaviour</remarks>
    Public NormalBehaviour As Boolean = True

#Region "F_TamaShow Sub & Function"

    ''' <summary>
    ''' The UI culture is changed before InitializeComponent so that the designer loads its
    ''' resources in the configured language.
    ''' </summary>
    Sub New()

        ' Cette méthode est requise par le Concepteur Windows Form.
        My.Application.ChangeUICulture(My.Settings.Language)
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        lstHeader.Height = lstHeader.ColumnHeadersHeight + lstHeader.RowTemplate.Height
        ' The header and trailer grids are sized to the column-header band plus one row, so they
        ' show exactly one record.
        lstTrailer.Height = lstTrailer.ColumnHeadersHeight + lstTrailer.RowTemplate.Height

        'Show Details Record index and Subline
        Dim Column As DataGridViewColumn
        ' iCount is the record field number put in brackets, and iSubCount numbers the parts of a
        ' split field, starting at 1.
        Dim iCount As Integer = 0
        Dim iSubCount As Integer = 1

        ' For example, columns at field numbers 1 to 4 read "[1]" to "[4]", the next two read
        ' "[5.1]" and "[5.2]", and the one after reads "[6]"; fields 31 and 33 each span four
        ' columns, ".1" to ".4".
        For Each Column In lstDetail.Columns
            'Use Headertext as these are for humans
            Select Case iCount
                ' Column 0 keeps its text unchanged, but it still counts as field 0.
                Case 0
                Case 5, 31, 33
                    Column.HeaderText = Column.HeaderText + " [" + iCount.ToString + "." + iSubCount.ToString + "]"
                Case Else
                    Column.HeaderText = Column.HeaderText + " [" + iCount.ToString + "]"
            End Select
            ' The counter moves to the next field only after the last part of a split field. A
            ' hidden column does not move it, so a hidden column shares its number with the column
            ' after it.
            Select Case iCount
                Case 5
                    If iSubCount = 1 Then
                        iSubCount += 1
                    Else
                        iSubCount = 1
                        iCount += 1
                    End If
                Case 31, 33
                    If iSubCount < 4 Then
                        iSubCount += 1
                    ElseIf iSubCount = 4 Then
                        iSubCount = 1
                        iCount += 1
                    End If
                Case Else
                    If Column.Visible Then iCount += 1
            End Select
        Next

        ' The filter helper gets this form, so it works on this window's own grids.
        MyFilt = New Thread_Filter(Me)
        ' Mono raises DropDownItemClicked for menu items only: a filter entry's own Click (after Mono closed the menu) stands for it.
        AddHandler tsFilter.DropDown.ItemAdded, Sub(s, a) AddHandler a.Item.Click, Sub(i, x) tsFilter_DropDownItemClicked(tsFilter, New ToolStripItemClickedEventArgs(a.Item))

    End Sub

    ''' <summary>
    ''' Activated form Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub f_TamaShow13_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Items are enabled before the grid is painted with this window's own GridColor.
        EnableItems(True)

        ' f_Main.FollowActiveChild loads this window's colour, row filter and correction mode into
        ' the shared selection.
        PaintMDIGrid(Me, GridColor)
    End Sub

    Private Sub f_TamaShow13_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled, so this instance stays alive and CloseFormFake handles the
        ' close instead; the main window's closing closes it.
        If e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        ' Cancelling leaves the instance and its grid contents in place for the next time it is
        ' shown.
        e.Cancel = True
        CloseFormFake(Me)
    End Sub

#End Region

#Region "lstDetail Sub & Function"

    Private Sub lstDetail_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDetail.CellClick
        ' Mono: a left grid disposes its focused editing control and no control keeps the focus.
        If Not lstDetail.ContainsFocus Then lstDetail.Focus()
        Dim iCell, iRowIndex As Integer

        iRowIndex = e.RowIndex
        iCell = e.ColumnIndex
        ' The status label is passed along so that SelectOrMark can report the selection in this
        ' window's status strip.
        SelectOrMark(lstDetail, iRowIndex, iCell, tslStatus)
    End Sub

    Private Sub lstDetail_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDetail.CellValidated
        Dim iCell As DataGridViewTextBoxCell
        Dim sMsg As String

        ' A read-only grid cannot have been edited, so there is nothing to validate.
        If lstDetail.ReadOnly Then Exit Sub
        If StatusLabelMain.Text = "..." Then Exit Sub

        ' When correction is allowed, only editable cells are checked, by ValidateOneCell with
        ' this form and grid name. Otherwise the value is only padded to its fixed width.
        If CorrectionStatus Then
            If Not lstDetail.CurrentCell.ReadOnly Then
                iCell = lstDetail.CurrentCell
                ValidateOneCell(iCell, Me.Name, "lstDetail")
            End If
        Else
            sMsg = ""
            iCell = lstDetail.CurrentCell
            ' Mono raises CellValidated before it stores the typed value (Windows after): pad it once stored.
            Dim Edited As DataGridViewTextBoxCell = iCell
            If iCell.IsInEditMode Then BeginInvoke(New MethodInvoker(Sub() Edited.Value = CStr(Edited.Value).PadRight(Edited.MaxInputLength, " "c))) : Exit Sub
            If Not IsNothing(iCell.Value) Then sMsg = iCell.Value.ToString + ""
            ' With a MaxInputLength of 8, "AB" becomes "AB" plus six spaces. A value already that
            ' long is left unchanged, and a Nothing value becomes eight spaces.
            If sMsg.Length < iCell.MaxInputLength Then
                iCell.Value = sMsg.PadRight(iCell.MaxInputLength, " ")
            End If
        End If
    End Sub

    Private Sub lstDetail_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstDetail.DragDrop
        Dim objRow As New DataGridViewRow
        Dim objCell As DataGridViewCell
        Dim Rows As New List(Of DataGridViewRow)
        Dim iIndex As Integer

        ' The payload is the list of rows that MouseDown or MouseMove put in the drag.
        Rows = e.Data.GetData(Rows.GetType)

        Try

            For Each objRow In Rows
                ' Each dropped row is appended at the end, and its cells are copied by column
                ' index as strings, so both grids must share the same column layout.
                lstDetail.Rows.Add()
                iIndex = lstDetail.Rows.Count - 1
                For Each objCell In objRow.Cells
                    lstDetail.Rows(iIndex).Cells(objCell.ColumnIndex).Value = objCell.Value.ToString
                Next

            Next

        Catch Ex As Exception
            ' A cell whose Value is Nothing makes ToString throw. The error is shown, and the rows
            ' already copied stay in the grid.
            MsgBox(Ex.Message)
        End Try

    End Sub

    Private Sub lstDetail_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstDetail.DragOver
        ' Only a list of grid rows is accepted. For any other data the effect stays None and the
        ' drop is refused.
        If e.Data.GetDataPresent(GetType(List(Of DataGridViewRow))) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub lstDetail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDetail.MouseDown
        Dim objRow As DataGridViewRow
        Dim Rows As List(Of DataGridViewRow)

        If My.Computer.Keyboard.ShiftKeyDown Then
            ' Shift with a press inside the row-header strip starts a copy drag of all the
            ' selected rows at once.
            If e.Location.X > 0 And e.Location.X < lstDetail.RowHeadersWidth Then
                Rows = New List(Of DataGridViewRow)
                For Each objRow In lstDetail.SelectedRows()
                    Rows.Add(objRow)
                Next

                lstDetail.DoDragDrop(Rows, DragDropEffects.Copy)
            End If
        End If
    End Sub

    Private Sub lstDetail_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstDetail.RowEnter
        If NormalBehaviour Then
            Dim sDt As String
            Try
                ' The file type is read from the single header row. If that row or the FILE_TYPE
                ' column is missing, the exception is reported through ErrMsg.
                sDt = lstHeader.Rows(0).Cells("FILE_TYPE").Value.ToString
                If Not LoadSDRow(e.RowIndex, lstServiceDescription, lstDetail, GridColor, Me.Name, sDt) Then Exit Sub
            Catch ex As Exception
                ErrMsg(ex.Message, "lstDetail_RowEnter")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' MousePoint is compared against Cursor.Position, which is in screen coordinates. MouseUp
    ''' resets it to the point (0, 0).
    ''' </summary>
    Private MousePoint As New Point
    Private MouseIsDown As Boolean

    Private Sub lstDetail_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDetail.MouseMove
        Dim iCurrentPointx As Int16 = System.Windows.Forms.Cursor.Position.X
        Dim iCurrentPointy As Int16 = System.Windows.Forms.Cursor.Position.Y

        Dim iMovementx As Int16 = Me.MousePoint.X - iCurrentPointx
        Dim iMovementy As Int16 = Me.MousePoint.Y - iCurrentPointy
        Dim movedX As Boolean = False
        Dim movedY As Boolean = False

        If iMovementx < 0 Then
            iMovementx = iMovementx * -1
        End If
        If iMovementy < 0 Then
            iMovementy = iMovementy * -1
        End If

        ' A move of more than 10 pixels on either axis counts as a drag. For example, a move from
        ' (100, 100) to (105, 112) passes on Y alone.
        If iMovementx > 10 Then
            movedX = True
        End If
        If iMovementy > 10 Then
            movedY = True
        End If

        Dim objRow As DataGridViewRow
        Dim Rows As List(Of DataGridViewRow)

        If Me.MouseIsDown Then
            If movedX Or movedY Then
                ' As in MouseDown, the drag starts only when the pointer is over the row-header
                ' strip.
                If e.Location.X > 0 And e.Location.X < lstDetail.RowHeadersWidth Then
                    Rows = New List(Of DataGridViewRow)
                    For Each objRow In lstDetail.SelectedRows()
                        Rows.Add(objRow)
                    Next
                    lstDetail.DoDragDrop(Rows, DragDropEffects.Copy)

                End If
            End If
        End If
    End Sub

    Private Sub lstDetail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDetail.MouseUp
        MousePoint = New Point
    End Sub

    Private Sub lstDetail_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles lstDetail.RowsRemoved
        ' Once the last detail row is gone, no service description row remains to describe, so
        ' that grid is emptied too.
        If lstDetail.Rows.Count = 0 Then
            lstServiceDescription.Rows.Clear()
        End If
    End Sub

#End Region

#Region "lstError() Sub & Function"

    Private Sub lstError_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstError.CellEnter
        Dim myRow As DataGridViewRow
        Dim iRow As Integer
        Dim Found As Boolean = False

        If lstError Is Nothing Then Exit Sub

        ' The first cell of an error row holds a record number, which is matched against the first
        ' cell of each detail row.
        iRow = lstError.CurrentRow.Cells(0).Value

        Try
            ' Only record numbers of 2 or more are looked up in the detail grid; smaller numbers
            ' cause no search.
            If iRow >= 2 Then
                With lstDetail
                    .ClearSelection()
                    For Each myRow In .Rows
                        If CInt(myRow.Cells(0).Value) = iRow Then
                            ' The row is made visible first, because a filter may have hidden it,
                            ' and it is then selected and scrolled to the top.
                            myRow.Visible = True
                            myRow.Selected = True
                            .FirstDisplayedCell = myRow.Cells(0)
                            Found = True
                            Exit For
                        End If
                    Next
                End With
                If Not Found Then
                    MsgBox(My.Resources.MsgRowNotFound, MsgBoxStyle.Information, My.Resources.MsgRowNotFound)
                End If
            End If

        Catch ex As Exception
            ErrMsg(ex.Message, "lstError_CellEnter")
        End Try
    End Sub
#End Region

#Region "lstHeader() Sub & Function"

    Private Sub lstHeader_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstHeader.CellValidated
        Dim iCell As DataGridViewTextBoxCell

        If StatusLabelMain.Text = "..." Then Exit Sub

        iCell = lstHeader.CurrentCell
        ' Header cells are always checked in full, whatever CorrectionStatus holds.
        ValidateOneCell(iCell, Me.Name, "lstHeader")
    End Sub
#End Region

#Region "Filter functions"

    Private MyFilt As Thread_Filter

    Private Sub tsFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFilter.Click
        ' While the filter runs, the RowEnter events it causes do not reload the service
        ' description.
        NormalBehaviour = False
        MyFilt.FilterMe()
        NormalBehaviour = True
    End Sub

    Private Sub tsFilter_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsFilter.DropDownItemClicked
        Dim ToolBut As ToolStripDropDownItem
        Try
            ' The clicked entry's Name must equal a detail column name; if none matches, the error
            ' is caught and reported.
            MyFilt.ChosenColumn = lstDetail.Columns(e.ClickedItem.Name)
            ToolBut = CType(e.ClickedItem, ToolStripDropDownItem)

            ' The entry's sub-menu is filled with the column's values and then opened at once, so
            ' the user can pick a value without a second click.
            MyFilt.GetAllValues(ToolBut)

            ToolBut.DropDown.Show()
        Catch Ex As Exception
            ErrMsg(Ex.Message, "DropdownItemClicked")
        End Try
    End Sub
#End Region

#Region "lstServiceDescription"
    Private Sub lstServiceDescription_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstServiceDescription.CellValidated
        Dim iCell As DataGridViewTextBoxCell
        Dim Caract As Char
        Dim maxLength As Integer

        If StatusLabelMain.Text = "..." Then Exit Sub

        iCell = lstServiceDescription.CurrentCell
        ' Only column 6 is validated, using the character held in column 4 of the same row and the
        ' cell's maximum length.
        If iCell.OwningColumn.Index = 6 Then
            Caract = lstServiceDescription.CurrentRow.Cells(4).Value
            maxLength = iCell.MaxInputLength
            ValidationOnly(iCell, Caract, maxLength)
        End If
    End Sub

    Private Sub lstServiceDescription_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServiceDescription.Leave
        Dim iCell As DataGridViewTextBoxCell
        Dim Caract As Char
        Dim maxLength As Integer

        Try
            With lstServiceDescription
                If .Rows.Count > 0 Then
                    iCell = lstServiceDescription.CurrentCell
                    ' Mono ends the edit before Leave (Windows after): an editable cell (EditOnEnter) was being edited.
                    If iCell.IsInEditMode Or Not iCell.ReadOnly Then
                        ' Ending the edit first stores the typed value in the cell, so
                        ' ValidationOnly sees what the user entered.
                        .EndEdit()
                        Caract = lstServiceDescription.CurrentRow.Cells(4).Value
                        maxLength = iCell.MaxInputLength
                        ValidationOnly(iCell, Caract, maxLength)
                    End If
                    ' The whole line is checked against the detail grid each time focus leaves,
                    ' even when no cell was edited.
                    CheckLine(lstDetail, lstServiceDescription)
                End If
            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "Leave Service Description")
        End Try

    End Sub

    Private Sub lstServiceDescription_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstServiceDescription.CellContentClick
    End Sub
#End Region

End Class
