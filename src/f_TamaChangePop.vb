' Lets the user pick a field of the detail grid on the main window's active MDI child and write
' one value into that field across the grid's rows. The value can go to all rows or only visible
' ones, and can either overwrite or only fill values made of nothing but blanks or zeros.
' Activation and the service-description check box rebuild lstFieldNames and the one-row editor
' grid dgvValue in step, so a list index and an editor column index name the same field. On the
' f_TamaShow14 view, fields can instead be fixed-width segments of the SERVICE_DESCRIPTION text.
' Extra buttons stamp serial numbers into every row and swap plus and minus signs.
Imports System.Text

Public Class f_TamaChangePop
    ''' <summary>
    ''' Holds "A" or "N" from AlphaOrNumericWrap. In btnOK_Click it is then replaced by the filler
    ''' character that a value must consist of to count as empty: a space for A, "0" otherwise.
    ''' </summary>
    Private AlfaNum As Char
    Private col As DataGridViewColumn
    ''' <summary>
    ''' Active MDI child of f_Main at the last refill; RefillForWindowInFront compares against it to
    ''' tell whether another window came to the front.
    ''' </summary>
    Private MyForm As Form
    Private MyCell As DataGridViewTextBoxCell
    ''' <summary>
    ''' Detail grid (lstDetail) of MyForm. FillList points it at another grid only while building
    ''' the list and points it back at the end, so the buttons write to the detail grid.
    ''' </summary>
    Private MyGrid As DataGridView
    Private MyRow As DataGridViewRow
    ''' <summary>
    ''' Index of the dgvValue column currently shown; the next selection in lstFieldNames hides it
    ''' again.
    ''' </summary>
    Private CurrentSelectedIndex As Integer = 0
    Private ListOfNames As New List(Of NameAndField)

    Sub New()

        ' The UI culture is switched to the saved language before InitializeComponent, so the
        ' form's localized resources load in that language.
        My.Application.ChangeUICulture(My.Settings.Language)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub f_TamaChangePop_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        Try
            ' Activation resets MyGrid to lstDetail before FillList, which reads the current row's
            ' transaction type from it.
            MyForm = Application.OpenForms("f_Main").ActiveMdiChild
            MyGrid = RealDataGrid(MyForm, "lstDetail")
            ' Service-description fields are offered only when the box is ticked and the active
            ' view is f_TamaShow14; in every other case the detail columns are listed.
            If chkServiceDescription.Checked And MyForm.Name = "f_TamaShow14" Then
                FillList("lstServiceDescription")
            Else
                FillList("lstDetail")
            End If

        Catch ex As Exception
            ErrMsg(ex.Message, "f_TamaChangePop_Activated")
        End Try
    End Sub

    ''' <summary>
    ''' Mono raises Activated after a button's click (inside DoEvents) or not at all, so a button
    ''' first does the activation's refill when a window was brought to the front since.
    ''' </summary>
    Private Sub RefillForWindowInFront()
        ' The comparison is by reference. A different window in front re-runs the activation
        ' handler, which clears lstFieldNames, so a button that calls this finds no field selected
        ' afterwards.
        If MyForm IsNot Application.OpenForms("f_Main").ActiveMdiChild Then f_TamaChangePop_Activated(Me, EventArgs.Empty)
    End Sub

    Private Sub f_TamaChangePop_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Cancelling keeps the form from being closed and disposed, so both btnESC and the
            ' window's close box end up handing the same instance to CloseFormFake.
            e.Cancel = True
            CloseFormFake(Me)
        Catch ex As Exception
            ErrMsg(ex.Message, "f_TamaChangePop_FormClosing")
        End Try
    End Sub

