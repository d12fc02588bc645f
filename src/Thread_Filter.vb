' Builds and applies a value filter on the grid "lstDetail" of an MDI child form, driven from a
' drop-down button on that form's status strip. FilterMe fills the drop-down once, with one item
' per visible column holding more than one value. GetAllValues then fills a column's submenu with
' that column's distinct values among visible rows, and wires each value to GeneralClick. A click
' toggles the value's check image and records or drops a "column|value|sequence" entry through
' SetFilter or RemoveFilter. RunFilter then merges the entries per column and hides the rows that
' do not match. Long loops call Application.DoEvents and stop when the main form's Tag reads "ESC"
' (in RunFilter, the child form's Tag as well).
Imports System.Windows.Forms
Imports System.Drawing.Color

Imports System.Drawing
Imports System.ComponentModel
Imports System.Text


Public Class Thread_Filter

    Private MyDGV As DataGridView
    Private MyStatusStrip As StatusStrip
    Private MyStatusLabel As ToolStripStatusLabel
    Private MyProgressBar As ToolStripProgressBar
    Private MyFilterMenu As ToolStripDropDownButton

    ''' <summary>
    ''' Image.Equals compares references, so GeneralClick reads a button's check state only by
    ''' comparing its image with these two instances.
    ''' </summary>
    Private ImgTrans As Image = My.Resources.transparent
    Private ImgCheck As Image = My.Resources.check
    ''' <summary>
    ''' Merged entries, one per column, built by FilterListPrepare from FilterListColsVals and read
    ''' only by RunFilter.
    ''' </summary>
    Private FilterListFinal As New List(Of String)
    ''' <summary>
    ''' Raw "column|value|sequence" entries, one per checked value; emptied by ShowAllRows.
    ''' </summary>
    Private FilterListColsVals As New List(Of String)
    ''' <summary>
    ''' Only grows, so sequences stay unique and record the order in which values were checked.
    ''' </summary>
    Private FilterSequence As Integer

    ''' <summary>
    ''' Rows shown and hidden by the passes of the last RunFilter; GeneralClick sets CounterVisible
    ''' to the row count only to size the progress bar.
    ''' </summary>
    Friend CounterVisible As Integer
    Friend CounterInvisible As Integer
    Friend ChosenValue As String
    ''' <summary>
    ''' Read by GetAllValues, GeneralClick, SetFilter and RemoveFilter; it must be the column of the
    ''' item in use, since GeneralClick finds that item by ChosenColumn.Name.
    ''' </summary>
    Friend ChosenColumn As DataGridViewColumn

    ''' <summary>
    ''' MyRow, MyString and MyCol are fields used as loop variables by several methods; RunFilter
    ''' calls ShowAllRows from inside its loops only right before leaving them.
    ''' </summary>
    Private MyRow As DataGridViewRow
    Private MyString As String
    Private MyMDIChild As Form
    Private MyMain As Form
    ''' <summary>
    ''' Sort restored after a scan re-sorts the grid; MySortOrder holds its direction.
    ''' </summary>
    Private MySortedColumn As DataGridViewColumn
    Dim MyCol As DataGridViewColumn
    Private MyDropdown As ToolStripDropDownButton
    Private MySortOrder As ListSortDirection = ListSortDirection.Ascending

    ''' <summary>
    ''' Finds everything by name: the form "f_Main", the grid "lstDetail" through RealDataGrid, and
    ''' the status strip "ssTAM" with its items. An exception is shown in a message box and leaves
    ''' the fields after the failing step unset.
    ''' </summary>
    Sub New(ByVal MyChild As Form)
        Try
            MyMDIChild = MyChild
            MyMain = Application.OpenForms("f_Main")
            MyDGV = RealDataGrid(MyMDIChild, "lstDetail")

            ' Default sort column until FilterMe or GetValues sees a sorted grid.
            MySortedColumn = MyDGV.Columns(0)
            MyStatusStrip = MyMDIChild.Controls.Item("ssTAM")
            MyFilterMenu = MyStatusStrip.Items("tsFilter")
            MyStatusLabel = MyStatusStrip.Items.Item("tslStatus")
            MyProgressBar = MyStatusStrip.Items.Item("tslStatusProgress")
        Catch ex As Exception
            MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "My Filter New")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the column menu on the first call, restores the grid's sort and opens the menu; a
    ''' later call does only the last two steps.
    ''' </summary>
    Public Function FilterMe() As Boolean
        MyMain.Cursor = Cursors.WaitCursor
        MyStatusLabel.Text = My.Resources.StatusFilterColsSearch

        ' Lets the wait cursor and status text paint before the column scan.
        Application.DoEvents()

        Try

            If MyFilterMenu.HasDropDownItems = False Then
                With MyProgressBar
                    .Maximum = MyDGV.Columns.Count
                    .Step = 1
                    .Style = ProgressBarStyle.Continuous
                End With

                MySortOrder = MyDGV.SortOrder

                If Not MyDGV.SortedColumn Is Nothing Then
                    MySortedColumn = MyDGV.SortedColumn
                Else
                    MySortedColumn = MyDGV.Columns(0)
                End If

                ' The progress bar counts visible columns only, while its maximum is the number of
                ' all columns.
                For Each MyCol In MyDGV.Columns
                    If MyCol.Visible = True Then
                        MyProgressBar.Value += 1

                        Dim MyTitle As String

                        ' IndexOf > 0 needs a "[" after the first character; "Name [3]" gives
                        ' "[3]", a header without one gives "[0]".
                        If MyCol.HeaderText.IndexOf("["c) > 0 Then
                            MyTitle = MyCol.HeaderText.Substring(MyCol.HeaderText.IndexOf("["c))
                        Else
                            MyTitle = "[0]"
                        End If
                        ' Length - (Length - i) is just i, the position of "[", so with no tooltip
                        ' "Name [3]" becomes "[3] Name ".
                        If MyCol.ToolTipText = "" Then
                            With MyCol.HeaderText
                                MyTitle &= " " & .Substring(0, .Length - (.Length - .IndexOf("["c)))
                            End With
                        End If
                        MyDropdown = New System.Windows.Forms.ToolStripDropDownButton(MyTitle & " " & MyCol.ToolTipText, ImgTrans)
                        ' Named after the column so that GeneralClick and ShowAllRows can find it
                        ' with DropDownItems.Item(column name).
                        MyDropdown.Name = MyCol.Name

                        ' A column with one value in every row is left out, since choosing that
                        ' value would hide no row.
                        If GetValues(MyDGV, MyCol) Then
                            MyFilterMenu.DropDownItems.Add(MyDropdown)
                        End If
                    End If
                Next


            End If

        Catch ex As Exception
            ErrMsg(ex.Message, "Filter Click")
        End Try

        Try
            ' Reported on its own, so a failing sort still lets the menu open.
            MyDGV.Sort(MySortedColumn, MySortOrder)
        Catch ex As Exception
            ErrMsg(ex.Message, "Filter Me - Sort")
        End Try

        MyMain.Cursor = Cursors.Default

        MyStatusLabel.Text = My.Resources.StatusIdle

        MyProgressBar.Value = 0

        MyFilterMenu.DropDown.Show()
    End Function
    ''' <summary>
    ''' Sorts by the column so equal values sit together, then counts runs of equal cell text. Rows
    ''' A, A, B give two runs, so True; one run or none gives False. Before that, it saves the
    ''' grid's current sort into MySortedColumn and MySortOrder and restores it after the scan.
    ''' </summary>
    Public Function GetValues(ByVal MyDGV As DataGridView, ByVal MyColumn As DataGridViewColumn) As Boolean
        Dim TmpList As New List(Of String)
        Dim oldStrValue As String = ""
        Dim strValue As String = ""

        Try
            ' The grid's sort before this column's, restored below; an unsorted grid keeps the
            ' column FilterMe chose, ascending.
            If Not MyDGV.SortedColumn Is Nothing Then MySortedColumn = MyDGV.SortedColumn
            If MyDGV.SortOrder <> SortOrder.Descending Then
                MySortOrder = ListSortDirection.Ascending
            Else
                MySortOrder = ListSortDirection.Descending
            End If

            MyDGV.Sort(MyColumn, ListSortDirection.Ascending)

            For Each MyRow In MyDGV.Rows
                strValue = MyRow.Cells(MyColumn.Name).Value.ToString()
                If oldStrValue <> strValue Then
                    TmpList.Add(strValue)
                    oldStrValue = strValue
                End If
                ' Exit Try skips the restore below, leaving the grid sorted by this column; the
                ' values found so far still decide the result.
                If MyMain.Tag.ToString = "ESC" Then
                    MyMain.Tag = ""
                    Exit Try
                End If
            Next
            MyDGV.Sort(MySortedColumn, MySortOrder)
        Catch ex As Exception
            ErrMsg(ex.Message, "Get Values")
        End Try

        If TmpList.Count > 1 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Fills one column's submenu with a button per distinct value. It runs only while the submenu
    ''' is empty, so any items already present make the call do nothing.
    ''' </summary>
    Public Function GetAllValues(ByVal MyColItem As ToolStripDropDownItem) As Boolean
        If MyColItem.DropDownItems.Count <= 0 Then

            MyMain.Cursor = Cursors.WaitCursor

            Dim TmpList As New List(Of String)
            Dim strValue As String = ""
            Dim CounterItem As Integer
            Dim NewItem As ToolStripButton
            Dim NewHandler As New EventHandler(AddressOf GeneralClick)
            Dim ColFilter As DataGridViewColumn

            Try
                ' Values come from ChosenColumn, not from MyColItem, so the caller must set it to
                ' the item's column first.
                ColFilter = ChosenColumn
                MyDGV.Sort(ColFilter, ListSortDirection.Ascending)
                For Each MyRow In MyDGV.Rows
                    ' Only visible rows count, so a submenu offers just the values the current
                    ' filter still leaves.
                    If MyRow.Visible = True Then
                        If MyMain.Tag.ToString = "ESC" Then
                            MyMain.Tag = ""
                            Exit Try
                        End If
                        strValue = MyRow.Cells(ChosenColumn.Name).Value.ToString()
                        ' Contains scans the whole list each time, so this loop costs rows times
                        ' distinct values.
                        If Not TmpList.Contains(strValue) Then ' Mono's sort may leave equal values apart.
                            TmpList.Add(strValue)
                        End If
                    End If
                Next

                MyStatusLabel.Text = String.Format(My.Resources.StatusFilterItems, TmpList.Count)

                ' Zero or one value falls through to hide and disable the column's item. Two or
                ' more build the submenu and leave by the Exit Try after the loop, which skips
                ' that step.
                Select Case TmpList.Count
                    Case 0, 1
                    Case Else

                        ' If the user declines, the call ends with the submenu still empty and the
                        ' item enabled, so the next call asks again.
                        If TmpList.Count > 100 Then
                            If MsgBox(My.Resources.MsgFilterTooMany, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Exit Try
                            End If
                        End If
                        With MyProgressBar
                            .Value = 0
                            .Maximum = TmpList.Count
                            .Style = ProgressBarStyle.Continuous
                            .Step = 1
                        End With

                        For Each strValue In TmpList

                            If MyMain.Tag.ToString = "ESC" Then
                                MyMain.Tag = ""
                                Exit Try
                            End If

                            CounterItem += 1
                            MyProgressBar.Value = CounterItem
                            MyStatusLabel.Text = String.Format(My.Resources.StatusFilterMsg, CounterItem, TmpList.Count)

                            Application.DoEvents()

                            ' Every button starts unchecked (ImgTrans) and shares the one
                            ' GeneralClick handler, which tells the buttons apart by sender.
                            NewItem = New ToolStripButton(strValue, ImgTrans, NewHandler)
                            MyColItem.DropDownItems.Add(NewItem)

                        Next
                        Exit Try
                End Select
                MyColItem.Enabled = False
                MyColItem.Visible = False
            Catch ex As Exception
                ErrMsg(ex.Message, "Get All Values")
            End Try
            MyStatusLabel.Text = My.Resources.StatusIdle
            MyProgressBar.Value = 0
            MyMain.Cursor = Cursors.Default
        End If
    End Function

    ''' <summary>
    ''' Handles a click on a value button. It flips the button's check image, adds or removes that
    ''' value's entry, sets the column item's image to match, and reruns the whole filter.
    ''' </summary>
    Private Sub GeneralClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim MyItem As ToolStripButton = CType(sender, ToolStripButton)
        Dim MyItemMain As ToolStripDropDownButton
        Dim ChosenItem As ToolStripButton

        MyFilterMenu.HideDropDown()

        MyMain.Cursor = Cursors.WaitCursor

        'Toggle selection menu on main form
        My.Forms.f_Main.tsbtnShowSelectionToggle.SelectedIndex = 0
        ToggleSelection(MyDGV.FindForm, Color.YellowGreen, 2)

        CounterInvisible = 0
        CounterVisible = MyDGV.Rows.Count

        MyStatusLabel.Text = My.Resources.StatusFilterRunning
        Application.DoEvents()
        With MyProgressBar
            .Value = 0
            .Maximum = CounterVisible
            .Step = 1
            .Style = ProgressBarStyle.Continuous
        End With

        ChosenValue = MyItem.Text

        ' ImgTrans means unchecked: the click checks the value, and the column item is checked
        ' with it.
        If MyItem.Image.Equals(ImgTrans) Then
            SetFilter()
            MyItem.Image = ImgCheck
            MyFilterMenu.DropDownItems.Item(ChosenColumn.Name).Image = ImgCheck

        Else
            RemoveFilter()
            MyItem.Image = ImgTrans
            MyItemMain = MyFilterMenu.DropDownItems.Item(ChosenColumn.Name)
            MyItemMain.Image = ImgTrans

            ' After a value is unchecked, the column item stays checked while any sibling value is
            ' still checked.
            For Each ChosenItem In MyItemMain.DropDownItems
                If ChosenItem.Image.Equals(ImgCheck) Then
                    MyItemMain.Image = ImgCheck
                    Exit For
                End If
            Next
        End If

        ' Reapplies every recorded entry, not only the one just toggled.
        RunFilter()

        MyStatusLabel.Text = My.Resources.StatusIdle

        MyProgressBar.Value = 0

        MyDGV.Rows(0).Cells(0).Selected = True

        MyMain.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Entries are appended in click order; FilterListPrepare later sorts and merges them.
    ''' </summary>
    Public Function SetFilter() As Boolean
        Try
            ' Entry format is "column|value|sequence", the sequence counting the values added,
            ' e.g. "Status|Open|0"; a removal leaves no number to be given twice. Values must not
            ' contain "|".
            FilterListColsVals.Add(ChosenColumn.Name & "|" & ChosenValue & "|" & FilterSequence)
            FilterSequence += 1
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the first entry that matches both column and value, whatever its sequence, and
    ''' returns True even when none matches. Exit For is required because removing from a List
    ''' during For Each invalidates the enumerator, and the next step would throw.
    ''' </summary>
    Public Function RemoveFilter() As Boolean
        Dim subStr() As String
        Dim FilterEntry As String
        Try
            For Each FilterEntry In FilterListColsVals
                subStr = Split(FilterEntry, "|")
                If subStr(0) = ChosenColumn.Name And subStr(1) = ChosenValue Then
                    FilterListColsVals.Remove(FilterEntry)
                    Exit For
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function RunFilter() As Boolean

        Dim subStr() As String

        Dim FilterSuccess As Boolean = True

        Try
            MyProgressBar.Maximum = MyDGV.Rows.Count
            CounterInvisible = 0
            CounterVisible = 0

            ' With no entries left, ShowAllRows shows every row and also resets the images and the
            ' list.
            If FilterListColsVals.Count = 0 Then
                ShowAllRows()
            Else
                FilterListPrepare()
                For Each MyString In FilterListFinal
                    subStr = Split(MyString, "|")
                    For Each MyRow In MyDGV.Rows
                        ' FilterSuccess is True only in the first pass, which tests just the rows
                        ' now hidden. Later passes test only the rows still visible, so each
                        ' further column can only hide more. Within one column, any of its chosen
                        ' values keeps a row.
                        If MyRow.Visible <> FilterSuccess Then
                            MyProgressBar.Value += 1
                            ' subStr(1) joins all chosen values of the column, each between line
                            ' feeds, e.g. vbLf & "Open" & vbLf & vbLf & "Closed" & vbLf; a row
                            ' matches when its cell text is one of them.
                            If subStr(1).Contains(vbLf & MyRow.Cells(subStr(0)).Value.ToString & vbLf) Then
                                MyRow.Visible = True
                                CounterVisible += 1
                            Else
                                MyRow.Visible = False
                                CounterInvisible += 1
                            End If
                        End If
                        MyStatusLabel.Text = String.Format(My.Resources.StatusVisibleInvisible, CounterVisible, CounterInvisible)
                        Application.DoEvents()
                        ' Escape on either form shows all rows, clears every filter and ends the run.
                        If MyMain.Tag.ToString = "ESC" Or MyDGV.FindForm.Tag.ToString = "ESC" Then
                            MyMain.Tag = ""
                            MyDGV.FindForm.Tag = ""
                            ShowAllRows()
                            Exit Try
                        End If
                        Application.DoEvents()
                    Next
                    ' Each pass sizes the progress bar by the rows shown so far.
                    MyProgressBar.Maximum = CounterVisible
                    MyProgressBar.Value = 0
                    FilterSuccess = False
                Next

            End If
        Catch ex As Exception
            ErrMsg(ex.Message, "Run Filter")
        End Try

        With MyProgressBar
            .Value = 0
            .Maximum = CounterVisible
        End With

        MyStatusLabel.Text = My.Resources.StatusIdle
    End Function

    ''' <summary>
    ''' Merges the entries per column into "column|joined values|lowest sequence", ordered by that
    ''' sequence. Example: "B|x|0", "A|y|1", "B|z|2" become "B|xz|0", "A|y|1", each value standing
    ''' between line feeds ("xz" is vbLf &amp; "x" &amp; vbLf &amp; vbLf &amp; "z" &amp; vbLf).
    ''' </summary>
    Private Sub FilterListPrepare()

        Dim newKey As String = ""
        Dim oldKey As String = ""
        Dim newVal As String
        Dim subStr() As String
        Dim newNum As Integer
        Dim lowNum As Integer
        Dim lowArray As New List(Of Integer)
        Dim newStr As String
        Dim old_val As String
        Dim SB_val As New StringBuilder
        Dim TMP As New List(Of String)

        Try
            ' Sorting puts entries of one column next to each other, so one pass can merge them;
            ' the sort is in place, so the raw list keeps this order.
            FilterListColsVals.Sort()
            ' A sentinel with an empty column name; when the loop reaches it, the last real group
            ' is written out. It is removed at the end.
            FilterListColsVals.Add("||0")

            ' Seeded from the first entry, so the first iteration appends to that group instead of
            ' writing out an empty one.
            subStr = Split(FilterListColsVals.Item(0), "|")
            oldKey = subStr(0)
            lowNum = subStr(2)

            For Each newStr In FilterListColsVals
                subStr = Split(newStr, "|")
                newKey = subStr(0)
                newVal = subStr(1) 'New Value
                newNum = subStr(2)
                If oldKey = newKey And newKey <> "||0" Then
                    SB_val.Append(vbLf & newVal & vbLf)
                    If newNum < lowNum Then
                        lowNum = newNum
                    End If
                Else
                    ' A key change writes the finished group: "B|x|0" and "B|z|2" followed by
                    ' "A|y|1" write "B|" & vbLf & "x" & vbLf & vbLf & "z" & vbLf & "|0".
                    TMP.Add(oldKey & "|" & SB_val.ToString & "|" & lowNum)
                    lowArray.Add(lowNum)
                    SB_val.Length = 0
                    oldKey = newKey
                    lowNum = newNum
                    SB_val.Append(vbLf & newVal & vbLf)
                End If
            Next

            ' Sequences are unique, so each lowest sequence matches exactly one TMP entry; the
            ' loop below then orders the columns by their lowest sequence.
            lowArray.Sort()

            FilterListFinal.Clear()
            For Each lowNum In lowArray
                For Each old_val In TMP
                    subStr = Split(old_val, "|")
                    newNum = CInt(subStr(2))
                    If newNum = lowNum Then
                        FilterListFinal.Add(old_val)
                        Exit For
                    End If
                Next
            Next
            FilterListColsVals.Remove("||0")
        Catch ex As Exception
            ErrMsg(ex.Message, "Filter List Prepare")
        End Try
    End Sub

    ''' <summary>
    ''' Shows every row, then unchecks the column items and value buttons named in the raw entries
    ''' and empties the list, so a later RunFilter starts with no filters. The counters are left as
    ''' they were, so the status line shows the last counts.
    ''' </summary>
    Private Sub ShowAllRows()
        MyProgressBar.Maximum = MyDGV.Rows.Count
        MyProgressBar.Value = 0

        Try
            For Each MyRow In MyDGV.Rows
                MyProgressBar.Value += 1
                MyRow.Visible = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "Show All Rows (1)")
        End Try

        Dim ChosenItem As ToolStripButton
        Dim subStr() As String
        Dim MyColMenu As ToolStripDropDownButton

        Try
            For Each MyString In FilterListColsVals
                subStr = Split(MyString, "|")
                MyColMenu = MyFilterMenu.DropDownItems.Item(subStr(0))
                MyColMenu.Image = ImgTrans
                For Each ChosenItem In MyColMenu.DropDownItems
                    ' Raw entries hold a single value each, so plain text equality finds the
                    ' value's button.
                    If ChosenItem.Text = subStr(1) Then
                        ChosenItem.Image = ImgTrans
                    End If
                Next
            Next

            FilterListColsVals.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "Show All Rows (2)")
        End Try
        MyStatusLabel.Text = String.Format(My.Resources.StatusVisibleInvisible, CounterVisible, CounterInvisible)
        Application.DoEvents()
    End Sub
End Class
