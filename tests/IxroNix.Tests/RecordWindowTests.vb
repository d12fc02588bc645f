''' <summary>The record windows' own work on files read as the program reads them.</summary>
Public Class RecordWindowTests

    ''' <summary>
    ''' Text fields are padded with spaces on the right and numeric ones with zeros on the left,
    ''' then both are cut to n: F("2500", 15, True) gives eleven zeros followed by "2500".
    ''' </summary>
    Private Shared Function F(ByVal v As String, ByVal n As Integer, Optional ByVal num As Boolean = False) As String
        Return If(num, v.PadLeft(n, "0"c), v.PadRight(n)).Substring(0, n)
    End Function

    ''' <summary>A 1.4 detail line (850): transaction type, card, sign, amount and SERVICE_DESCRIPTION.</summary>
    Private Shared Function Det14(ByVal tt As String, ByVal card As String, ByVal sign As String, ByVal amt As String, ByVal sd As String) As String
        ' The fixed part of a 1.4 detail: the transaction type after "D", the card padded to 19,
        ' and at the end the currency, sign and a 15-digit amount in hundredths (the sum test
        ' reads 10000 as 100).
        Dim s As String = "D" & tt & F(card, 19) & "2612" & "1" & F("DOC1", 30) & "20240110" & F("TRAVELLER", 30) & F("SER", 32) & "EUR" & sign & F(amt, 15, True)
        ' Padding to 579 puts SERVICE_DESCRIPTION at a fixed offset; its 270 characters plus the
        ' final "1" bring the line to 579 + 270 + 1 = 850.
        Return s.PadRight(579) & F(sd, 270) & "1"
    End Function

    ''' <summary>A 1.4 file: an air (A) and a hotel (H) record, a comment after the first, a trailer.</summary>
    Public Shared Function File14() As String
        ' The service description of an air record: a 30-character passenger name followed by its
        ' other fields, the last one zero-filled to 10.
        Dim sdA As String = F("MUELLER/HANS", 30) & "20240201FRAJFKLH00400" & F("12345", 10, True)
        ' The hotel record's description. After the 30-character name and two eight-digit fields
        ' comes "004", which the layout shows as NIGHTS.
        Dim sdH As String = F("SCHMIDT/ANNA", 30) & "2024030120240305004" & F("9900", 10, True)
        ' Rows 0 and 2 share a card and are both air records; row 1 is the hotel record. The
        ' comment follows the first detail, so it belongs to row 0.
        Dim lines() As String = {
            ("HNPARTNER0000120240115V01.400001DEU123400101" & F("FILE14", 30)).PadRight(850),
            Det14("A", "4111111111111111", "+", "10000", sdA),
            "# comment after the first detail",
            Det14("H", "4222222222222222", "-", "2500", sdH),
            Det14("A", "4111111111111111", "+", "700", sdA),
            "TN00003".PadRight(850)}
        ' CR LF after every line, including the last, as the reader gets it from disk.
        Return Ui.TempFile("f14.txt", String.Join(vbCrLf, lines) & vbCrLf)
    End Function

    ''' <summary>A V01.33 file (700) of the given file type with two air records.</summary>
    Public Shared Function File13(ByVal fileType As String) As String
        ' The 31-character description that the two 1.3 layouts cut differently: 12 characters for
        ' the B layout's ROUTING, 20 for the other layout's PASSENGER_NAME.
        Dim sd As String = "FRAJFKFRA   Y2024020100400XXXXX"
        ' The fixed part is padded to 127 so the service description starts at the same column in
        ' every line.
        Dim det = Function(card As String, sign As String, amt As String) _
            ("DA" & F(card, 19) & "2612125" & F("1234567890", 10) & "20240110" & F("TRAVELLER", 30) & sign & F(amt, 15, True) & "EUR").PadRight(127) & sd
        ' The file type goes right after the header's fixed start; it decides which 1.3 layout the
        ' window uses.
        Dim lines() As String = {
            ("HPARTNER0001320240115" & fileType & "V01.33DEU123400101").PadRight(700),
            det("4111111111111111", "+", "10000").PadRight(700),
            det("4333333333333333", "-", "500").PadRight(700),
            "T00002".PadRight(700)}
        Return Ui.TempFile("f13.txt", String.Join(vbCrLf, lines) & vbCrLf)
    End Function

    ''' <summary>Reads a file as the command line does and gives its record window, shown and active.</summary>
    Private Shared Function Open(ByVal file As String, ByRef main As f_Main) As Form
        ' Passing the file as an argument reads it the way the command line does, so the first
        ' record window belongs to this file.
        main = Ui.StartMain(file)
        Dim w As Form = main.TAMForms(0)
        ' Shown and activated because the main window's toolbar commands act on the active record
        ' window.
        w.Show()
        w.Activate()
        Ui.Pump()
        Return w
    End Function

    ''' <summary>Disposes the forms and lets their finalizers run while the display is still there (Mono).</summary>
    Private Shared Sub Finish()
        ' Copied to a list because disposing a form removes it from Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' Collecting and waiting makes the finalizers run here, before the test run ends.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>Raises a control's event as a user's action does (its protected On… method).</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        ' Finds the method by name and by the exact type of the event argument, so a KeyEventArgs
        ' finds OnKeyDown and a DataGridViewCellEventArgs finds OnCellClick.
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        Ui.Pump()
    End Sub

    ''' <summary>Types a value into a cell and leaves it for the next cell, as a user does.</summary>
    Private Shared Sub Type(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        g.Focus()
        ' Setting CurrentCell before BeginEdit makes the editing control belong to that cell.
        g.CurrentCell = g.Rows(row).Cells(col)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' Moving to a neighbouring cell ends and commits the edit, which runs the grid's
        ' validation; from column 1 it moves right, so column 0 is never the target.
        g.CurrentCell = g.Rows(row).Cells(If(col > 1, col - 1, col + 1))
        Ui.Pump()
    End Sub

    Private Shared Function Visible(ByVal g As DataGridView) As Integer
        ' Counts visible rows only, since filters and the marked-rows view hide rows without
        ' removing them.
        Return g.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Visible)
    End Function

    ''' <summary>Presses OK in the colour dialog after choosing the given colour.</summary>
    Private Shared Sub AnswerColor(ByVal main As f_Main, ByVal color As Color, ByVal press As ToolStripItem)
        ' Set before the dialog opens, so pressing OK accepts this colour.
        main.cdlg.Color = color
        ' A timer is needed because PerformClick below does not return while the modal colour
        ' dialog is open.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   Dim ok = DialogAnswerer.AllControls(fm).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                                   ' Any modal form with a button labelled "OK" is taken as the
                                   ' colour dialog; the timer stops first so the dialog is
                                   ' answered only once.
                                   If fm.Modal AndAlso ok IsNot Nothing Then t.Stop() : ok.PerformClick()
                               Next
                           End Sub
        t.Start()
        press.PerformClick()
        ' Disposed only after the click returns, when the dialog has been answered and closed.
        t.Dispose()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub ServiceDescriptionSplitsTheRowAndWritesEditsBack_CommentJumpsToItsRow()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main As f_Main = Nothing
                       Dim w = Open(File14(), main)
                       Dim det = Grid(w, "lstDetail"), sd = Grid(w, "lstServiceDescription"), err = Grid(w, "lstError")
                       ' Making a cell of row 1, the hotel record, current fills the
                       ' service-description grid with that record's fields.
                       det.CurrentCell = det.Rows(1).Cells(3)
                       Ui.Pump()
                       Assert.Equal({"GUEST_NAME", "ARRIVAL_DATE", "DEPARTURE_DATE", "NIGHTS", "ROOM_RATE", "FREE_TEXT"},
                                    sd.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("FldName").Value)))
                       ' NIGHTS, the fourth field, shows "004" from the hotel description.
                       Assert.Equal("004", sd.Rows(3).Cells("FldValue").Value)
                       Type(sd, 3, 6, "7")
                       det.Focus()
                       Ui.Pump()
                       ' The typed "7" is zero-filled to the field's three digits.
                       Assert.Equal("007", sd.Rows(3).Cells("FldValue").Value)
                       ' The edit is written back into the detail's SERVICE_DESCRIPTION: the
                       ' 30-character name, two eight-digit fields and the new nights value make
                       ' 49 characters.
                       Assert.Equal("SCHMIDT/ANNA".PadRight(30) & "2024030120240305007", Left(CStr(det.Rows(1).Cells("SERVICE_DESCRIPTION").Value), 49))
                       ' Making the first comment current selects the detail it follows, row 0,
                       ' and only that row.
                       err.CurrentCell = err.Rows(0).Cells(1)
                       Ui.Pump()
                       Assert.True(det.Rows(0).Selected)
                       Assert.False(det.Rows(1).Selected)
                       Assert.Empty(boxes.Seen)
                   End Using
                   Finish()
               End Sub)
    End Sub

    ''' <summary>
    ''' The layouts: the fields of each record type fill SERVICE_DESCRIPTION exactly (270 in 1.4, 31
    ''' in 1.3), and a 1.3 window takes T13SD_B for a "B" file, T13SD_N for any other.
    ''' </summary>
    <Fact>
    Public Sub LayoutsFillTheFieldAndFollowTheFileType()
        ' Pairs each layout resource with the length that record type's service description must
        ' fill: 270 for 1.4 and 31 for 1.3.
        For Each sdLayout In {Tuple.Create(My.Resources.T14SD, 270), Tuple.Create(My.Resources.T13SD_B, 31), Tuple.Create(My.Resources.T13SD_N, 31)}
            ' Each layout line is split on ";". Lines are grouped by their first field, the record
            ' type, and the fourth field, the size, is summed per group.
            Dim sizes = sdLayout.Item1.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split(";"c)) _
                .GroupBy(Function(p) p(0), Function(p) CInt(p(3)))
            ' The field sizes of every record type must add up to exactly the description's
            ' length.
            Assert.All(sizes, Sub(g) Assert.Equal(sdLayout.Item2, g.Sum()))
            ' The fifth field, the field type, must be A, N, D or X, the types the validation
            ' handles.
            Assert.All(sdLayout.Item1.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries), Sub(l) Assert.Contains(l.Split(";"c)(4), {"A", "N", "D", "X"}))
        Next
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       For Each kind In {"B", "N"}
                           Dim main As f_Main = Nothing
                           Dim w = Open(File13(kind), main)
                           Dim det = Grid(w, "lstDetail"), sd = Grid(w, "lstServiceDescription")
                           ' Row 1 is the second air record; making one of its cells current fills
                           ' the service-description grid.
                           det.CurrentCell = det.Rows(1).Cells(3)
                           Ui.Pump()
                           Assert.Equal(If(kind = "B", "ROUTING", "PASSENGER_NAME"), sd.Rows(0).Cells("FldName").Value)
                           ' The same 31 characters cut differently: "FRAJFKFRA   " is the first
                           ' 12 and the longer value is the first 20.
                           Assert.Equal(If(kind = "B", "FRAJFKFRA   ", "FRAJFKFRA   Y2024020"), sd.Rows(0).Cells("FldValue").Value)
                           ' Each run's windows are disposed before the next file type is opened,
                           ' so TAMForms(0) is again the new window.
                           Finish()
                       Next
                       Assert.Empty(boxes.Seen)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub EditedCellsAreValidatedByType_CheckMarksAll_CorrectionsCanBeDisabled()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main As f_Main = Nothing
                       Dim w = Open(File14(), main)
                       Dim det = Grid(w, "lstDetail"), head = Grid(w, "lstHeader")
                       Type(det, 0, 8, "meier")
                       ' Column 8 is a 30-character text field, so the entry is upper-cased and
                       ' padded.
                       Assert.Equal("MEIER".PadRight(30), det.Rows(0).Cells(8).Value)
                       Type(det, 0, 7, "20240230")
                       ' Typing a day that does not exist marks the cell red.
                       Assert.Equal(Color.Red, det.Rows(0).Cells(7).Style.BackColor)
                       Type(head, 0, 7, "it")
                       ' The header's column 7 is a three-character text field, so "it" becomes
                       ' "IT ".
                       Assert.Equal("IT ", head.Rows(0).Cells(7).Value)
                       ' Set directly instead of typed, so no edit validation runs and only the
                       ' check below can find the bad number.
                       det.Rows(2).Cells(12).Value = "12x"
                       ' Check all finds the non-digit in the amount, marks the cell and shows a
                       ' single message box.
                       main.tsmCheck.PerformClick()
                       Assert.Equal(Color.Red, det.Rows(2).Cells(12).Style.BackColor)
                       Assert.Single(boxes.Seen)
                       ' With corrections off, text is kept as typed; the second click turns them
                       ' back on, and the same input is upper-cased again.
                       main.tsbtnDisableCorrections.PerformClick()
                       Type(det, 1, 8, "abc")
                       Assert.Equal("abc".PadRight(30), det.Rows(1).Cells(8).Value)
                       main.tsbtnDisableCorrections.PerformClick()
                       Type(det, 1, 8, "abc")
                       Assert.Equal("ABC".PadRight(30), det.Rows(1).Cells(8).Value)
                   End Using
                   Finish()
               End Sub)
    End Sub

    ''' <summary>The field types: A upper-cased and padded, N zero-filled, D a real yyyyMMdd date.</summary>
    <Fact>
    Public Sub FieldValidationByType()
        Ui.Run(Sub()
                   Using g As New DataGridView
                       g.Columns.Add("c", "c")
                       g.Rows.Add()
                       ' A grid cell on its own is enough here; ValidationOnly gets the cell, the
                       ' field type and its length.
                       Dim cell = CType(g.Rows(0).Cells(0), DataGridViewTextBoxCell)
                       cell.MaxInputLength = 8
                       Dim check = Function(value As String, type As Char) As Boolean
                                       cell.Value = value
                                       ' Reset on every call, so any red seen afterwards comes
                                       ' from this call only.
                                       cell.Style.BackColor = Color.Empty
                                       Return MyFunctions.ValidationOnly(cell, type, 8)
                                   End Function
                       ' A leap-year day passes; a day past the month's end, a four-digit value
                       ' and month 13 all fail.
                       Assert.True(check("20240229", "D"c))
                       Assert.NotEqual(Color.Red, cell.Style.BackColor)
                       Assert.False(check("20240230", "D"c))
                       Assert.Equal(Color.Red, cell.Style.BackColor)
                       Assert.False(check("2024", "D"c))
                       Assert.False(check("20241301", "D"c))
                       Assert.True(check("42", "N"c))
                       ' The number is zero-filled to eight characters.
                       Assert.Equal("00000042", cell.Value)
                       Assert.False(check("4x", "N"c))
                       Assert.Equal(Color.Red, cell.Style.BackColor)
                       Assert.True(check("ab", "A"c))
                       ' Text is upper-cased and padded with spaces to eight.
                       Assert.Equal("AB      ", cell.Value)
                       Assert.True(check("any", "X"c))
                       ' X fields are accepted and left unchanged.
                       Assert.Equal("any", cell.Value)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RowsAndCellsAreMarked_OnlyMarkedRowsShown_SelectedRowsDeleted()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main As f_Main = Nothing
                       Dim w = Open(File14(), main)
                       Dim det = Grid(w, "lstDetail")
                       ' A click on column 0 marks the whole row, in PowderBlue before any colour
                       ' is chosen.
                       Raise(det, "OnCellClick", New DataGridViewCellEventArgs(0, 1))
                       Assert.Equal(Color.PowderBlue, det.Rows(1).Cells(0).Style.BackColor)
                       ' After Orange is chosen, a cell click marks only that cell.
                       main.tsOrange.PerformClick()
                       Ui.Pump()
                       Raise(det, "OnCellClick", New DataGridViewCellEventArgs(8, 0))
                       Assert.Equal(Color.Orange, det.Rows(0).Cells(8).Style.BackColor)
                       main.tsBlue.PerformClick()
                       ' Index 1 shows only marked rows. Row 1, marked through its first cell,
                       ' stays; row 0, with only one orange cell, is hidden along with row 2.
                       main.tsbtnShowSelectionToggle.SelectedIndex = 1
                       Ui.Pump()
                       Assert.Equal({False, True, False}, det.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Visible))
                       main.tsbtnShowSelectionToggle.SelectedIndex = 0
                       Ui.Pump()
                       Assert.Equal(3, Visible(det))
                       det.Focus()
                       det.ClearSelection()
                       det.Rows(2).Selected = True
                       ' Delete is handled by the main window and removes the selected detail row
                       ' of the active window.
                       Raise(main, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                       Assert.Equal(2, det.Rows.Count)
                       ' The list's detail count for the logical file drops with it, from 3 to 2.
                       Assert.Equal(2, CInt(main.ListForm.dgvLogicalFiles.Rows(0).Cells(5).Value))
                       ' The first click into another window marks by that window's colour: this one Blue, a 1.3 window Orange.
                       Call New c_ReadFiles().ReadFile_Step_2(File13("B"), True)
                       Dim w13 = main.TAMForms(1)
                       Activate(w13)
                       main.tsOrange.PerformClick()
                       Ui.Pump()
                       w.Activate()
                       Raise(det, "OnCellClick", New DataGridViewCellEventArgs(3, 0))
                       ' The click in the 1.4 window leaves the cell unmarked, while the same
                       ' click in the 1.3 window marks it Orange.
                       Assert.Equal(Color.Empty, det.Rows(0).Cells(3).Style.BackColor)
                       w13.Activate()
                       Raise(Grid(w13, "lstDetail"), "OnCellClick", New DataGridViewCellEventArgs(3, 0))
                       Assert.Equal(Color.Orange, Grid(w13, "lstDetail").Rows(0).Cells(3).Style.BackColor)
                       Assert.Empty(boxes.Seen)
                   End Using
                   Finish()
               End Sub)
    End Sub

    <Fact>
    Public Sub FilterMenuOffersTheColumnsValuesAndShowsOnlyTheChosenRows()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main As f_Main = Nothing
                       Dim w As f_TamaShow14 = Open(File14(), main)
                       Dim det = Grid(w, "lstDetail")
                       w.tsFilter.PerformClick()
                       ' The filter menu holds one item per column, named after that column.
                       Dim column = CType(w.tsFilter.DropDownItems("TRANSACTION_TYPE"), ToolStripDropDownItem)
                       ' each value once, also where the grid's sort leaves equal values apart (the two numbers are one Double)
                       det.Rows(1).Cells(3).Value = "9007199254740993"
                       det.Rows(0).Cells(3).Value = "9007199254740992" : det.Rows(2).Cells(3).Value = "9007199254740992"
                       Dim cards = CType(w.tsFilter.DropDownItems("CARD_NUMBER"), ToolStripDropDownItem)
                       cards.PerformClick()
                       Ui.Pump()
                       ' The equal strings in rows 0 and 2 count once and row 1's string counts
                       ' separately, giving two items.
                       Assert.Equal(2, cards.DropDownItems.Count)
                       ' D_RECORD_TYPE gets no filter item.
                       Assert.Null(w.tsFilter.DropDownItems("D_RECORD_TYPE"))
                       column.PerformClick()
                       Ui.Pump()
                       ' The items are the column's distinct values in order: A and H.
                       Assert.Equal({"A", "H"}, column.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                       ' Choosing H shows only the hotel row; choosing it again removes that
                       ' filter.
                       column.DropDownItems(1).PerformClick()
                       Ui.Pump()
                       Assert.Equal({"H"}, det.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells(2).Value)))
                       column.DropDownItems(1).PerformClick()
                       Ui.Pump()
                       Assert.Equal(3, Visible(det))
                       ' Sign "+", type "A", sign off again, then amounts 10000 and 2500: the filter removed first
                       ' leaves the type and the amount each their own place, and both filter.
                       Dim sign = CType(w.tsFilter.DropDownItems("TRANSACTION_SIGN"), ToolStripDropDownItem)
                       Dim amount = CType(w.tsFilter.DropDownItems("TRANSACTION_AMOUNT"), ToolStripDropDownItem)
                       Dim pick = Sub(menu As ToolStripDropDownItem, text As String)
                                      menu.PerformClick()
                                      ' Values are compared with leading zeros removed, so "10000"
                                      ' finds the zero-filled amount item.
                                      menu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text.TrimStart("0"c) = text).PerformClick()
                                      Ui.Pump()
                                  End Sub
                       ' The amounts of the visible rows, with zeros stripped and sorted as text,
                       ' so "10000" comes before "2500" and "700".
                       Dim shown = Function() det.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("TRANSACTION_AMOUNT").Value).TrimStart("0"c)).OrderBy(Function(a) a).ToArray()
                       ' Opens the amount menu once before any filter is set.
                       amount.PerformClick()
                       pick(sign, "+")
                       pick(column, "A")
                       pick(sign, "+")
                       pick(amount, "10000")
                       pick(amount, "2500")
                       ' Type A with amount 10000 or 2500 leaves only the first air record: the
                       ' 700 record fails on amount and the 2500 record on type.
                       Assert.Equal({"10000"}, shown())
                       ' Escape while a filter on two columns runs shows all rows and clears the filter.
                       AddHandler w.tslStatus.TextChanged, Sub()
                                                               If w.tslStatus.Text = My.Resources.StatusFilterRunning Then Raise(main, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                                           End Sub
                       pick(amount, "2500")
                       ' Escape cleared every filter, so all three amounts are back.
                       Assert.Equal({"10000", "2500", "700"}, shown())
                       Assert.Empty(boxes.Seen)
                   End Using
                   Finish()
               End Sub)
        ' Row numbers 2 to 13: row 12 chosen shows that row alone, not also row 2 whose number is part of "12".
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       ' Twelve air details with amounts 1 to 12 and an empty service description,
                       ' between a header and a trailer that counts 12.
                       Dim lines = {("HNPARTNER0000120240115V01.400001DEU123400101" & F("FILE14", 30)).PadRight(850)}.Concat(
                           Enumerable.Range(1, 12).Select(Function(i) Det14("A", "4111111111111111", "+", CStr(i), ""))).Concat({"TN00012".PadRight(850)})
                       Dim main As f_Main = Nothing
                       Dim w As f_TamaShow14 = Open(Ui.TempFile("f14rows.txt", String.Join(vbCrLf, lines) & vbCrLf), main)
                       Dim det = Grid(w, "lstDetail")
                       w.tsFilter.PerformClick()
                       Dim rows = CType(w.tsFilter.DropDownItems("Row_Number"), ToolStripDropDownItem)
                       rows.PerformClick()
                       Ui.Pump()
                       ' The item must be exactly "12".
                       rows.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "12").PerformClick()
                       Ui.Pump()
                       Assert.Equal({"12"}, det.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("Row_Number").Value)))
                       Assert.Empty(boxes.Seen)
                   End Using
                   Finish()
               End Sub)
    End Sub

    <Fact>
    Public Sub EmptyColumnsHidden_CardColumnFrozen_WidthsFitted_GridColours()
        ' The grid colour is a saved setting that this test changes, so it is kept here and
        ' restored after the run.
        Dim saved As Color = My.Settings.GridColor
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main As f_Main = Nothing
                       Dim w = Open(File14(), main)
                       Dim det = Grid(w, "lstDetail")
                       ' Hiding empty columns hides one that no detail fills and keeps card and
                       ' amount, which hold values.
                       main.tsmHideShow.PerformClick()
                       Assert.False(det.Columns("NET_AMOUNT_NON_TAXABLE").Visible)
                       Assert.True(det.Columns("CARD_NUMBER").Visible)
                       Assert.True(det.Columns("TRANSACTION_AMOUNT").Visible)
                       ' Each click switches freezing of column 3, the card number, on or off.
                       main.tsmFixCNo.PerformClick()
                       Assert.True(det.Columns(3).Frozen)
                       main.tsmFixCNo.PerformClick()
                       Assert.False(det.Columns(3).Frozen)
                       ' Narrowed on purpose, so fitting the widths has to widen it.
                       det.Columns(3).Width = 20
                       main.tsbtnResize.PerformClick()
                       Assert.True(det.Columns(3).Width > 20)
                       ' The colour from the general dialog goes into the setting and onto the
                       ' open grid; activating the window again keeps it.
                       AnswerColor(main, Color.Gold, main.tsbtnColorDlg)
                       Assert.Equal(Color.Gold, My.Settings.GridColor)
                       Assert.Equal(Color.Gold, det.GridColor)
                       Raise(w, "OnActivated", EventArgs.Empty)
                       Assert.Equal(Color.Gold, det.GridColor)
                       ' The single-window command colours only this window's grids and leaves the
                       ' saved setting at Gold.
                       AnswerColor(main, Color.Plum, main.tsbtnChangeGridColorSingle)
                       Assert.Equal(Color.Plum, CType(w, f_TamaShow14).GridColor)
                       Assert.Equal(Color.Plum, Grid(w, "lstHeader").GridColor)
                       Assert.Equal(Color.Gold, My.Settings.GridColor)
                       Assert.Empty(boxes.Seen)
                   End Using
                   Finish()
               End Sub)
        ' Restored after Ui.Run so later tests see the original colour.
        My.Settings.GridColor = saved
    End Sub

    <Fact>
    Public Sub SumOfSelectedAmountsAndOfTheColumn_DistinctCards()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main As f_Main = Nothing
                       Dim w = Open(File14(), main)
                       Dim det = Grid(w, "lstDetail")
                       det.ClearSelection()
                       ' Column 12 is the amount. The two selected cells sum to 100 - 25 = 75,
                       ' shown with the positive and negative parts.
                       det.Rows(0).Cells(12).Selected = True
                       det.Rows(1).Cells(12).Selected = True
                       main.tsbtnSumUpValues.PerformClick()
                       det.ClearSelection()
                       det.Rows(2).Cells(12).Selected = True
                       ' A single selected cell sums the whole column: 100 - 25 + 7 = 82, with 107
                       ' positive.
                       main.tsbtnSumUpValues.PerformClick()
                       Assert.Equal(2, boxes.Seen.Count)
                       Assert.EndsWith(String.Format(": {0:F}" & vbCrLf & "(+: {1:F} / -: {2:F})", 75, 100, 25), boxes.Seen(0))
                       Assert.EndsWith(String.Format(": {0:F}" & vbCrLf & "(+: {1:F} / -: {2:F})", 82, 107, 25), boxes.Seen(1))
                       ' The selection is still there after the sum.
                       Assert.True(det.Rows(2).Cells(12).Selected)
                       ' The card window lists each card once: rows 0 and 2 share a card, so two
                       ' remain, still padded to 19.
                       main.tsbtnCardsInfo.PerformClick()
                       Ui.Pump()
                       Dim cards = Application.OpenForms.OfType(Of f_Cardinfo).Single()
                       Assert.Equal({"4111111111111111   ", "4222222222222222   "}, cards.dgvCards.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                   End Using
                   Finish()
               End Sub)
    End Sub

    <Fact>
    Public Sub OneCellInAOneRowWindowSumsItsColumn()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       ' Each window holds one detail: a positive 500 in the 1.3 file and a
                       ' negative 700 in the 1.4 file.
                       Dim main = Ui.StartMain(Ui.TempFile("b.txt", RecordData.File13("B", "123456789012", Detail13("A", "4111111111111111", "SMITH", "+", 500))),
                                               Ui.TempFile("m.txt", RecordData.File14("M", "123456789012", Detail14("A", "4111111111111111", "SMITH", "-", 700))))
                       For Each w In main.TAMForms
                           w.Show()
                           Activate(w)
                           Grid(w, "lstDetail").ClearSelection()
                           ' The amount is column 10 in a 1.3 window and column 12 in a 1.4
                           ' window.
                           Grid(w, "lstDetail").Rows(0).Cells(If(TypeOf w Is f_TamaShow13, 10, 12)).Selected = True
                           main.tsbtnSumUpValues.PerformClick()
                       Next
                       Assert.Equal(2, boxes.Seen.Count)
                       ' With one row, summing its column gives just that row: 500 reads as 5.
                       Assert.EndsWith(String.Format(": {0:F}", 5), boxes.Seen(0))
                       ' The negative 700 gives 7 on the negative side and 0 on the positive side.
                       Assert.EndsWith(String.Format("(+: {0:F} / -: {1:F})", 0, 7), boxes.Seen(1))
                   End Using
                   Finish()
               End Sub)
    End Sub

End Class