#Region "Buttons"
    Private Sub btnESC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnESC.Click
        Try
            ' Goes through FormClosing, which cancels the close.
            Me.Close()
        Catch ex As Exception
            ErrMsg(ex.Message, "btnEsc_Click")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim CellValue As String
        Dim CurrentValue As String
        Dim ByPassKey As Integer
        Dim OverWrite As Boolean
        Dim OnlyVisible As Boolean
        Dim i As Integer
        Dim ServiceDescSize As Integer
        Dim CompleteChain As StringBuilder

        ' A pending activation (see RefillForWindowInFront) runs in DoEvents first.
        Application.DoEvents()
        RefillForWindowInFront()
        ' Nothing is written until a field is chosen, which is also the state right after a
        ' refill.
        If lstFieldNames.SelectedIndex = -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' The form stays disabled while rows are written; every path after this point reaches
        ' FineOK, which re-enables it.
        Me.Enabled = False
        Try
            AlfaNum = AlphaOrNumericWrap()

            OverWrite = chkOverwrite.Checked
            OnlyVisible = chkOnlyVisible.Checked

            '' ==> TRUE, TRUE = FIRST SWITCH
            '' ==> TRUE, FALSE = SECOND SWITCH
            '' ==> FALSE, TRUE = THIRD SWITCH
            '' ==> FALSE, FALSE = FOURTH SWITCH

            If OverWrite And OnlyVisible Then ByPassKey = 0
            ' Exactly one of these four tests holds. The value 2 is added when not overwriting and
            ' the value 1 when hidden rows are included, so ByPassKey picks one branch of each
            ' Select Case.
            If OverWrite And Not OnlyVisible Then ByPassKey = 1
            If Not OverWrite And OnlyVisible Then ByPassKey = 2
            If Not OverWrite And Not OnlyVisible Then ByPassKey = 3

            ''Caught the current cell and if it isn't valid, simply exit
            MyCell = dgvValue.Rows(0).Cells(lstFieldNames.SelectedIndex)

            ' Mono: the cell keeps the default MaxInputLength (32767), not its column's.
            If ValidationOnly(MyCell, AlfaNum, DirectCast(dgvValue.Columns(lstFieldNames.SelectedIndex), DataGridViewTextBoxColumn).MaxInputLength) = False Then
                ' A value that fails validation skips all writing and the final message; only the
                ' cursor and the form's enabled state are restored.
                MyCell.Selected = False
                GoTo FineOK
            End If

            ''I saved the current cell value
            CellValue = dgvValue.Rows(0).Cells(CurrentSelectedIndex).Value.ToString

            ''Function AlphaOrNumericWrap returns A or N
            ''I inverted it, I need that for Alphanum check (worst method !!)
            If AlfaNum = "A"c Then
                ' Example: a numeric field holding "000" becomes "" once the filler "0" is
                ' removed, so it counts as empty. "012" leaves "12" and is kept, and an empty
                ' string also counts as empty.
                AlfaNum = " "c
            Else
                AlfaNum = "0"c
            End If


            If chkServiceDescription.Visible And chkServiceDescription.Checked Then
                ' Segment width is the selected segment's maximum length, which FillList copied
                ' from the layout grid.
                ServiceDescSize = DirectCast(dgvValue.Columns(lstFieldNames.SelectedIndex), DataGridViewTextBoxColumn).MaxInputLength
                CompleteChain = New StringBuilder(270)  ''maximum length of Service Description


                ' The segment's offset in the description is the sum of the widths before it. For
                ' widths 3, 5 and 4 with the third segment chosen, the offset is 8, so characters
                ' 8 to 11 are replaced.
                For y As Integer = 0 To lstFieldNames.SelectedIndex - 1
                    i = i + DirectCast(dgvValue.Columns(y), DataGridViewTextBoxColumn).MaxInputLength
                Next

                ' Only rows whose third cell equals the transaction type in the label are changed;
                ' FillList took that type from the detail grid's current row. One builder is
                ' reused for every row.
                Select Case ByPassKey
                    Case 0
                        For Each MyRow In MyGrid.Rows
                            If MyRow.Visible Then
                                If MyRow.Cells(2).Value.ToString = lblTransactionType.Text Then

                                    With CompleteChain
                                        .Append(MyRow.Cells("SERVICE_DESCRIPTION").Value.ToString)
                                        ' Cutting the old segment and inserting the new value at
                                        ' the same offset keeps later segments in place as long as
                                        ' CellValue has the segment's width.
                                        .Remove(i, ServiceDescSize)
                                        .Insert(i, CellValue)
                                        MyRow.Cells("SERVICE_DESCRIPTION").Value = .ToString()
                                        .Remove(0, 270)
                                    End With

                                End If
                            End If
                        Next
                    Case 1
                        For Each MyRow In MyGrid.Rows
                            If MyRow.Cells(2).Value.ToString = lblTransactionType.Text Then

                                With CompleteChain
                                    .Append(MyRow.Cells("SERVICE_DESCRIPTION").Value.ToString)
                                    .Remove(i, ServiceDescSize)
                                    .Insert(i, CellValue)
                                    MyRow.Cells("SERVICE_DESCRIPTION").Value = .ToString()
                                    .Remove(0, 270)
                                End With

                            End If
                        Next
                    Case 2
                        For Each MyRow In MyGrid.Rows
                            If MyRow.Visible Then
                                If MyRow.Cells(2).Value.ToString = lblTransactionType.Text Then

                                    With CompleteChain
                                        .Append(MyRow.Cells("SERVICE_DESCRIPTION").Value.ToString)
                                        ' Without overwrite, the segment is read first and
                                        ' replaced only if it holds nothing but the filler
                                        ' character.
                                        CurrentValue = .ToString().Substring(i, ServiceDescSize)
                                        If Replace(CurrentValue, AlfaNum, "").Length = 0 Then
                                            .Remove(i, ServiceDescSize)
                                            .Insert(i, CellValue)
                                            MyRow.Cells("SERVICE_DESCRIPTION").Value = .ToString()
                                        End If
                                        .Remove(0, 270)
                                    End With

                                End If
                            End If
                        Next
                    Case 3
                        For Each MyRow In MyGrid.Rows
                            If MyRow.Cells(2).Value.ToString = lblTransactionType.Text Then

                                With CompleteChain
                                    .Append(MyRow.Cells("SERVICE_DESCRIPTION").Value.ToString)
                                    CurrentValue = .ToString().Substring(i, ServiceDescSize)
                                    If Replace(CurrentValue, AlfaNum, "").Length = 0 Then
                                        .Remove(i, ServiceDescSize)
                                        .Insert(i, CellValue)
                                        MyRow.Cells("SERVICE_DESCRIPTION").Value = .ToString()
                                    End If
                                    .Remove(0, 270)
                                End With

                            End If
                        Next
                End Select
            Else
                Select Case ByPassKey
                    Case 0
                        ''''''' SWITCH 1
                        ''Write all cell if they are visible
                        For Each MyRow In MyGrid.Rows
                            If MyRow.Visible Then
                                ' Editor columns for detail fields carry the detail grid's column
                                ' names, so the name finds the target column in MyGrid.
                                MyRow.Cells(dgvValue.Columns(lstFieldNames.SelectedIndex).Name).Value = CellValue
                            End If
                        Next
                    Case 1
                        ''''''' SWITCH 2
                        ''Write all cell regardless they are visible
                        For Each MyRow In MyGrid.Rows
                            MyRow.Cells(dgvValue.Columns(lstFieldNames.SelectedIndex).Name).Value = CellValue
                        Next
                    Case 2
                        ''''''' SWITCH 3
                        ''Write all cell if they are visible and if AlfaNum check is passed
                        For Each MyRow In MyGrid.Rows
                            ' A local cell variable, separate from the MyCell field, pointing at
                            ' the row's cell in the chosen column.
                            Dim MyCell As DataGridViewCell
                            MyCell = MyRow.Cells(dgvValue.Columns(lstFieldNames.SelectedIndex).Name)
                            If MyRow.Visible Then
                                CurrentValue = MyCell.Value.ToString
                                If Replace(CurrentValue, AlfaNum, "").Length = 0 Then
                                    MyCell.Value = CellValue
                                End If
                            End If
                            MyCell = Nothing
                        Next
                    Case 3
                        ''''''' SWITCH 4
                        ''Write all cell regardless they are visible and if AlfaNum check is passed
                        For Each MyRow In MyGrid.Rows
                            Dim MyCell As DataGridViewCell
                            MyCell = MyRow.Cells(dgvValue.Columns(lstFieldNames.SelectedIndex).Name)
                            CurrentValue = MyCell.Value.ToString
                            If Replace(CurrentValue, AlfaNum, "").Length = 0 Then
                                MyCell.Value = CellValue
                            End If
                            MyCell = Nothing
                        Next
                End Select
            End If

            ' Shown only when every row was processed without an exception.
            MsgBox(My.Resources.StatusIdle, MsgBoxStyle.Information)
        Catch ex As Exception
            ErrMsg(ex.Message, "btnOK_Click")
        End Try
