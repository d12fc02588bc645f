''' <summary>Show and arrange the record windows, remove logical files, search and go to row.</summary>
Public Class WindowTests

    ''' <summary>
    ''' Starts the program with a temporary file given as its command line; the file gives two
    ''' logical files, hence two list rows and TAMForms(0) and TAMForms(1). The longer pump gives
    ''' the reading time to finish.
    ''' </summary>
    Private Shared Function StartWithTwo(ByVal boxes As DialogAnswerer) As f_Main
        Dim main = Ui.StartMain(Ui.TempFile("two14.txt", ReadTests.TwoLogical14()))
        Ui.Pump(500)
        Return main
    End Function

    Private Shared Sub SelectOnly(ByVal main As f_Main, ByVal row As Integer)
        main.ListForm.dgvLogicalFiles.ClearSelection()
        main.ListForm.dgvLogicalFiles.Rows(row).Selected = True
    End Sub

    ''' <summary>A click into a window: the window manager gives the focus first, and Mono's activation then raises no Activated.</summary>
    Private Shared Sub ClickInto(ByVal main As f_Main, ByVal f As Form)
        ' Setting ActiveControl before Activate reproduces the order in which focus and activation
        ' arrive on a real click.
        main.ActiveControl = f
        f.Activate()
    End Sub

    ''' <summary>A key pressed in the main window (KeyPreview is on).</summary>
    Private Shared Sub Press(ByVal main As f_Main, ByVal key As Keys)
        ' OnKeyDown is protected, so it is called through reflection; with KeyPreview on, the main
        ' form's handler sees the key as if it had been typed.
        GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub ListRowsOpenWindowsThatAreSwitchedHiddenAndTiled()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = StartWithTwo(boxes)
                       Dim second = main.TAMForms(1)
                       ' The start reads both logical files but leaves the second record window
                       ' hidden.
                       Assert.False(second.Visible)
                       main.ListForm.Activate()
                       SelectOnly(main, 1)
                       ' With row 1 selected, Open shows the second window and makes it the active
                       ' child.
                       main.ListForm.tsbtnOpenFile.PerformClick()
                       Ui.Pump()
                       Assert.True(second.Visible)
                       Assert.Same(second, main.ActiveMdiChild)
                       ' the window menu lists it under its title; F3 and the list button bring the list back
                       Assert.True(main.tsbtnWindows.DropDownItems(second.Text).Available)
                       main.tsbtnShowList.PerformClick()
                       Ui.Pump()
                       Assert.Same(main.ListForm, main.ActiveMdiChild)
                       ' the list's toolbar merged; the window manager gives the focus to the window before its activation
                       GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main.ListForm, {EventArgs.Empty})
                       ' OnActivated is raised on the list by hand, then focus is moved to the
                       ' record window before its menu entry is clicked, as the window manager
                       ' does.
                       main.ActiveControl = second
                       main.tsbtnWindows.DropDownItems(second.Text).PerformClick()
                       Ui.Pump()
                       Assert.Same(second, main.ActiveMdiChild)
                       ' Switching to the record window must merge its toolbar, so tsMain then
                       ' holds tsbtnColor.
                       Assert.NotNull(ToolStripManager.FindToolStrip("tsMain").Items("tsbtnColor"))
                       ' F4 hides the active record window and its menu entry
                       Press(main, Keys.F4)
                       Ui.Pump()
                       Assert.False(second.Visible)
                       Assert.False(main.tsbtnWindows.DropDownItems(second.Text).Available)
                       ' tiling lays the visible record windows side by side
                       main.TAMForms(0).WindowState = FormWindowState.Normal
                       SelectOnly(main, 1)
                       ' ShowForms with row 1 selected shows the second window again after F4 hid
                       ' it.
                       MyFunctions.ShowForms(main.ListForm)
                       main.tsbtnTile.DropDownItems("tsbtnVertical").PerformClick()
                       Ui.Pump()
                       ' Vertical tiling puts the windows side by side: different Left values but
                       ' the same Top.
                       Assert.NotEqual(main.TAMForms(0).Left, second.Left)
                       Assert.Equal(main.TAMForms(0).Top, second.Top)
                       Assert.Empty(boxes.Seen)
                       ReadTests.Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TheListInFrontOffersItsButtonsAndNoRecordWindowItems()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = StartWithTwo(boxes)
                       Dim items = main.tsMain.Items
                       Dim second = main.TAMForms(1)
                       ' neither toolbar that is merged into tsMain shows a row of its own
                       Dim listInFront = Sub() Assert.Equal({False, True, False, False}, {items.ContainsKey("tsMenuCheck"), items.ContainsKey("tsbtnRead"), main.tsSelection.Visible, main.tsFilesList.Visible})
                       ' the start leaves the list in front; Return on the second row opens its window for the first time
                       listInFront()
                       SelectOnly(main, 1)
                       ' Return with row 1 selected opens the second window, which has not been
                       ' shown before.
                       Press(main, Keys.Enter)
                       ' F3, the window menu and a click into the list bring it back, a click into the window brings that
                       For Each bring As Action In {Sub() Press(main, Keys.F3),
                                                    Sub() main.tsbtnWindows.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = main.ListForm.Text).PerformClick(),
                                                    Sub() ClickInto(main, main.ListForm)}
                           ' Each of the three ways must give the list back its toolbar; then a
                           ' click into the window must swap it out again.
                           bring()
                           Ui.Pump()
                           listInFront()
                           ClickInto(main, second)
                           Ui.Pump()
                           ' After the click, tsMain holds tsbtnColor instead of tsbtnRead, and
                           ' the file-list toolbar is still not shown as a row of its own.
                           Assert.Equal({True, False, False}, {items.ContainsKey("tsbtnColor"), items.ContainsKey("tsbtnRead"), main.tsFilesList.Visible})
                       Next
                       Assert.Empty(boxes.Seen)
                       ReadTests.Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub EachRecordWindowKeepsItsOwnMarkColourShowChoiceAndCorrectionMode()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = StartWithTwo(boxes)
                       Dim nonPublic = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                       Dim first = main.TAMForms(0), second = main.TAMForms(1)
                       SelectOnly(main, 1)
                       MyFunctions.ShowForms(main.ListForm)
                       ' a click into a window, the window menu, and F3 to the list and then a click
                       Dim click = Sub(f As Form) ClickInto(main, f)
                       ' The three routes are a direct click, the window menu entry, and F3
                       ' followed by a click.
                       Dim routes As Action(Of Form)() = {click, Sub(f) main.tsbtnWindows.DropDownItems(f.Text).PerformClick(),
                                                         Sub(f)
                                                             Press(main, Keys.F3)
                                                             Ui.Pump()
                                                             click(f)
                                                         End Sub}
                       ' the first window: a row marked blue, only marked rows shown, corrections disabled
                       click(first)
                       Ui.Pump()
                       Dim det = ReadTests.Detail(first)
                       ' OnCellClick is raised on cell (0, 1) of the first window's grid to select
                       ' that row as a mouse click would.
                       GetType(DataGridView).GetMethod("OnCellClick", nonPublic).Invoke(det, {New DataGridViewCellEventArgs(0, 1)})
                       main.tsBlue.PerformClick()
                       ' Index 1 of the show toggle shows only marked rows, which is why the first
                       ' window later has exactly one visible row.
                       main.tsbtnShowSelectionToggle.SelectedIndex = 1
                       main.tsbtnDisableCorrections.PerformClick()
                       Ui.Pump()
                       ' Checks that the window is active and that the shared MyFunctions settings
                       ' (colour, row choice, corrections) and the visible row count are those of
                       ' that window.
                       Dim holds = Sub(w As Form, color As Color, show As Integer, corrections As Boolean, rows As Integer)
                                       Assert.Same(w, main.ActiveMdiChild)
                                       Assert.Equal(New Object() {color, show, corrections, rows}, New Object() {MyFunctions.ColorSelection, MyFunctions.RowSelection, MyFunctions.CorrectionSelection, ReadTests.Detail(w).Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Visible)})
                                   End Sub
                       For Each bring In routes
                           bring(second)
                           Ui.Pump()
                           ' The second window was never changed, so it keeps Chartreuse, show
                           ' choice 0 and corrections on, with one visible row.
                           holds(second, Color.Chartreuse, 0, True, 1)
                           bring(first)
                           Ui.Pump()
                           ' The first window gets back PowderBlue, show choice 1 and corrections
                           ' off; its single visible row is the marked one.
                           holds(first, Color.PowderBlue, 1, False, 1)
                       Next
                       Assert.Empty(boxes.Seen)
                       ReadTests.Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedLogicalFileAndHidesItsWindow()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = StartWithTwo(boxes)
                       Dim first = main.TAMForms(0)
                       main.ListForm.Activate()
                       SelectOnly(main, 0)
                       ' With only row 0 selected, Delete removes the first logical file.
                       main.tsbtnDelete.PerformClick()
                       Ui.Pump()
                       Assert.Equal(1, main.ListForm.dgvLogicalFiles.Rows.Count)
                       ' The remaining row is the second partner; Trim removes the padding in the
                       ' cell.
                       Assert.Equal("PARTNER0002", Trim(main.ListForm.dgvLogicalFiles.Rows(0).Cells(2).Value))
                       ' The deleted file's record window is hidden.
                       Assert.False(first.Visible)
                       Assert.Empty(boxes.Seen)
                       ReadTests.Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchMarksRowsCellsAndListRowsThenClearsThem()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = StartWithTwo(boxes)
                       main.ListForm.Activate()
                       main.tstxtSearch.TextBox.Text = "5500000000000004"
                       main.tsbtnSearch.PerformClick()
                       Ui.Pump()
                       Dim detail = ReadTests.Detail(main.TAMForms(0))
                       Dim list = main.ListForm.dgvLogicalFiles
                       ' The matching row is marked Chartreuse in its first cell, and the matching
                       ' cell itself is marked LightCoral.
                       Assert.Equal(Color.Chartreuse, detail.Rows(1).Cells(0).Style.BackColor)
                       Assert.Equal(Color.LightCoral, detail.Rows(1).Cells(3).Style.BackColor)
                       Assert.Equal(Color.Empty, detail.Rows(0).Cells(0).Style.BackColor)
                       ' Only the first list row, whose logical file holds the hit, is marked.
                       Assert.Equal({Color.Chartreuse, Color.Empty}, {list.Rows(0).Cells(0).Style.BackColor, list.Rows(1).Cells(0).Style.BackColor})
                       Assert.StartsWith("1", main.ListForm.tslStatus.Text)
                       ' Clearing the selection removes the row, cell and list marks together.
                       main.tsbtnClearSelection.PerformClick()
                       Ui.Pump()
                       Assert.Equal({Color.Empty, Color.Empty, Color.Empty},
                                    {detail.Rows(1).Cells(0).Style.BackColor, detail.Rows(1).Cells(3).Style.BackColor, list.Rows(0).Cells(0).Style.BackColor})
                       Assert.Empty(boxes.Seen)
                       ReadTests.Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub GoToRowSelectsTheRowOrSaysNotNumericOrNotFound()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = StartWithTwo(boxes)
                       Dim detail = ReadTests.Detail(main.TAMForms(0))
                       main.TAMForms(0).Activate()
                       Ui.Pump()
                       ' "abc" is refused as not numeric, "99" finds no row, and "4" selects a
                       ' row; only the last input leaves a selection.
                       For Each rowText In {"abc", "99", "4"}
                           main.tstxtSearch.TextBox.Text = rowText
                           main.tsbtnGoToRow.PerformClick()
                           Ui.Pump()
                       Next
                       ' The row number 4 ends with Rows(2) selected, so the typed number is not
                       ' the zero-based grid index.
                       Assert.True(detail.Rows(2).Selected)
                       ' Only the two wrong inputs show a box; the valid number shows none.
                       Assert.Equal(2, boxes.Seen.Count)
                       Assert.Contains(Global.IxroNix.My.Resources.MsgNotNumeric, boxes.Seen(0))
                       Assert.Contains(Global.IxroNix.My.Resources.MsgNotFound, boxes.Seen(1))
                       ReadTests.Finish(main)
                   End Using
               End Sub)
    End Sub

End Class
