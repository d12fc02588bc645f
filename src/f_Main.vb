' Acts as the MDI parent window of the program: it hosts the file list (ListForm) and the record
' windows listed in TAMForms, and routes function keys and toolbar clicks to MyFunctions helpers,
' most of which act on the "lstDetail" grid of the window in front. An Application.Idle handler
' follows the active child, switching the toolbar and carrying colour, row choice and correction
' mode between record windows. The report match reads a processing report in two passes and then
' calls CheckReport_Errors and CheckReport_DBI in that order. These three methods share the MyLine
' field, which holds the last line read, so each one continues where the previous one stopped. The
' class also loads meta files into row tooltips and handles language, grid colour and
' administrator settings.
Imports IxroNix.MyFunctions
Imports System.Windows.Forms
Imports System.IO

Public Class f_Main

    ''' <summary>
    ''' Created with the main form and shown as an MDI child in the constructor; F3, the Windows
    ''' menu, the list toggle and the search all reach this one instance.
    ''' </summary>
    Public ListForm As New f_FilesList
    Private ChangeForm As New f_TamaChangePop
    ''' <summary>
    ''' Replaced by a new form on each click of tsbtnUS_LCC_Matching, so it refers only to the
    ''' latest matching window.
    ''' </summary>
    Private MatchingForm As f_USLCC_Matching
    Private SelRowNos As New List(Of Int32)
    Private MyCount As Integer = 0
    ''' <summary>
    ''' The last report line read. tsmMatchReport_Click, CheckReport_Errors and CheckReport_DBI all
    ''' read and write it, and each one tests the line the previous one stopped on before it reads
    ''' further.
    ''' </summary>
    Private MyLine As String = ""
    ''' <summary>
    ''' The loop variable of CheckReport_Errors' cell walk, so after a report match it keeps the
    ''' last cell coloured.
    ''' </summary>
    Private MyCell As DataGridViewCell
    ''' <summary>
    ''' The record windows. FollowActiveChild and tsbtnDisableCorrections_Click test membership here
    ''' to tell a record window from the file list and from other children.
    ''' </summary>
    Public TAMForms As New List(Of Form)
    ''' <summary>The record window whose colour, row choice and correction mode tsSelection holds.</summary>
    Private LastRecordWindow As Object

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        ' FOr some reason Windows wants to set the Senterprise language before starting this application.
        If String.IsNullOrEmpty(My.Settings.Language) Then
            My.Settings.Language = My.Application.Culture.Name
        Else
            My.Application.ChangeUICulture(My.Settings.Language)
        End If

        InitializeComponent()
        tstxtSearch.TextBox.MinimumSize = tstxtSearch.Size 'Mono lays a ToolStripTextBox out 0 pixels wide otherwise.
        ssStatusStrip.MinimumSize = New Size(0, 22) 'Mono shrinks the status strip to 5 pixels (its text unseen) while its label is empty.

        Try
            ' Only the two-letter prefix is matched, so "de-AT" and "de-DE" both show "Deutsch". A
            ' stored name shorter than two characters makes Substring throw, and the Catch reports
            ' it in the status bar.
            Dim ISO As String = My.Settings.Language.Substring(0, 2)
            Select Case ISO
                Case "de"
                    tsComboLanguage.Text = "Deutsch"
                Case "es"
                    tsComboLanguage.Text = "Español"
                Case "fr"
                    tsComboLanguage.Text = "Français"
                Case "it"
                    tsComboLanguage.Text = "Italiano"
                Case "pt"
                    tsComboLanguage.Text = "Português"
                Case Else
                    tsComboLanguage.Text = "English"
            End Select
        Catch ex As Exception
            tsStatus.Text = My.Resources.StatusLangSelect
        End Try

        Try
            With ListForm
                .MdiParent = Me
                .Show()
                ' The list's title becomes the first entry of the Windows drop-down, which
                ' tsbtnWindows_DropDownItemClicked compares with ListForm.Text.
                tsbtnWindows.DropDownItems.Add(.Text)
            End With
        Catch ex As Exception
            tsStatus.Text += "  " & My.Resources.StatusFormsList
        End Try

        ' tsbtnColor starts on the green image. Its image is the colour state that the selection
        ' toggle and the colour drop-down compare against.
        tsbtnShowSelectionToggle.SelectedIndex = 0
        tsbtnColor.Image = tsGreen.Image

        Me.Text = String.Format("{0:S} - {1}.{2:00}.{3:00}.{4:00}", My.Application.Info.ProductName, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)

        tslblFunctionKeyExplanation.ToolTipText = My.Resources.FunctionHelpText

        tsComboEncoding.Enabled = My.Settings.Administrator

        Me.Tag = ""
        ' From here on FollowActiveChild runs whenever the message queue empties, for as long as
        ' the program runs.
        AddHandler Application.Idle, AddressOf FollowActiveChild

    End Sub

    ''' <summary>
    ''' tsMain holds the list's buttons while the list is in front and tsSelection while a record
    ''' window is. Mono raises neither the child's Activated nor MdiChildActivate on several routes
    ''' to the front (a click into a window, its title bar or status strip, a window closed in front
    ''' of it), so the toolbar follows the active child here whenever the program is idle. Each record
    ''' window keeps its own colour, row choice and correction mode: when another record window comes
    ''' to the front, the one left last stores them from tsSelection and the new one loads its own.
    ''' </summary>
    Friend Sub FollowActiveChild(ByVal sender As Object, ByVal e As EventArgs)
        ' The presence of tsbtnRead, or of tsbtnColor on the next line, shows which toolbar set is
        ' already in place, so EnableItems runs only on a change and not on every idle tick.
        If ActiveMdiChild Is ListForm And Not tsMain.Items.ContainsKey("tsbtnRead") Then EnableItems(False)
        If TAMForms.Contains(ActiveMdiChild) And Not tsMain.Items.ContainsKey("tsbtnColor") Then EnableItems(True)
        ' LastRecordWindow is not cleared while the list is in front, so going back to the same
        ' record window leaves tsSelection as it was.
        If Not TAMForms.Contains(ActiveMdiChild) Or ActiveMdiChild Is LastRecordWindow Then Exit Sub
        ' LastRecordWindow is typed Object, so these properties are resolved at run time on
        ' whichever record window class it holds.
        If LastRecordWindow IsNot Nothing Then LastRecordWindow.SelectedColor = ColorSelection : LastRecordWindow.SelectedRowShow = RowSelection : LastRecordWindow.CorrectionStatus = CorrectionSelection
        ' The previous window's state is saved on the line above before this assignment, because
        ' after it LastRecordWindow no longer refers to that window.
        LastRecordWindow = ActiveMdiChild
        ColorSelection = LastRecordWindow.SelectedColor : RowSelection = LastRecordWindow.SelectedRowShow : CorrectionSelection = LastRecordWindow.CorrectionStatus
    End Sub

    Private Sub f_Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Me.Cursor = Cursors.WaitCursor

        Select Case e.KeyCode

            ' Sets the same "ESC" marker that tsbtnCancel_Click sets on the window in front.
            Case Keys.Escape
                ActiveMdiChild.Tag = "ESC"

            Case Keys.F2

                ' The same read as tsbtnRead_Click, with a new reader object for each key press.
                With New c_ReadFiles

                    .ReadFile()

                End With

            Case Keys.F3

                ListForm.Activate() ' Mono: BringToFront activates no MDI child.

            Case Keys.F4

                ActiveMdiChild.Close()

            Case Keys.F6

                MyFunctions.TileSpecial(Me, MdiLayout.Cascade)

            Case Keys.F7

                MyFunctions.TileSpecial(Me, MdiLayout.TileHorizontal)

            Case Keys.F8

                MyFunctions.TileSpecial(Me, MdiLayout.TileVertical)

            Case Keys.Enter

                If ActiveMdiChild.Name = "f_FilesList" Then
                    MyFunctions.ShowForms(ActiveMdiChild)
                End If

            Case Keys.Delete

                ' The Delete key acts on the focused control inside the window in front, not on
                ' the main form.
                Dim ActiveCtrl As Control = ActiveMdiChild.ActiveControl
                With ActiveCtrl.FindForm
                    .Cursor = Cursors.WaitCursor
                    .SuspendLayout()
                End With

                Try
                    ' The two grid names keep ActiveCtrl as it is. Any other control is followed
                    ' down through nested containers' ActiveControl until a control without
                    ' children is reached. A container that is not a ContainerControl fails the
                    ' cast, and the empty Catch keeps the deepest control found so far.
                    Select Case ActiveCtrl.Name
                        Case "lstDetail"

                        Case "dgvlogicalFiles" ' cannot change item value if is not in edit mode.

                            Exit Select

                        Case Else

                            Try

                                Do While ActiveCtrl.HasChildren

                                    ActiveCtrl = CType(ActiveCtrl, ContainerControl).ActiveControl

                                Loop

                            Catch ex As Exception

                            End Try

                    End Select

                    ' The second Select acts on the control the descent ended on, so a grid nested
                    ' in a panel is still found by its name.
                    Select Case ActiveCtrl.Name

                        Case "lstDetail", "dgvLogicalFiles"
                            Dim MyGrid As DataGridView = DirectCast(ActiveCtrl, DataGridView)
                            If MyGrid.SelectedRows.Count > 0 Then
                                ' In lstDetail the selected rows are removed one by one, and the
                                ' row count shown for the form is updated after each removal. A
                                ' selection in dgvLogicalFiles clears the whole file list instead.
                                If ActiveCtrl.Name = "lstDetail" Then
                                    For Each i As DataGridViewRow In MyGrid.SelectedRows
                                        MyGrid.Rows.Remove(i)
                                        UpdateRowCount(ActiveCtrl.FindForm, MyGrid.Rows.Count, ListForm)
                                    Next
                                Else
                                    ClearFileList(ListForm)
                                End If
                            End If

                        Case "lstResults"

                            Dim MyBox As ListBox = DirectCast(ActiveCtrl, ListBox)

                            ' Removing from SelectedItems deselects the entries; the list items
                            ' themselves stay. A copy is walked, as each removal changes SelectedItems.
                            For Each i As Object In MyBox.SelectedItems.Cast(Of Object).ToList
                                MyBox.SelectedItems.Remove(i)
                            Next

                    End Select

                Catch ex As Exception

                    Call MyFunctions.ErrMsg(ex.Message, "KeyDown - Delete")

                End Try

                ' ActiveCtrl may now be a nested control, but FindForm gives its form, so the
                ' layout suspended above is resumed and the cursor restored.
                With ActiveCtrl.FindForm
                    .ResumeLayout()
                    .Cursor = Cursors.Default
                End With

            Case Keys.Insert

        End Select

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Application.Exit()

    End Sub

    Private Sub tsbtnWindows_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsbtnWindows.DropDownItemClicked

        ' The clicked entry's text is the window title: the list's own title activates the list,
        ' and any other title is passed to BringTAMToFront.
        Dim i As String = e.ClickedItem.Text

        Select Case i

            Case ListForm.Text

                ListForm.Activate() ' Mono: BringToFront activates no MDI child.

            Case Else

                Call MyFunctions.BringTAMToFront(e.ClickedItem.Text)

        End Select

    End Sub

    Private Sub tsbtnTile_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsbtnTile.DropDownItemClicked

        Dim ClickItem As String = e.ClickedItem.Name

        Select Case ClickItem
            Case "tsbtnCascade"
                MyFunctions.TileSpecial(Me, MdiLayout.Cascade)
            Case "tsbtnHorizontal"
                MyFunctions.TileSpecial(Me, MdiLayout.TileHorizontal)
            Case "tsbtnVertical"
                MyFunctions.TileSpecial(Me, MdiLayout.TileVertical)
        End Select

    End Sub

    Private Sub tsbtnColor_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsbtnColor.DropDownItemClicked

        ' Orange makes lstDetail read-only; blue and green leave it editable. Column 0 stays
        ' read-only in every case. The chosen image is kept on tsbtnColor as the current colour
        ' state.
        Dim cCorr As Boolean = True
        If e.ClickedItem.Name = "tsOrange" Then
            cCorr = False
        End If
        tsbtnColor.Image = e.ClickedItem.Image

        With MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail")
            .ReadOnly = Not cCorr
            .Columns.Item(0).ReadOnly = True
        End With

    End Sub

    Private Sub tsbtnShowSelectionToggle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShowSelectionToggle.SelectedIndexChanged

        ' The selected index is passed on unchanged to ToggleSelection as the choice of which rows
        ' to show.
        Dim Value As Int32 = tsbtnShowSelectionToggle.SelectedIndex

        Cursor = Cursors.WaitCursor
        tsStatus.Text = "..."

        Try
            Dim SelectionColor As Color

            With tsbtnColor.Image
                ' Images are compared with the drop-down items' own Image objects, which
                ' tsbtnColor_DropDownItemClicked and CheckReport_DBI copy onto tsbtnColor. With
                ' orange nothing is toggled; blue marks with PowderBlue, any other image with
                ' Chartreuse.
                If Not .Equals(tsOrange.Image) Then
                    Select Case True
                        Case .Equals(tsBlue.Image)
                            SelectionColor = Color.PowderBlue
                        Case Else ' green.Image
                            SelectionColor = Color.Chartreuse
                    End Select

                    MyFunctions.ToggleSelection(ActiveMdiChild, SelectionColor, Value)
                End If
            End With
            tsStatus.Text = ""

        Catch ex As Exception

            tsStatus.Text = "Sel. Error"

        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRead.Click

        With New c_ReadFiles
            .ReadFile()
        End With

    End Sub

    Private Sub tsbtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelete.Click

        Cursor = Cursors.WaitCursor

        Try

            ClearFileList(ListForm)

        Catch ex As Exception
            Call MyFunctions.ErrMsg(ex.Message, "Delete_Click")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCancel.Click

        ActiveMdiChild.Tag = "ESC"

    End Sub

    Private Sub tsmChangeValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmChangeValue.Click

        ChangeForm.Visible = True
        ' Mono: showing the form does not activate it, and its list is filled on activation.
        ChangeForm.Activate()

    End Sub

    Private Sub tsmCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCheck.Click
        Call MyFunctions.ValidateAllCells(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"), ActiveMdiChild.Name)
    End Sub

    Private Sub tsmTamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTamara.Click

        ' Editing is ended before CheckHeader runs. The window is saved in the "Tamara" format
        ' only when CheckHeader returns True.
        MyFunctions.EndAllEdit(ActiveMdiChild)
        If CheckHeader(ActiveMdiChild) Then
            Call MyFunctions.SaveFile(ActiveMdiChild, "Tamara")
        End If

    End Sub

    Private Sub tsmXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Call MyFunctions.SaveFile(ActiveMdiChild, "XML")

    End Sub

    Private Sub tsmCSV2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCSV2.Click
        Call MyFunctions.SaveFile(ActiveMdiChild, "CSV(;)")
    End Sub

    Private Sub tsmCSV1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCSV1.Click
        Call MyFunctions.SaveFile(ActiveMdiChild, "CSV(,)")
    End Sub

    Private Sub tsbtnShowList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShowList.Click

        ' Toggles between the list and the record windows: if the list is not in front it is
        ' raised and activated; otherwise it is sent back and the first child in MdiChildren order
        ' that is not named f_FilesList is raised and activated.
        If ActiveMdiChild Is Nothing OrElse ActiveMdiChild.Name <> "f_FilesList" Then
            ListForm.BringToFront()
            Me.ActivateMdiChild(ListForm)
        Else
            ListForm.SendToBack()
            For Each Tam As Form In Me.MdiChildren
                If Tam.Name <> "f_FilesList" Then
                    BringTAMToFront(Tam.Text)
                    Me.ActivateMdiChild(Tam)
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub tsbtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSearch.Click

        Cursor = Cursors.WaitCursor

        Try
            ' Mono's ToString does not give the typed text of a ToolStripTextBox; Text does.
            MyFunctions.SearchForString(tstxtSearch.Text, ListForm)
        Catch ex As Exception
            Call MyFunctions.ErrMsg(ex.Message, "Search_Click")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnGoToRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGoToRow.Click

        Cursor = Cursors.WaitCursor

        Try

            If ActiveMdiChild.Name <> "f_FilesList" Then
                ' Text, not ToString (Mono, as in tsbtnSearch_Click).
                MyFunctions.GoToRow(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"), tstxtSearch.Text)
            End If

        Catch ex As Exception
            Call MyFunctions.ErrMsg(ex.Message, "GoToRow_Click")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClearSelection.Click

        Cursor = Cursors.WaitCursor

        Try

            ' With the list in front, Chartreuse marks are cleared through ClearSelections. In a
            ' record window the current colour is cleared from lstDetail, and when that colour is
            ' Chartreuse, LightCoral marks are cleared as well.
            If ActiveMdiChild.Name = "f_FilesList" Then

                MyFunctions.ClearSelections(Color.Chartreuse)

            Else

                Dim MyColor As Color = MyFunctions.ColorSelection ' remember last color

                MyFunctions.ClearSelection(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"), MyColor)

                If MyColor = Color.Chartreuse Then
                    MyFunctions.ClearSelection(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"), Color.LightCoral)
                End If

            End If

        Catch ex As Exception
            Call MyFunctions.ErrMsg(ex.Message, "ClearSelection_Click")
        End Try

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Matches a text report against the window in front. Pass one finds four header markers in
    ''' order, pass two checks the partner ID and the record count, and then error rows and field
    ''' remarks are coloured in lstDetail.
    ''' </summary>
    Private Sub tsmMatchReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMatchReport.Click

        Dim MyRep As New OpenFileDialog
        Dim MyLineCount As Integer = 0
        Dim MyFilePath As String = ""
        Dim MyReportCode As String = ""
        Dim MySearch As String = ""
        Dim MyHeadLen As Integer = 0
        Dim Sprache As Char = "E"
        ' English marker texts. They are lower case because each line is lowered before it is
        ' compared; a German report replaces them below.
        Dim MySearchString As String = "original filename"
        Dim MySecondString As String = "received at"
        Dim MyThirdString As String = "number of logical files"
        Dim MyFourthString As String = "number of records"
        Dim MyHits As Boolean
        Dim MyFound As Boolean

        Cursor = Cursors.WaitCursor

        Try

            With MyRep

                .DereferenceLinks = True
                .Multiselect = False
                .FileName = ""
                .CheckPathExists = True
                .SupportMultiDottedExtensions = True
                .InitialDirectory = My.Settings.PathRead
                .Filter = "Text|*.txt"

                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    If .FileName <> "" Then

                        MyFilePath = .FileName

                        Using MyReportFile As New StreamReader(.FileName)
                        With MyReportFile
                            ' MyLineCount counts the markers found so far. A line that does not
                            ' match the next marker is skipped, so the markers must appear in
                            ' order but need not be on consecutive lines.
                            Do Until .EndOfStream Or MyLineCount = 4

                                MyLine = .ReadLine

                                Select Case MyLineCount

                                    Case 0

                                        ' Both words must appear on the same line. A German title
                                        ' line sets Sprache to "D", and once MyHits is set it
                                        ' stays set.
                                        If MyLine.Contains("Processing") And MyLine.Contains("format") Then
                                            MyHits = True
                                            Sprache = "E"
                                        End If
                                        If MyLine.Contains("Verarbeitungsprotokoll") And MyLine.Contains("Format") Then
                                            MyHits = True
                                            Sprache = "D"
                                        End If
                                        ' The German marker texts are set once Sprache is "D" and
                                        ' stay set for the rest of the report.
                                        If Sprache = "D" Then
                                            MySearchString = "original-dateiname"
                                            MySecondString = "erhalten am"
                                            MyThirdString = "anzahl logischer dateien"
                                            MyFourthString = "anzahl records"
                                        End If

                                        ' The report code is taken from the title line: "TM-MA"
                                        ' gives "M", "TMBSP" gives "B", and anything else gives
                                        ' "E". It is checked against FILE_TYPE after all four
                                        ' markers are found.
                                        If MyHits Then

                                            If MyLine.Contains("TM-MA") Then

                                                MyReportCode = "M"

                                            ElseIf MyLine.Contains("TMBSP") Then

                                                MyReportCode = "B"

                                            Else

                                                MyReportCode = "E"

                                            End If

                                            MyLineCount += 1

                                        End If

                                    Case 1

                                        If MyLine.ToLower.Contains(MySearchString) Then
                                            MyLineCount += 1
                                        End If

                                    Case 2

                                        If MyLine.ToLower.Contains(MySecondString) Then
                                            MyLineCount += 1
                                        End If

                                    Case 3

                                        If MyLine.ToLower.Contains(MyThirdString) Then
                                            MyLineCount += 1
                                        End If

                                End Select

                            Loop

                            ' MyLineCount is reset so that it can count the two checks of pass
                            ' two, which go on reading from the same stream position.
                            If MyLineCount = 4 Then

                                MyLineCount = 0

                                ' lstHeader and lstTrailer are looked up directly in the window's
                                ' Controls, while lstDetail is found through RealDataGrid.
                                Dim LISTHeader As DataGridView = DirectCast(ActiveMdiChild.Controls("lstHeader"), DataGridView)
                                Dim LISTDetail As DataGridView = RealDataGrid(ActiveMdiChild, "lstDetail")
                                Dim LISTTrailer As DataGridView = DirectCast(ActiveMdiChild.Controls("lstTrailer"), DataGridView)

                                ' Detail rows are sorted by their first column before
                                ' CheckReport_Errors and CheckReport_DBI address rows by index, so
                                ' those indexes refer to this order.
                                LISTDetail.Sort(LISTDetail.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

                                ' A FILE_TYPE equal to the report code passes. "N" passes only
                                ' with a report code of "M", e.g. a "TM-MA" report. Any other
                                ' combination is rejected.
                                Select Case LISTHeader.Rows(0).Cells("FILE_TYPE").Value.ToString

                                    Case MyReportCode

                                    Case "N"

                                        If MyReportCode <> "M" Then

                                            MsgBox("Wrong Format")
                                            ' Exit Try also leaves the Using block, so the reader
                                            ' is disposed, and the code after the Try re-enables
                                            ' the window and resets the cursor.
                                            Exit Try

                                        End If

                                    Case Else

                                        MsgBox("Wrong format")
                                        Exit Try

                                End Select

                                ' Header row 0 supplies the partner ID that the report's
                                ' "Partner-ID" line must match.
                                Dim MyPID As String = LISTHeader.Rows(0).Cells("PARTNER_ID").Value.ToString

                                ' Pass two looks first for the "Partner-ID" line and then for the
                                ' record count line, skipping any other lines in between.
                                Do Until .EndOfStream Or MyLineCount = 2

                                    MyLine = .ReadLine

                                    Select Case MyLineCount

                                        Case 0

                                            MySearch = "Partner-ID"

                                            If MyLine.Contains(MySearch) Then

                                                ' Everything after "Partner-ID" on the line,
                                                ' trimmed, must occur within the header's
                                                ' PARTNER_ID. For example, "Partner-ID   12345"
                                                ' matches a PARTNER_ID of "0012345".
                                                MyHeadLen = MyLine.IndexOf(MySearch) + MySearch.Length

                                                MySearch = Trim(MyLine.Substring(MyHeadLen))

                                                If MyPID.Contains(MySearch) Then

                                                    MyLineCount += 1

                                                Else

                                                    MsgBox(My.Resources.MsgTamCheckPIDNotFit, MsgBoxStyle.Exclamation, "Tamara Report")
                                                    Cursor = Cursors.Default
                                                    ' Exit Sub skips the cursor reset at the end of the
                                                    ' method, so the cursor is reset here. The Using
                                                    ' block still disposes the reader.
                                                    Exit Sub

                                                End If

                                            End If

                                        Case 1

                                            If MyLine.ToLower.Contains(MyFourthString) Then
                                                MySearch = MyFourthString
                                                MyFound = True
                                            End If

                                            If MyFound Then

                                                ' One character after the marker is skipped, and the
                                                ' rest is trimmed and has its commas removed. For
                                                ' example, "Number of records: 1,234" gives 0 + 17 +
                                                ' 1 = 18, then " 1,234", then 1234.
                                                MyHeadLen = MyLine.ToLower.IndexOf(MySearch) + MySearch.Length + 1
                                                Dim MyLines As Integer = CInt(MyLine.Substring(MyHeadLen).Trim.Replace(",", ""))
                                                Dim MyFileFooterLines As Integer

                                                ' The count is compared with the last cell of the
                                                ' first trailer row. Without trailer rows the
                                                ' report's count is accepted as it stands.
                                                If LISTTrailer.Rows.Count > 0 Then

                                                    MyFileFooterLines = CInt(LISTTrailer.Rows(0).Cells(LISTTrailer.ColumnCount - 1).Value)

                                                Else

                                                    MyFileFooterLines = MyLines

                                                End If

                                                If MyLines = MyFileFooterLines Then

                                                    MyLineCount += 1

                                                Else

                                                    MsgBox(My.Resources.MsgTamCheckCountNot, MsgBoxStyle.Exclamation, "Tamara Report")
                                                    Cursor = Cursors.Default
                                                    Exit Sub

                                                End If

                                            End If

                                    End Select

                                Loop

                                ' MyLineCount is 2 only when both checks passed. It is passed by
                                ' value, so this call does not change it for CheckReport_DBI.
                                ' MyLine still holds the line CheckReport_Errors stopped on, which
                                ' lets CheckReport_DBI find a title bar that has already been
                                ' read.
                                Call CheckReport_Errors(MyReportFile, LISTDetail, MyLineCount, Sprache)

                                If Not .EndOfStream Then Call CheckReport_DBI(MyReportFile, LISTDetail, MyLineCount, Sprache)

                            Else

                                MsgBox(My.Resources.MsgTamCheckNoReport, MsgBoxStyle.Exclamation, "Tamara Report")

                            End If

                        End With
                        End Using

                    End If

                End If

            End With

        Catch ex As Exception
            Call MyFunctions.ErrMsg(ex.Message, "MatchReport_Click")
        End Try

        ' Runs after every path through the Try except the two Exit Sub cases in pass two.
        ActiveMdiChild.Enabled = True

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Colours the field remarks of the report's advice section: the record's first cell turns
    ''' PowderBlue and the named field turns Orange. It expects a MyCorrectCount of 2, meaning both
    ''' checks of pass two passed.
    ''' </summary>
    Private Sub CheckReport_DBI(ByVal sReader As StreamReader, ByVal MyDetail As DataGridView, ByVal MyCorrectCount As Int32, ByVal MyReportLanguage As Char)

        Dim MyTitleBar As String = "Fieldno. Advice"

        If MyReportLanguage = "D" Then
            MyTitleBar = "Recordnr. (der orig. Datei) Feldnr. Erl"
        End If

        Try

            With sReader

                ' The current MyLine is tested before any new line is read, so a title bar that
                ' CheckReport_Errors stopped on is found at once.
                If MyCorrectCount = 2 Then

                    Do Until .EndOfStream

                        If MyLine.Contains(MyTitleBar) Then

                            MyCorrectCount = 1
                            Exit Do

                        Else

                            MyLine = .ReadLine

                        End If

                    Loop

                    If MyCorrectCount = 1 Then

                        ' bOffset is reset for each line of an f_TamaShow13 window, so only the
                        ' current field number decides the shift.
                        Dim bOffset As Integer = 0

                        Try

                            ' The line after the title bar is the first remark. The loop ends at
                            ' the first blank line or at the end of the stream.
                            MyLine = .ReadLine

                            Do While MyLine.Trim <> ""

                                ' Lines of 20 characters or fewer are skipped, but they do not end
                                ' the section.
                                If MyLine.Length > 20 Then ' not empty and not a main title

                                    Dim LineArray() As String = Strings.Split(MyLine.Trim, " ")
                                    Dim FindCol As Boolean = False
                                    Dim MySpalte As Integer = 0
                                    Dim MyRowIndex As Integer

                                    ' The first non-empty token is the record number, the second
                                    ' the field number. Record n addresses row n - 2, e.g. record
                                    ' 7 is row 5. Without a field number the row's first cell is named.
                                    For a As Integer = 0 To LineArray.Length - 1
                                        If Not String.IsNullOrEmpty(LineArray(a)) Then
                                            If Not FindCol Then
                                                MyRowIndex = CInt(Val(LineArray(a))) - 2
                                                FindCol = True
                                            Else
                                                MySpalte = CInt(Val(LineArray(a)))
                                                Exit For
                                            End If
                                        End If
                                    Next

                                    ' In f_TamaShow13 the report's field numbers are shifted to
                                    ' grid columns: fields 6 to 15 move by 1 and fields above 15
                                    ' by 5. For example, field 8 goes to column 9, field 20 to
                                    ' column 25, and field 3 stays at column 3.
                                    If MyDetail.FindForm.Name = "f_TamaShow13" Then
                                        bOffset = 0
                                        Select Case MySpalte
                                            Case 6 To 15 ' corrected numeric cells
                                                bOffset = 1
                                            Case Is > 15
                                                bOffset = 5
                                        End Select
                                        MySpalte += bOffset
                                    End If

                                    ' A first token that is not a number gives Val 0 and row index
                                    ' -2, which throws here and ends the marking through the Catch
                                    ' below. Rows coloured before that stay coloured.
                                    MyDetail.Rows(MyRowIndex).Cells(0).Style.BackColor = Color.PowderBlue
                                    Dim MyCell As DataGridViewCell = MyDetail.Rows(MyRowIndex).Cells(MySpalte)

                                    MyCell.Style.BackColor = Color.Orange

                                End If

                                If Not .EndOfStream Then

                                    MyLine = .ReadLine

                                Else

                                    MyLine = ""

                                End If

                            Loop

                        Catch ex As Exception

                            MsgBox(My.Resources.MsgTamCheckUnknown, MsgBoxStyle.Exclamation, "Tamara Report")

                        End Try

                        ' The blue image makes later selection toggles use PowderBlue, the colour
                        ' given to the marked rows' first cells. It is set even when the Catch
                        ' above has run.
                        tsbtnColor.Image = tsBlue.Image

                    Else

                        MsgBox(My.Resources.MsgTamCheckNoDBI, MsgBoxStyle.Exclamation, "Tamara Report")
                        Exit Sub

                    End If

                Else

                    MsgBox(My.Resources.MsgTamCheckUnknown, MsgBoxStyle.Exclamation, "Tamara Report")
                    Exit Sub

                End If

            End With

        Catch ex As Exception

            MsgBox(My.Resources.MsgTamCheckNoDBI, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Marks the rows named in the report's error section: every cell gets gray text on Coral, and
    ''' the first cell then turns PowderBlue. It has no Try of its own, so an error here ends
    ''' tsmMatchReport_Click through that method's Catch.
    ''' </summary>
    Private Sub CheckReport_Errors(ByVal sReader As StreamReader, ByVal MyDetail As DataGridView, ByVal MyCorrectCount As Int32, ByVal MyReportLanguage As Char)

        Dim MyTitleBar As String = "Fieldno. Advice"
        Dim MyErrorBar As String = "Fieldno. Errormessage"

        If MyReportLanguage = "D" Then
            MyTitleBar = "Recordnr. (der orig. Datei) Feldnr. Erl"
            MyErrorBar = "Recordnr. (der orig. Datei) Feldnr. Feh"
        End If

        With sReader

            If MyCorrectCount = 2 Then

                ' Reads ahead until the error section's title line (which sets MyCorrectCount to
                ' 1), the advice title bar, or the end of the stream. If the advice bar comes
                ' first, nothing is marked and MyLine keeps that bar for CheckReport_DBI.
                Do Until MyLine.Contains(MyTitleBar) Or .EndOfStream

                    MyLine = .ReadLine

                    If MyLine.Contains(MyErrorBar) Then

                        MyCorrectCount = 1
                        Exit Do

                    End If

                Loop

                If MyCorrectCount = 1 Then

                    MyLine = .ReadLine

                    ' The section ends at a blank line or at the advice title bar. Stopping on the
                    ' bar leaves it in MyLine, where CheckReport_DBI finds it without reading
                    ' again.
                    Do Until MyLine.Contains(MyTitleBar) Or MyLine.Trim = ""

                        If MyLine.Length > 20 Then ' not empty and not a main title

                            ' Unlike in CheckReport_DBI, the line is not trimmed before splitting;
                            ' leading spaces give empty tokens, which the loop below skips. Record
                            ' n addresses row n - 2.
                            Dim LineArray() As String = Strings.Split(MyLine, " ")
                            Dim MyRowIndex As Integer

                            For a As Integer = 0 To LineArray.Length
                                If Not String.IsNullOrEmpty(LineArray(a)) Then
                                    MyRowIndex = CInt(Val(LineArray(a))) - 2
                                    Exit For
                                End If
                            Next

                            ' MyCell here is the class field, not a local variable, so the last
                            ' cell visited stays referenced after the loop.
                            For Each MyCell In MyDetail.Rows.Item(MyRowIndex).Cells

                                With MyCell.Style
                                    .ForeColor = Color.Gray
                                    .BackColor = Color.Coral
                                End With

                                ' Set on every pass of the cell loop. After the loop, column 0 has
                                ' PowderBlue back colour and keeps the gray text.
                                MyDetail.Rows(MyRowIndex).Cells(0).Style.BackColor = Color.PowderBlue

                            Next

                        End If

                        If Not .EndOfStream Then

                            MyLine = .ReadLine

                        Else

                            MyLine = ""

                        End If

                    Loop

                End If

            End If

        End With

    End Sub

    Private Sub tsmHideShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmHideShow.Click
        MyFunctions.HideUnHide(ActiveMdiChild)
    End Sub


    Private Sub tsComboLanguage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsComboLanguage.TextChanged

        ' A name not in the list below leaves the stored culture unchanged, so no restart is
        ' offered.
        Dim MyCurrentLanguage As String = My.Settings.Language
        Dim MyNewLanguage As String = tsComboLanguage.Text

        Select Case MyNewLanguage
            Case "English"
                MyCurrentLanguage = "en-GB"
            Case "Deutsch"
                MyCurrentLanguage = "de-DE"
            Case "Italiano"
                MyCurrentLanguage = "it-IT"
            Case "Français"
                MyCurrentLanguage = "fr-FR"
            Case "Español"
                MyCurrentLanguage = "es-ES"
            Case "Português"
                MyCurrentLanguage = "pt-PT"
        End Select

        ' The prompt appears only when the mapped culture differs from the stored one. For
        ' example, "Deutsch" maps to "de-DE", so a stored "de-AT" also counts as a change.
        If MyCurrentLanguage <> My.Settings.Language Then
            If MsgBox(My.Resources.ShutDownAndRestart, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' When the setting is stored, every MDI child is closed before the program
                ' restarts; otherwise the culture stays as it is and a short message is shown.
                Dim MySuccess As Boolean = SetLangX(MyCurrentLanguage)
                If MySuccess Then
                    For Each MyTam As Form In Me.MdiChildren
                        MyTam.Close()
                    Next
                    Application.Restart()
                Else
                    MsgBox("no good")
                End If
            End If
        End If

    End Sub

    Private Sub tsmFixCNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmFixCNo.Click

        With MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail")
            With .Columns(3)
                ' Column 3 is the fourth column. In a DataGridView, freezing it also keeps the
                ' columns to its left from scrolling, and the 2-pixel divider marks the frozen
                ' edge.
                If .Frozen Then
                    .Frozen = False
                    .DividerWidth = 0
                Else
                    .Frozen = True
                    .DividerWidth = 2
                End If
            End With
            ' The column is resized to its content after every toggle.
            .AutoResizeColumn(3)
        End With

    End Sub

    ''' <summary>
    ''' Any other entry, including a cancelled box, sets Administrator to False. The result is
    ''' stored in the settings and decides whether the encoding combo is enabled, as the constructor
    ''' does at start.
    ''' </summary>
    Private Sub tsAdmin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsAdmin.Click
        Dim MyAdmin As Boolean
        If InputBox("Enter Admin Password:") = "<ADMIN_PASSWORD>" Then
            MyAdmin = True
        Else
            MyAdmin = False
        End If
        My.Settings.Administrator = MyAdmin
        tsComboEncoding.Enabled = MyAdmin
    End Sub

    Private Sub tsbtnSpecialSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSpecialSearch.Click

        ' SpecialSearch's return value decides the status text: False shows the aborted message
        ' and True the idle one.
        If Not MyFunctions.SpecialSearch(Me, ListForm) Then
            tsStatus.Text = My.Resources.MsgSearchAborted
        Else
            tsStatus.Text = My.Resources.StatusIdle
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads a meta file and sets the tooltip of each lstDetail row's first cell to a file name,
    ''' matching names to rows by position.
    ''' </summary>
    Private Sub tsbtnMetaFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnMetaFile.Click

        Dim MyMetaLine As String
        Dim MyFileNameList As New List(Of String)

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try

            Dim MyOpenMetaFile As New OpenFileDialog

            With MyOpenMetaFile
                .DereferenceLinks = True
                .InitialDirectory = My.Settings.PathRead
                .Filter = "Metafile (*.meta)|*.meta"
                .FilterIndex = 0

                If .ShowDialog() = DialogResult.OK Then

                    ' The reader is opened from the dialog's file name before the dialog is
                    ' disposed. Later code does not use the dialog again.
                    Dim MyMetaFile As New StreamReader(.FileName)
                    .Dispose()

                    Application.DoEvents()

                    MyMetaLine = MyMetaFile.ReadLine
                    ' The first line must equal "TAMARA Metafile" exactly, or the file is
                    ' rejected.
                    If MyMetaLine <> "TAMARA Metafile" Then
                        MsgBox(My.Resources.MsgNoMetaFile, MsgBoxStyle.Exclamation, "Meta File")
                        MyMetaFile.Dispose()
                        ' Jumping to ResetCursor skips the idle message box below.
                        GoTo ResetCursor
                    End If

                    Dim MyListDetailMeta As DataGridView = RealDataGrid(ActiveMdiChild, "lstDetail")

                    Do Until MyMetaFile.EndOfStream
                        MyMetaLine = MyMetaFile.ReadLine
                        ' "Filename=" is 9 characters long, so Substring(9) keeps the rest of the
                        ' line, e.g. "Filename=a.dat" gives "a.dat". Other lines are ignored.
                        If MyMetaLine.StartsWith("Filename=") Then
                            MyFileNameList.Add(MyMetaLine.Substring(9))
                        End If
                    Loop
                    MyMetaFile.Dispose()

                    ' A mismatch between the number of names and the number of rows changes no
                    ' tooltip.
                    If MyFileNameList.Count <> MyListDetailMeta.Rows.Count Then
                        MsgBox(My.Resources.MsgMetaFileRowCount, MsgBoxStyle.Critical, "Meta File")
                        GoTo ResetCursor
                    End If

                    Dim MyCount As Integer = 0

                    ' Row n receives the nth name in file order. This local MyCount hides the
                    ' class field of the same name.
                    For Each MyRow As DataGridViewRow In MyListDetailMeta.Rows
                        MyRow.Cells(0).ToolTipText = MyFileNameList.Item(MyCount)
                        MyCount += 1
                    Next

                End If

                ' Shown after a cancelled dialog as well. The GoTo jumps above skip it.
                MsgBox(My.Resources.StatusIdle)

            End With

        Catch ex As Exception

            Call MyFunctions.ErrMsg(ex.Message, "Read Meta File")

        End Try

ResetCursor:

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The colour chosen here is stored as the default in the settings and applied to every open
    ''' child. f_TamaShow13 and f_TamaShow14 windows also keep it in their GridColor property.
    ''' </summary>
    Private Sub tsbtnColorDlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnColorDlg.Click

        With cdlg
            .AnyColor = True

            If .ShowDialog() = DialogResult.OK Then

                My.Settings.GridColor = .Color

                For Each MyMDIForm As Form In Me.MdiChildren
                    If TypeOf MyMDIForm Is f_TamaShow13 Then DirectCast(MyMDIForm, f_TamaShow13).GridColor = .Color
                    If TypeOf MyMDIForm Is f_TamaShow14 Then DirectCast(MyMDIForm, f_TamaShow14).GridColor = .Color
                    MyFunctions.PaintMDIGrid(MyMDIForm, My.Settings.GridColor)
                Next

            End If
        End With

    End Sub

    Private Sub tsbtnSumUpValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSumUpValues.Click
        MyFunctions.SumUpValues(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"))
    End Sub

    Private Sub tsbtnCardsInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardsInfo.Click
        MyFunctions.CardsInfo(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"))
    End Sub

    Private Sub tsbtnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSettings.Click

        With New f_Settings
            .MdiParent = Me
            .Show()
        End With

    End Sub

    Private Sub tsbtnOpenFileEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOpenFileEx.Click

        Cursor = Cursors.WaitCursor

        Try
            With New f_OpenFile
                .Owner = Me
                .Show()
            End With
        Catch ex As Exception
            Call MyFunctions.ErrMsg(ex.Message, "Open File Ex Click")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnChangeGridColorSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnChangeGridColorSingle.Click

        Cursor = Cursors.WaitCursor

        Try
            With cdlg
                .AnyColor = True

                If .ShowDialog() = DialogResult.OK Then

                    ' Only the window in front is recoloured, and the setting is not changed.
                    ' Windows are told apart by Name, and PaintMDIGrid runs for every child,
                    ' including one matching no case here.
                    Select Case ActiveMdiChild.Name

                        Case "f_FilesList"
                            DirectCast(ActiveMdiChild, f_FilesList).GridColor = .Color
                        Case "f_TamaShow13"
                            DirectCast(ActiveMdiChild, f_TamaShow13).GridColor = .Color
                        Case "f_TamaShow14"
                            DirectCast(ActiveMdiChild, f_TamaShow14).GridColor = .Color

                    End Select

                    MyFunctions.PaintMDIGrid(ActiveMdiChild, .Color)

                End If
            End With
        Catch ex As Exception
            MyFunctions.ErrMsg(ex.Message, "Change Grid Color Single")
        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnSaveAsExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSaveAsExcel.Click
        MyFunctions.SaveFile(ActiveMdiChild, "XLS")
    End Sub

    ''' <summary>
    ''' The check image shows the state: while it is shown, CorrectionStatus is False. Only a record
    ''' window in front is changed; one not named f_TamaShow13 is cast to f_TamaShow14.
    ''' </summary>
    Private Sub tsbtnDisableCorrections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDisableCorrections.Click

        Dim MyCorrectionStatus As Boolean

        If Not TAMForms.Contains(ActiveMdiChild) Then Exit Sub

        If IsNothing(tsbtnDisableCorrections.Image) Then
            MyCorrectionStatus = False
            tsbtnDisableCorrections.Image = My.Resources.check
        Else
            MyCorrectionStatus = True
            tsbtnDisableCorrections.Image = Nothing
        End If

        If ActiveMdiChild.Name = "f_TamaShow13" Then
            DirectCast(ActiveMdiChild, f_TamaShow13).CorrectionStatus = MyCorrectionStatus
        Else
            DirectCast(ActiveMdiChild, f_TamaShow14).CorrectionStatus = MyCorrectionStatus
        End If

    End Sub

    Private Sub tsbtnUS_LCC_Matching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnUS_LCC_Matching.Click

        Cursor = Cursors.WaitCursor
        Try
            ' The lstDetail grid of the window in front is handed over before Show, so the
            ' matching form has its data when it appears.
            MatchingForm = New f_USLCC_Matching
            MatchingForm.MdiParent = Me
            MatchingForm.GetTamaraData(MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail"))
            MatchingForm.Show()

        Catch ex As Exception

            MyFunctions.ErrMsg(ex.Message, "US LCC Matching")

        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub tsbtnResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnResize.Click

        With MyFunctions.RealDataGrid(ActiveMdiChild, "lstDetail")
            .Cursor = Cursors.WaitCursor
            .AutoResizeColumns()
            .Cursor = Cursors.Default
        End With

    End Sub

    ''' <summary>
    ''' Each command-line argument that names an existing file is read; other arguments are ignored.
    ''' </summary>
    ' Mono shows the MDI children (the file list) only after Load, which then comes in front of
    ' the record windows read here; Shown comes after them.
    Private Sub f_Main_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If My.Application.CommandLineArgs.Count > 0 Then

            For Each MyFile As String In My.Application.CommandLineArgs

                If My.Computer.FileSystem.FileExists(MyFile) Then

                    With New c_ReadFiles
                        .ReadFile_Step_2(MyFile, True)
                    End With

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Stores MyL as the language and switches the UI culture to it. The second block sets the
    ''' result on its own, so the outcome is whether My.Settings.Language reads back as MyL.
    ''' </summary>
    Private Function SetLangX(ByVal MyL As String) As Boolean

        ' The setting is assigned before ChangeUICulture, so it holds MyL even if the culture
        ' change throws.
        Try
            My.Settings.Language = MyL
            My.Application.ChangeUICulture(MyL)

            SetLangX = True

        Catch ex As Exception
            SetLangX = False
        End Try

        Try
            If My.Settings.Language = MyL Then
                SetLangX = True
            Else
                SetLangX = False
            End If
        Catch ex As Exception
            SetLangX = False
        End Try

    End Function

End Class
