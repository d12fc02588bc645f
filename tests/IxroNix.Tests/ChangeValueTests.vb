''' <summary>Values changed for many rows through the change dialog.</summary>
Public Class ChangeValueTests

    ''' <summary>A click in the record window's rows, then tsmChangeValue opens the change dialog.</summary>
    Private Shared Function OpenDialog(ByVal main As f_Main, ByVal tam As Form) As f_TamaChangePop
        ' The main window is activated first and the record window after it, then the detail grid
        ' takes focus, so the menu click finds this record window in front with its rows focused.
        main.Activate()
        Activate(tam)
        Grid(tam, "lstDetail").Focus()
        main.tsmChangeValue.PerformClick()
        Ui.Pump()
        ' No public member hands out the dialog, so it is read from f_Main's non-public instance
        ' field ChangeForm; if that field is renamed, GetField returns Nothing and GetValue
        ' throws, and if it holds another type the CType fails.
        Dim pop = CType(GetType(f_Main).GetField("ChangeForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(main), f_TamaChangePop)
        ' Without a window manager Mono activates no top-level form: the test delivers the activation.
        RaiseActivated(pop)
        Ui.Pump()
        Return pop
    End Function

    ''' <summary>
    ''' Form.OnActivated is protected, so it is looked up on the Form type and invoked by
    ''' reflection; the call dispatches to any override and raises Activated, which is what makes
    ''' the dialog refill its list from the record window in front.
    ''' </summary>
    Private Shared Sub RaiseActivated(ByVal pop As f_TamaChangePop)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pop, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Types one value into row 0 of dgvValue and presses OK; field serves both as the list index
    ''' in lstFieldNames and as the column index in dgvValue, so callers must pass an index that
    ''' names the same field in both.
    ''' </summary>
    Private Shared Sub Apply(ByVal pop As f_TamaChangePop, ByVal field As Integer, ByVal value As String,
                             ByVal overwrite As Boolean, ByVal onlyVisible As Boolean)
        pop.lstFieldNames.SelectedIndex = field
        pop.dgvValue.CurrentCell = pop.dgvValue.Rows(0).Cells(field)
        ' EditingControl is Nothing until an edit begins, so BeginEdit has to come before the text
        ' is set; False leaves the current text unselected.
        pop.dgvValue.BeginEdit(False)
        pop.dgvValue.EditingControl.Text = value
        ' The click on OK leaves the cell, which stores the typed value.
        pop.dgvValue.EndEdit()
        ' The two check boxes are set after the value is stored and are read when OK is clicked;
        ' OverwriteAndVisibleChoicesPickTheRows shows which rows each pair of choices reaches.
        pop.chkOverwrite.Checked = overwrite
        pop.chkOnlyVisible.Checked = onlyVisible
        pop.btnOK.PerformClick()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub ChangeDialogWritesTheValueIntoTheChosenFieldOfEveryRow()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Start14("M")
                       Dim tam = main.TAMForms(0)
                       ' Hidden empty columns before it: the field's list index is not its column index.
                       main.tsmHideShow.PerformClick()
                       Dim pop = OpenDialog(main, tam)
                       ' The column is found by name after the hiding, so the test does not rest
                       ' on where the hidden columns leave it.
                       Dim field = pop.dgvValue.Columns("TRAVELLER_NAME").Index
                       ' Activated again while a value is being typed: the list is refilled.
                       pop.lstFieldNames.SelectedIndex = field
                       pop.dgvValue.CurrentCell = pop.dgvValue.Rows(0).Cells(field)
                       ' The edit is still open when the next OpenDialog raises Activated; Apply
                       ' afterwards must still reach the refilled list and the grid.
                       pop.dgvValue.BeginEdit(False)
                       pop = OpenDialog(main, tam)
                       Apply(pop, field, "Newman", True, False)
                       ' Column 8 is read by position, so this also expects TRAVELLER_NAME at
                       ' index 8; both rows hold the typed "Newman" upper-cased and right-padded
                       ' to 30 characters, because overwrite is on and no row is hidden.
                       Assert.Equal({"NEWMAN".PadRight(30), "NEWMAN".PadRight(30)}, Grid(tam, "lstDetail").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(8).Value)).ToArray())
                       ' Exactly one message box is expected, the ready notice; any further box
                       ' during the change would lengthen this list.
                       Assert.Equal({"IxroNix | Ready"}, boxes.Seen)
                       pop.Close()
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    ''' <summary>Rows: SMITH, empty, empty but hidden. N = new value, S = SMITH, E = empty.</summary>
    <Theory>
    <InlineData(True, True, "NNE")>
    <InlineData(True, False, "NNN")>
    <InlineData(False, True, "SNE")>
    <InlineData(False, False, "SNN")>
    Public Sub OverwriteAndVisibleChoicesPickTheRows(ByVal overwrite As Boolean, ByVal onlyVisible As Boolean, ByVal expected As String)
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       ' Three detail rows of one 1.4 file: only row 0 has a name, SMITH; rows 1
                       ' and 2 are blank, and row 2 is hidden below.
                       Dim main = Ui.StartMain(Ui.TempFile("a.txt", File14("M", "123456789012", Detail14("A", "4111111111111111", "SMITH", "+", 1),
                                                                             Detail14("A", "4222222222222222", "", "-", 2),
                                                                             Detail14("A", "4333333333333333", "", "-", 3))))
                       Dim tam = main.TAMForms(0)
                       Dim pop = OpenDialog(main, tam)
                       ' Row 2 is hidden after the dialog has opened and before OK, so the
                       ' visibility that counts is the one at the time of the click.
                       Grid(tam, "lstDetail").Rows(2).Visible = False
                       ' Column 8 is the name column here; for example, overwrite False with
                       ' onlyVisible True keeps SMITH, fills row 1 and skips hidden row 2, giving
                       ' "SNE".
                       Apply(pop, 8, "NEW", overwrite, onlyVisible)
                       ' Each row becomes one letter: a cell blank after Trim gives E, otherwise
                       ' its first character, so "NEW" gives N and SMITH gives S.
                       Dim got = String.Concat(Grid(tam, "lstDetail").Rows.Cast(Of DataGridViewRow).Select(
                           Function(r) If(CStr(r.Cells(8).Value).Trim() = "", "E", CStr(r.Cells(8).Value).Substring(0, 1))))
                       Assert.Equal(expected, got)
                       pop.Close()
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ServiceDescriptionSubFieldIsReplacedInRowsOfTheSameTransactionType()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       ' The first character of the T14SD resource is the transaction type of rows
                       ' 0 and 1; row 2 gets "#", a different type, so only the first two rows may
                       ' change.
                       Dim id As String = Global.IxroNix.My.Resources.Resources.T14SD.Substring(0, 1)
                       ' A description of 270 "S" characters makes any overwritten sub-field stand
                       ' out from the rest.
                       Dim sd As String = New String("S"c, 270)
                       Dim main = Ui.StartMain(Ui.TempFile("a.txt", File14("M", "123456789012", Detail14(id, "4111111111111111", "SMITH", "+", 1, sd),
                                                                             Detail14(id, "4222222222222222", "MILLER", "-", 2, sd),
                                                                             Detail14("#", "4333333333333333", "OTHER", "-", 3, sd))))
                       Dim tam = main.TAMForms(0)
                       Dim pop = OpenDialog(main, tam)
                       ' Ticking the box switches the dialog's field list to the sub-fields of the
                       ' lstServiceDescription grid, as the next assertion checks.
                       pop.chkServiceDescription.Checked = True
                       Ui.Pump()
                       Dim subs = Grid(tam, "lstServiceDescription").Rows
                       ' width(i) is the MaxInputLength of column 6 in sub-field row i, taken as
                       ' that sub-field's width.
                       Dim width = Function(i As Integer) CType(subs(i).Cells(6), DataGridViewTextBoxCell).MaxInputLength
                       ' Sub-field 2 starts after the first two; with widths of 3 and 4 it would
                       ' begin at offset 7.
                       Dim offset = width(0) + width(1)
                       ' Sub-field row 2 must carry "A" in column 4, and the dialog's third list
                       ' entry must show that row's column 2 text, so list positions follow the
                       ' sub-field grid.
                       Assert.Equal({"A", CStr(subs(2).Cells(2).Value)}, {CStr(subs(2).Cells(4).Value), pop.lstFieldNames.Items(2).ToString()})
                       ' List index 2 is also used as the dgvValue column, so the value columns
                       ' follow the sub-field order as well.
                       Apply(pop, 2, "fr", True, False)
                       Dim values = Grid(tam, "lstDetail").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("SERVICE_DESCRIPTION").Value)).ToList()
                       For Each v In values.Take(2)
                           ' The description keeps its full 270 characters after the change.
                           Assert.Equal(270, v.Length)
                           ' Text before and after sub-field 2 must be unchanged; the "|" only
                           ' joins the two parts into one comparison.
                           Assert.Equal(sd.Substring(0, offset) & "|" & sd.Substring(offset + width(2)), v.Substring(0, offset) & "|" & v.Substring(offset + width(2)))
                           ' The sub-field holds "fr" upper-cased and padded to its width.
                           Assert.Equal("FR".PadRight(width(2)), v.Substring(offset, width(2)))
                       Next
                       ' Row 2, of another transaction type, keeps its description untouched.
                       Assert.Equal(sd, values(2))
                       pop.Close()
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NewSerialNumbersAndSignReversalIn13And14()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Start14("M")
                       ' Expiry and ticket prefix blank in every row: hidden as empty columns below.
                       Call New c_ReadFiles().ReadFile_Step_2(Ui.TempFile("b.txt", File13("B", "123456789012", Put(600, 0, "DA4111111111111111", 28, "0123456789" & "20240110" & "SMITH".PadRight(30) & "+1"),
                                                                                    Put(600, 0, "DA4222222222222222", 28, "0123456789" & "20240110" & "MILLER".PadRight(30) & "-2"))), True)
                       ' The 1.4 window opened first is TAMForms(0); the 1.3 file read afterwards
                       ' becomes TAMForms(1).
                       Dim t14 = main.TAMForms(0), t13 = main.TAMForms(1)
                       Dim pop = OpenDialog(main, t14)
                       ' Both buttons act on the 1.4 window, the one in front when the dialog
                       ' opened.
                       pop.btnAutoGenerate.PerformClick()
                       pop.btnReverseSign.PerformClick()
                       Ui.Pump()
                       Dim rows14 = Grid(t14, "lstDetail").Rows.Cast(Of DataGridViewRow).ToList()
                       ' A generated serial is "TAMARASERIAL", twelve digits, seven X and a
                       ' running row number: row 0 ends in 1, row 1 in 2.
                       Assert.Matches("^TAMARASERIAL\d{12}XXXXXXX1$", CStr(rows14(0).Cells(9).Value))
                       Assert.EndsWith("XXXXXXX2", CStr(rows14(1).Cells(9).Value))
                       ' Column 11 holds the sign; after the reversal the rows read "-" and "+".
                       Assert.Equal({"-", "+"}, rows14.Select(Function(r) CStr(r.Cells(11).Value)).ToArray())
                       ' Serial generation reports itself in a message that mentions the
                       ' transaction serial number.
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("transaction serial number"))
                       ' ESC leaves the dialog; the 1.3 window is then brought to the front and
                       ' its empty columns are hidden before the dialog opens on it.
                       pop.btnESC.PerformClick()
                       Activate(t13)
                       main.tsmHideShow.PerformClick()
                       pop = OpenDialog(main, t13)
                       pop.btnAutoGenerate.PerformClick()
                       pop.btnReverseSign.PerformClick()
                       Ui.Pump()
                       Dim rows13 = Grid(t13, "lstDetail").Rows.Cast(Of DataGridViewRow).ToList()
                       ' The 1.3 grid keeps the sign in column 9, and its serial is found by the
                       ' column name TransactionCode instead of a fixed index.
                       Assert.Equal({"-", "+"}, rows13.Select(Function(r) CStr(r.Cells(9).Value)).ToArray())
                       Assert.Matches("^TAMARASERIAL\d{12}XXXXXXX1$", CStr(rows13(0).Cells("TransactionCode").Value))
                       ' The blank VAT amount column stays blank after both buttons.
                       Assert.Equal("", CStr(rows13(0).Cells("NET_AMOUNT_VATABLE_1").Value).Trim())
                       pop.Close()
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ButtonsActOnTheWindowBroughtToTheFrontSinceTheDialogWasFilled()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Start14("M")
                       ' A one-row 1.3 file is read beside the 1.4 one; its row has the sign "+".
                       Call New c_ReadFiles().ReadFile_Step_2(Ui.TempFile("b.txt", File13("B", "123456789012", Detail13("A", "4111111111111111", "SMITH", "+", 1))), True)
                       Dim t14 = main.TAMForms(0), t13 = main.TAMForms(1)
                       Dim pop = OpenDialog(main, t14)
                       ' A field is chosen while the 1.4 window fills the dialog.
                       pop.lstFieldNames.SelectedIndex = 8
                       ' Mono raises the dialog's Activated after a button's click or not at all: none is delivered here.
                       Activate(t13)
                       ' OK and AutoGenerate are pressed with the 1.3 window in front and no
                       ' Activated raised on the dialog; the assertions show they act on the 1.3
                       ' window and OK clears the field selection.
                       pop.btnOK.PerformClick()
                       pop.btnAutoGenerate.PerformClick()
                       Ui.Pump()
                       Assert.Equal(-1, pop.lstFieldNames.SelectedIndex)
                       Assert.StartsWith("TAMARASERIAL", CStr(Grid(t13, "lstDetail").Rows(0).Cells("TransactionCode").Value))
                       ' The 1.4 window's serial column gets no generated serial.
                       Assert.DoesNotContain("TAMARASERIAL", CStr(Grid(t14, "lstDetail").Rows(0).Cells(9).Value))
                       Activate(t14)
                       ' With the 1.4 window in front again, reversal changes its two rows and
                       ' leaves the 1.3 row at "+".
                       pop.btnReverseSign.PerformClick()
                       Ui.Pump()
                       Assert.Equal({"-", "+", "+"}, {CStr(Grid(t14, "lstDetail").Rows(0).Cells(11).Value), CStr(Grid(t14, "lstDetail").Rows(1).Cells(11).Value), CStr(Grid(t13, "lstDetail").Rows(0).Cells(9).Value)})
                       ' a click into the dialog's own window, then OK: Mono's Activated comes late, with the click
                       pop.lstFieldNames.SelectedIndex = 8
                       ' BeginInvoke queues the Activated call, so it runs only after the
                       ' synchronous PerformClick, in the late order the comment above describes.
                       pop.BeginInvoke(Sub() RaiseActivated(pop))
                       pop.btnOK.PerformClick()
                       Ui.Pump()
                       ' OK still clears the selection, the late Activated leaves a non-empty
                       ' list, and two messages in all have been seen so far.
                       Assert.Equal(-1, pop.lstFieldNames.SelectedIndex)
                       Assert.NotEmpty(pop.lstFieldNames.Items)
                       Assert.Equal(2, boxes.Seen.Count)
                       ' "Service description" ticked on the 1.4 window, then the 1.3 window in front: its own fields are listed and changed.
                       pop.chkServiceDescription.Checked = True
                       Activate(t13)
                       RaiseActivated(pop)
                       Ui.Pump()
                       ' The 1.3 name column is looked up by name, not by a fixed index.
                       Apply(pop, pop.dgvValue.Columns("TRAVELLER_NAME").Index, "Newman", True, False)
                       ' The 1.3 window's name holds "NEWMAN" padded to 30.
                       Assert.Equal("NEWMAN".PadRight(30), CStr(Grid(t13, "lstDetail").Rows(0).Cells("TRAVELLER_NAME").Value))
                       ' back on the 1.4 window the tick holds and the sub-fields are listed
                       Activate(t14)
                       RaiseActivated(pop)
                       Ui.Pump()
                       ' The sub-field list is back, with one entry for each row of the 1.4
                       ' window's sub-field grid.
                       Assert.Equal(Grid(t14, "lstServiceDescription").Rows.Count, pop.lstFieldNames.Items.Count)
                       pop.Close()
                       Finish(main)
                   End Using
               End Sub)
    End Sub

End Class
