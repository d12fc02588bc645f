Imports System.Reflection

''' <summary>US LCC matching of the active record window against a PICT CSV.</summary>
Public Class LccMatchingTests

    ''' <summary>
    ''' The shared settings instance; the test that changes MatchMakingAirlines restores it in
    ''' Finally.
    ''' </summary>
    Private Shared ReadOnly S As Global.IxroNix.My.MySettings = Global.IxroNix.My.MySettings.Default

    ''' <summary>A 1.3 record file: Smith (279) and Doe (332) are LCC rows, the 001 row is not.</summary>
    Private Shared Function RecordFile() As String
        ' put overlays v on l starting at off and keeps l's length: put("abcdef", 2, "XY") gives
        ' "abXYef".
        Dim put = Function(l As String, off As Integer, v As String) l.Substring(0, off) & v & l.Substring(off + v.Length)
        Dim det = Function(tp As String, name As String, dte As String, amt As String, pk As String, ae As String, inv As String)
                      ' A 600-character detail line with the card number at 0, the airline code at
                      ' 25, the date at 38 and the name at 46; the amount is zero-padded to 15 at
                      ' 77, PK goes at 158, AE at 209, the invoice number at 318 and EUR at 92.
                      Dim d As String = put(put(put(put(Space(600), 0, "D14111111111111111"), 25, tp), 38, dte), 46, name)
                      Return put(put(put(put(put(d, 77, amt.PadLeft(15, "0"c)), 158, pk), 209, ae), 318, inv), 92, "EUR")
                  End Function
        ' Header, three details and trailer; only the 279 and 332 rows become record rows in the
        ' matching window, as the first test's keys show.
        Dim lines = {put(Space(600), 0, "HPARTNER0000120240310SV01.32"),
                     det("279", "SMITH JOHN", "20240305", "12550", "PK-SMITH", "AE-SMITH", "INV0001"),
                     det("332", "DOE JANE", "20240306", "9000", "PK-DOE", "AE-DOE", "INV0002"),
                     det("001", "OTHER ONE", "20240307", "500", "PK-O", "AE-O", "INV0003"),
                     put(Space(600), 0, "T00003")}
        Return Ui.TempFile("lcc.tam", String.Join(vbCrLf, lines) & vbCrLf)
    End Function

    ''' <summary>
    ''' The PICT header is written with ";" swapped for sep, while the rows must already use sep;
    ''' the file ends with a line break.
    ''' </summary>
    Private Shared Function Pict(ByVal sep As String, ParamArray rows() As String) As String
        Dim head = "Info;Purchasing Date;Amount;Ticket-No;Used Acct-No;FEP-Segment;Missing DBI;Currency;Agency;Remark"
        Return Ui.TempFile("pict.csv", String.Join(vbCrLf, {head.Replace(";", sep)}.Concat(rows)) & vbCrLf)
    End Function

    ''' <summary>The main window with the record file read, and the matching window opened from it.</summary>
    Private Shared Function OpenMatching(ByVal main As f_Main) As f_USLCC_Matching
        ' The record window is brought to the front before the button, so the matching window is
        ' built from it.
        main.TAMForms(0).Activate()
        Ui.Pump()
        main.tsbtnUS_LCC_Matching.PerformClick()
        Ui.Pump()
        Return Application.OpenForms.OfType(Of f_USLCC_Matching)().Last()
    End Function

    ''' <summary>Opens a PICT file by the window's own button, answering its open dialog.</summary>
    Private Shared Sub OpenPict(ByVal f As f_USLCC_Matching, ByVal path As String)
        ' The answerer covers only this button's open dialog and is disposed right after the
        ' click.
        Using New FileDialogAnswerer(path)
            f.tsbtnOpenPICTFile.PerformClick()
        End Using
        Ui.Pump()
    End Sub

    ''' <summary>Drops dgvTAM row t on dgvPICT row p, as the Shift-drag does.</summary>
    Private Shared Sub Drag(ByVal f As f_USLCC_Matching, ByVal t As Integer, ByVal p As Integer)
        ' The drop point lies 5 pixels in from the left of row p, halfway down, and is turned into
        ' screen coordinates because DragEventArgs carries screen positions; the dgvTAM row index
        ' t travels as the drag data.
        Dim r = f.dgvPICT.GetRowDisplayRectangle(p, False)
        Dim pt = f.dgvPICT.PointToScreen(New Point(r.Left + 5, r.Top + r.Height \ 2))
        Dim args As New DragEventArgs(New DataObject(t), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)
        ' The DragDrop handler is called directly, with dgvPICT as sender, in place of a real
        ' drag.
        GetType(f_USLCC_Matching).GetMethod("dgvPICT_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.dgvPICT, args})
    End Sub

    Private Shared Function Keys(ByVal g As DataGridView) As String()
        ' Reads KeyColumn from each row; a row without a key yields Nothing.
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("KeyColumn").Value)).ToArray()
    End Function

    <Fact>
    Public Sub MatchBuildsUploadRecordFromMissingDbiAndSavesIt()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenMatching(Ui.StartMain(RecordFile()))
                       Dim main = CType(f.MdiParent, f_Main)
                       ' A record key is the name without spaces, the date as yyyyMMdd and the
                       ' amount digits: SMITH JOHN, 20240305 and 12550 give
                       ' SMITHJOHN2024030512550; the 001 row is not listed.
                       Assert.Equal({"SMITHJOHN2024030512550", "DOEJANE202403069000"}, Keys(f.dgvTAM))
                       ' Date format 0 reads dates written like 05.03.2024.
                       f.tsDateFormat.SelectedIndex = 0
                       OpenPict(f, Pict(";", "Smith John;05.03.2024;125,50;2791234567;4111;FRAMUC;PKAE;EUR;A;x",
                                        "Doe Jane;06.03.2024;80,00;3329999999;4222;MUCFRA;PK;EUR;A;y",
                                        "Nobody;07.03.2024;5,00;9999999999;4333;MUCFRA;PK;EUR;A;z"))
                       ' "125,50" gives 12550, so Smith's PICT key equals the record key, while
                       ' Doe's 80,00 gives 8000 against the record's 9000; the Nobody row is not
                       ' listed.
                       Assert.Equal({"SMITHJOHN2024030512550", "DOEJANE202403068000"}, Keys(f.dgvPICT))
                       f.tsbtnMatch.PerformClick()
                       Assert.Contains(boxes.Seen, Function(s) s.EndsWith("All matches are made."))
                       ' Only equal keys are matched: Smith leaves both grids and Doe's rows stay.
                       Assert.Equal({"DOEJANE202403068000"}, Keys(f.dgvPICT))
                       Assert.Equal(1, f.dgvTAM.Rows.Count)
                       ' A unique temp path for the saved upload file.
                       Dim up As String = Path.Combine(Path.GetTempPath(), "ixronix-upload-" & Guid.NewGuid().ToString("N"))
                       Using New FileDialogAnswerer(up)
                           f.tsbtnMiniUpload.PerformClick()
                       End Using
                       ' Missing DBI "PKAE" asks for both PK and AE, so both record values appear,
                       ' padded to their record widths, beside the invoice number and the PICT
                       ' account, ticket, segment and name.
                       Assert.Equal({"4111;2791234567;FRAMUC;Smith John;INV0001        ;PK-SMITH         ;;;AE-SMITH         ;;;;;;;"},
                                    File.ReadAllLines(up))
                       File.Delete(up)
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OneMatchFrom14PairsEveryEqualKeyWithItsMerchantInvoiceNumber()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       ' Two 1.4 details built alike except for the invoice text, so their keys
                       ' are equal.
                       Dim det = Function(inv As String) Put(850, 0, Detail14("A", "4111111111111111", "SMITH JOHN", "+", 12550).Substring(0, 145), 26, "2791234567", 316, inv)
                       Dim f = OpenMatching(Ui.StartMain(Ui.TempFile("lcc14.txt", File14("M", "123456789012", det("INV-A"), det("INV-B")))))
                       Dim main = CType(f.MdiParent, f_Main)
                       f.tsDateFormat.SelectedIndex = 0
                       OpenPict(f, Pict(";", "Smith John;10.01.2024;125,50;2791111111;4111;FRAMUC;;EUR;A;x",
                                        "Smith John;10.01.2024;125,50;2792222222;4111;FRAMUC;;EUR;A;y"))
                       f.tsbtnMatch.PerformClick()
                       Assert.Equal({0, 0}, {f.dgvPICT.Rows.Count, f.dgvTAM.Rows.Count})
                       ' One Match gets both invoice numbers into the upload grid; the sort keeps
                       ' the check independent of the order in which the pairs were made.
                       Assert.Equal({"INV-A", "INV-B"}, f.dgvMini.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(4).Value).Trim()).OrderBy(Function(v) v).ToArray())
                       Assert.Empty(boxes.Seen.Where(Function(s) s.Contains("Error")))
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PictKeysFollowDateFormatAndFieldSeparator()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenMatching(Ui.StartMain(RecordFile()))
                       Dim main = CType(f.MdiParent, f_Main)
                       ' Format 1 with separator 1 reads "03/05/2024" and "125.50" into the same
                       ' key as 05.03.2024 and 125,50 under format 0.
                       f.tsDateFormat.SelectedIndex = 1
                       f.tsFieldSeparator.SelectedIndex = 1
                       OpenPict(f, Pict(",", "Smith John,03/05/2024,125.50,2791234567,4111,FRAMUC,PK,EUR,A,x"))
                       Assert.Equal({"SMITHJOHN2024030512550"}, Keys(f.dgvPICT))
                       ' After switching back to format 0 and editing the date cell by hand,
                       ' regenerating the keys rebuilds the same key.
                       f.tsDateFormat.SelectedIndex = 0
                       f.dgvPICT.Rows(0).Cells("PURCHASING_DATE").Value = "05.03.2024"
                       f.tsbtnReGenerateKeyPICT.PerformClick()
                       Assert.Equal({"SMITHJOHN2024030512550"}, Keys(f.dgvPICT))
                       ' A ";" file read with "," offers to switch both separators.
                       OpenPict(f, Pict(";", "Smith John;03/05/2024;1,00;2791234567;4111;FRAMUC;PK;EUR;A;x"))
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("different local setting"))
                       ' The amount "1,00" ends the key as 100.
                       Assert.Equal({"SMITHJOHN20240305100"}, Keys(f.dgvPICT))
                       ' the fields menu offers the second file's columns once each, in column order
                       Assert.Equal(f.dgvPICT.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name).ToArray(),
                                    f.tsbtnPICTFields.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToArray())
                       Assert.Empty(boxes.Seen.Where(Function(s) s.Contains("Error")))
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub APictRowWithoutKeyLeavesTheOtherRowsToMatchAndIsPairedByHand()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenMatching(Ui.StartMain(RecordFile()))
                       Dim main = CType(f.MdiParent, f_Main)
                       f.tsDateFormat.SelectedIndex = 0
                       ' Doe's date has no "." in it, so its key cannot be built and its key cell stays empty
                       OpenPict(f, Pict(";", "Smith John;05.03.2024;125,50;2791234567;4111;FRAMUC;PK;EUR;A;x",
                                        "Doe Jane;06-03-2024;90,00;3329999999;4222;MUCFRA;PK;EUR;A;y"))
                       ' Smith's key is built; Doe's stays Nothing.
                       Assert.Equal({"SMITHJOHN2024030512550", Nothing}, Keys(f.dgvPICT))
                       f.tsbtnMatch.PerformClick()
                       ' Matching removes Smith and leaves Doe's keyless PICT row and Doe's record
                       ' row behind.
                       Assert.Equal({Nothing}, Keys(f.dgvPICT))
                       Assert.Equal({"DOEJANE202403069000"}, Keys(f.dgvTAM))
                       Assert.Contains(boxes.Seen, Function(s) s.EndsWith("All matches are made."))
                       ' After the match both grids have Doe at row 0, so record row 0 is dropped
                       ' on PICT row 0 and the next Match pairs them.
                       Drag(f, 0, 0)
                       f.tsbtnMatch.PerformClick()
                       Assert.Equal(0, f.dgvPICT.Rows.Count)
                       Assert.Equal({"Doe Jane", "Smith John"}, f.dgvMini.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(3).Value)).OrderBy(Function(v) v).ToArray())
                       ' No message about a run through or a drag comes up.
                       Assert.Empty(boxes.Seen.Where(Function(s) s.Contains("Run Through") OrElse s.Contains("drag")))
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AnUploadRecordThatCannotBeBuiltLeavesNoRowToSave()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenMatching(Ui.StartMain(RecordFile()))
                       Dim main = CType(f.MdiParent, f_Main)
                       f.tsDateFormat.SelectedIndex = 0
                       ' ZZ names no column of the upload record
                       OpenPict(f, Pict(";", "Smith John;05.03.2024;125,50;2791234567;4111;FRAMUC;PKZZ;EUR;A;x"))
                       f.tsbtnMatch.PerformClick()
                       ' Building the upload record fails with a message; Smith's PICT row stays,
                       ' no upload row is added, and the saved file has no lines.
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("Create Upload Record"))
                       Assert.Equal({"SMITHJOHN2024030512550"}, Keys(f.dgvPICT))
                       Assert.Equal(0, f.dgvMini.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                       Dim up As String = Path.Combine(Path.GetTempPath(), "ixronix-upload-" & Guid.NewGuid().ToString("N"))
                       Using New FileDialogAnswerer(up)
                           f.tsbtnMiniUpload.PerformClick()
                       End Using
                       Assert.Empty(File.ReadAllLines(up))
                       File.Delete(up)
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub APictFileHeldOpenElsewhereGivesTheErrorMessage()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenMatching(Ui.StartMain(RecordFile()))
                       Dim main = CType(f.MdiParent, f_Main)
                       f.tsDateFormat.SelectedIndex = 0
                       Dim csv = Pict(";", "Smith John;05.03.2024;125,50;2791234567;4111;FRAMUC;PK;EUR;A;x")
                       ' FileShare.None holds the CSV exclusively while the window tries to read
                       ' it; once the stream is disposed the same file reads normally.
                       Using New FileStream(csv, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                           OpenPict(f, csv)
                       End Using
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("Open PICT File"))
                       ' The failed read leaves the PICT grid empty.
                       Assert.Equal(0, f.dgvPICT.Rows.Count)
                       OpenPict(f, csv)
                       Assert.Equal({"SMITHJOHN2024030512550"}, Keys(f.dgvPICT))
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DisableCorrectionsWithTheMatchingWindowInFrontChangesNoWindow()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain(RecordFile())
                       Dim f = OpenMatching(main)
                       ' The matching window is the active MDI child when the disable-corrections
                       ' button is clicked.
                       Assert.Same(f, main.ActiveMdiChild)
                       main.tsbtnDisableCorrections.PerformClick()
                       Ui.Pump()
                       ' Both the global selection and the record window's CorrectionStatus read
                       ' True after the click, and no message comes up.
                       Assert.True(MyFunctions.CorrectionSelection)
                       Assert.True(CType(main.TAMForms(0), f_TamaShow13).CorrectionStatus)
                       Assert.Empty(boxes.Seen)
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ManualPairIsUndoneOrMatched()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim f = OpenMatching(Ui.StartMain(RecordFile()))
                       Dim main = CType(f.MdiParent, f_Main)
                       f.tsDateFormat.SelectedIndex = 0
                       OpenPict(f, Pict(";", "Doe Jane;06.03.2024;80,00;3329999999;4222;MUCFRA;PK;EUR;A;y"))
                       ' Record row 1 is Doe; dropping it on the only PICT row copies Doe's record
                       ' key into that row and marks the record row with MatchMarkerColor.
                       Drag(f, 1, 0)
                       Assert.Equal({"DOEJANE202403069000"}, Keys(f.dgvPICT))
                       Assert.Equal(S.MatchMarkerColor, f.dgvTAM.Rows(1).DefaultCellStyle.BackColor)
                       ' Undo puts back the PICT row's own key ending in 8000, clears the mark and
                       ' reports one change.
                       f.tsbtnUndo.PerformClick()
                       Assert.Equal({"DOEJANE202403068000"}, Keys(f.dgvPICT))
                       Assert.Equal(Color.Empty, f.dgvTAM.Rows(1).DefaultCellStyle.BackColor)
                       Assert.Equal("1 changes undone.", f.tsStatusLabel.Text)
                       ' The same pair is made again by hand, then matched.
                       Drag(f, 1, 0)
                       f.tsbtnMatch.PerformClick()
                       Assert.Equal(0, f.dgvPICT.Rows.Count)
                       Dim up = f.dgvMini.Rows(0).Cells
                       ' The upload row takes the ticket from the PICT row and the invoice number,
                       ' padded to 15, and PK from the record; AE stays Nothing because Missing
                       ' DBI names only PK.
                       Assert.Equal({"3329999999", "INV0002        ", "PK-DOE", Nothing},
                                    {up("TicketNumber").Value, up("InvoiceNumber").Value, CStr(up("PK").Value).Trim, up("AE").Value})
                       main.Close() : main.Dispose()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AirlineCodesChooseTheRecordRows()
        Dim old = S.MatchMakingAirlines
        Ui.Run(Sub()
                   Try
                       Using boxes As New DialogAnswerer
                           Dim main = Ui.StartMain(RecordFile())
                           Dim f = OpenMatching(main)
                           ' The input box answer "526, 332" is stored as typed, and a message
                           ' ending in "input" is shown.
                           boxes.Inputs.Enqueue("526, 332")
                           f.tsbtnLCCs.PerformClick()
                           Assert.Contains(boxes.Seen, Function(s) s.EndsWith("input"))
                           Assert.Equal("526, 332", S.MatchMakingAirlines)
                           ' An empty answer leaves the stored codes unchanged.
                           boxes.Inputs.Enqueue("")
                           f.tsbtnLCCs.PerformClick()
                           Assert.Equal("526, 332", S.MatchMakingAirlines)
                           ' A newly opened matching window lists only the 332 row, because 279 is
                           ' no longer among the codes.
                           Assert.Equal({"DOEJANE202403069000"}, Keys(OpenMatching(main).dgvTAM))
                           main.Close() : main.Dispose()
                       End Using
                   Finally
                       S.MatchMakingAirlines = old
                   End Try
               End Sub)
    End Sub

End Class