FineOK:
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub btnAutoGenerate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoGenerate.Click
        Dim SerialColumn As Integer
        Dim LineNumber As Integer
        Dim GridRow As DataGridViewRow
        Dim MyCompleteString As New StringBuilder(32)
        RefillForWindowInFront()
        If MsgBox(My.Resources.MsgTransNoChangesAll, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Serial column index is 9 in f_TamaShow14 and 45 (TransactionCode) in other views.
        If MyForm.Name = "f_TamaShow14" Then
            SerialColumn = 9
        Else
            SerialColumn = 45
        End If

        With MyCompleteString
            ' Builds a 24-character prefix: the 12-letter TAMARASERIAL tag, the date as yyMMdd,
            ' then the 24-hour hour, minute and second, each padded to two digits.
            .Append("TAMARASERIAL" & Now().Date.ToString("yyMMdd") & (Now().Hour.ToString).PadLeft(2, "0"c) & (Now().Minute.ToString).PadLeft(2, "0"c) & (Now().Second.ToString).PadLeft(2, "0"c))
        End With

        ' Every row gets a serial, hidden ones included.
        For Each GridRow In MyGrid.Rows
            LineNumber = LineNumber + 1
            ' Each row gets the prefix plus its 1-based line number, padded with X to eight
            ' characters, giving 32 characters; for example, row 42 ends in XXXXXX42.
            MyCompleteString.Append(LineNumber.ToString.PadLeft(8, "X"c))
            GridRow.Cells(SerialColumn).Value = MyCompleteString.ToString
            ' Cutting back to 24 characters drops the line number, so the next row starts from the
            ' same prefix.
            MyCompleteString.Length = 24
        Next

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lstFieldNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFieldNames.SelectedIndexChanged
        ' FillList's clearing of the list leaves no field chosen; the next choice hides the old column.
        If lstFieldNames.SelectedIndex = -1 Then Exit Sub
        Try
            With dgvValue
                ' FillList may have rebuilt dgvValue with fewer columns, so the old index is
                ' hidden only while it still exists.
                If CurrentSelectedIndex < .Columns.Count Then
                    With .Columns(CurrentSelectedIndex)
                        .Visible = False
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    End With
                End If
                CurrentSelectedIndex = lstFieldNames.SelectedIndex

                With .Columns(CurrentSelectedIndex)
                    .Visible = True
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End With
            End With


            With dgvValue
                ' The editor needs its single row, because btnOK_Click reads the typed value from
                ' row 0.
                If .Rows.Count = 0 Then .Rows.Add()
            End With

            btnOK.Enabled = True
        Catch ex As Exception
            ErrMsg(ex.Message, "SelectedIndexChanged")
        End Try
    End Sub

    Private Sub chkServiceDescription_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkServiceDescription.CheckedChanged
        Try
            If chkServiceDescription.Checked Then
                FillList("lstServiceDescription")
            Else
                FillList("lstDetail")
            End If
        Catch ex As Exception
            ErrMsg(ex.Message, "chkServiceDescription_CheckedChanged")
        End Try
    End Sub

    Private Sub FillList(ByVal dgvName As String)
        Dim ServiceDescription As Boolean
        Dim ColumnCheck As String
        Dim ServiceRow As DataGridViewRow
        Try
            If MyForm.Name = "f_TamaShow14" Then
                ServiceDescription = True
            Else
                ServiceDescription = False
            End If
            chkServiceDescription.Visible = ServiceDescription

            With lblTransactionType
                ' The label is read while MyGrid still points at the detail grid, before it is
                ' switched to dgvName below.
                .Text = MyGrid.CurrentRow.Cells(2).Value.ToString
                .Visible = ServiceDescription
            End With

            MyGrid = RealDataGrid(MyForm, dgvName)

            lstFieldNames.Items.Clear()
            dgvValue.EndEdit() ' Mono fails in painting a grid whose columns were cleared while a cell was being edited.
            dgvValue.Columns.Clear()

            If dgvName = "lstServiceDescription" Then
                ' Each layout row becomes one hidden editor column named by its third cell, with
                ' its width taken from its seventh cell. List item k, dgvValue column k and layout
                ' row k therefore describe the same segment, which btnOK_Click and
                ' AlphaOrNumericWrap rely on.
                For Each ServiceRow In MyGrid.Rows
                    ColumnCheck = ServiceRow.Cells(2).Value.ToString
                    lstFieldNames.Items.Add(ColumnCheck)
                    dgvValue.Columns.Add(ColumnCheck, ColumnCheck)
                    dgvValue.Columns(ColumnCheck).Visible = False
                    DirectCast(dgvValue.Columns(ColumnCheck), DataGridViewTextBoxColumn).MaxInputLength = DirectCast(ServiceRow.Cells(6), DataGridViewTextBoxCell).MaxInputLength
                Next
            Else
                For Each col In MyGrid.Columns
                    If col.Visible Then
                        ' Only visible detail columns are offered, each shown as tooltip text
                        ' followed by the header in brackets. The editor column keeps the detail
                        ' column's name and maximum input length.
                        lstFieldNames.Items.Add(col.ToolTipText & " (" & col.HeaderText & ")")
                        dgvValue.Columns.Add(col.Name, col.HeaderText)
                        DirectCast(dgvValue.Columns(col.Name), DataGridViewTextBoxColumn).MaxInputLength = DirectCast(col, DataGridViewTextBoxColumn).MaxInputLength
                        dgvValue.Columns(col.Name).Visible = False
                    End If
                Next
            End If

            ' MyGrid goes back to the detail grid that the buttons write to.
            MyGrid = RealDataGrid(MyForm, "lstDetail")

        Catch ex As Exception
            ErrMsg(ex.Message, "FillList")
        End Try
    End Sub

    Public Function AlphaOrNumericWrap() As Char
        If chkServiceDescription.Visible And chkServiceDescription.Checked Then
            Dim dgv As DataGridView = RealDataGrid(MyGrid.FindForm, "lstServiceDescription")
            ' In service mode the type letter is the first character of the fifth cell of the
            ' layout row that matches the chosen list index.
            Return CChar(dgv.Rows(lstFieldNames.SelectedIndex).Cells(4).Value.ToString)
        Else
            ' Otherwise the editor column's name finds the matching detail column, whose index is
            ' passed to AlphaOrNumeric.
            Return AlphaOrNumeric(MyGrid.Columns(dgvValue.Columns(lstFieldNames.SelectedIndex).Name).Index)
        End If
    End Function


    ''' <summary>
    ''' Pairs a display name with a field; ToString returns the name, so a list control shows it.
    ''' </summary>
    Public Class NameAndField
        Private MyName As String
        Private MyField As String

        Public Sub New(ByVal _Name As String, ByVal _Field As String)
            MyName = _Name
            MyField = _Field
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return MyName
            End Get
        End Property

        Public ReadOnly Property Field() As String
            Get
                Return MyField
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return MyName
        End Function
    End Class

    Private Sub btnReverseSign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReverseSign.Click
        RefillForWindowInFront() ' before the sign column is read from the grid
        Dim SignColumn As Integer = 0
        Dim CName As String = MyGrid.Columns(9).HeaderText
        Dim ReferenceString As String = "+/-"
        Dim CharSign As String
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Enabled = False
        Try
            ' A "+/-" header on the tenth column means the sign sits in column 9, otherwise in
            ' column 11.
            If CName.StartsWith(ReferenceString) Then
                SignColumn = 9
            Else
                SignColumn = 11
            End If

            For Each MyRow In MyGrid.Rows
                CharSign = MyRow.Cells(SignColumn).Value.ToString
                ' Only an exact "+" or "-" is swapped; any other value, blank included, is left as
                ' it is. Every row is processed, whether visible or not.
                If CharSign = "+" Then
                    MyRow.Cells(SignColumn).Value = "-"
                ElseIf CharSign = "-" Then
                    MyRow.Cells(SignColumn).Value = "+"
                End If
            Next

            MsgBox(My.Resources.StatusIdle, MsgBoxStyle.Information)
        Catch ex As Exception
            ErrMsg(ex.Message, "btnReverseSign_Click")
        End Try
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
#End Region
End Class
