''' <summary>Processing report, meta file and special search.</summary>
Public Class ReportMetaSearchTests

    ''' <summary>
    ''' The record count a report must state to match the file from Start14: one header, two details
    ''' and one trailer. File14 also writes this count into its trailer as 2 + 2 = 4.
    ''' </summary>
    Private Const Rows4 As Integer = 4

    ''' <summary>
    ''' Builds a processing report in German or English around the given code, partner ID and record
    ''' count. It holds one error entry (record 3, field 8) and one advice entry (record 2, field
    ''' 39), each in its own captioned block and followed by a blank line.
    ''' </summary>
    Private Shared Function Report(ByVal german As Boolean, ByVal code As String, ByVal pid As String, ByVal count As Integer) As String
        If german Then
            Return "Verarbeitungsprotokoll " & code & " Format 1.4" & vbCrLf & "Original-Dateiname: a.txt" & vbCrLf & "Erhalten am: 15.01.2024" & vbCrLf &
                   "Anzahl logischer Dateien: 1" & vbCrLf & "Partner-ID " & pid & vbCrLf & "Anzahl Records: " & count & vbCrLf & vbCrLf &
                   "Recordnr. (der orig. Datei) Feldnr. Fehlermeldung" & vbCrLf & "     3       8       Name fehlt" & vbCrLf & vbCrLf &
                   "Recordnr. (der orig. Datei) Feldnr. Erlaeuterung" & vbCrLf & "     2      39       DBI Feld pruefen" & vbCrLf & vbCrLf
        End If
        ' Same content as the German text, with English captions and an ISO date; the tests that
        ' check for failure use only this variant.
        Return "Processing report " & code & " format 1.4" & vbCrLf & "Original filename: a.txt" & vbCrLf & "Received at: 2024-01-15" & vbCrLf &
               "Number of logical files: 1" & vbCrLf & "Partner-ID " & pid & vbCrLf & "Number of records: " & count & vbCrLf & vbCrLf &
               "Recordno. Fieldno. Errormessage" & vbCrLf & "     3       8       name missing" & vbCrLf & vbCrLf &
               "Recordno. Fieldno. Advice" & vbCrLf & "     2      39       check DBI field" & vbCrLf & vbCrLf
    End Function

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MatchReportMarksErrorRecordAndDbiField(ByVal german As Boolean)
        ' The answerers stand in for message boxes and file dialogs: a path queued in
        ' dialogs.Paths is the file the match command gets, and boxes.Seen collects the message
        ' texts shown.
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Start14("M")
                       Dim path = Ui.TempFile("r.txt", Report(german, "TM-MA", "123456789012", Rows4))
                       dialogs.Paths.Enqueue(path)
                       main.tsmMatchReport.PerformClick()
                       Ui.Pump()
                       Dim detail = Grid(main.TAMForms(0), "lstDetail")
                       ' A report that matches in type, partner ID and record count shows no
                       ' message at all.
                       Assert.Empty(boxes.Seen)
                       ' the report is closed after the match: it can be written again
                       IO.File.WriteAllText(path, "")
                       ' Record 3 is detail row 1, because the header is record 1. The error
                       ' colours that row's number cell PowderBlue and cells 5 and 39 Coral.
                       Assert.Equal({Color.PowderBlue, Color.Coral, Color.Coral}, {detail.Rows(1).Cells(0).Style.BackColor, detail.Rows(1).Cells(5).Style.BackColor, detail.Rows(1).Cells(39).Style.BackColor})
                       ' The advice on record 2 (detail row 0) colours only that row's number cell
                       ' and field 39's cell Orange; the neighbouring cell 38 keeps no colour.
                       Assert.Equal({Color.PowderBlue, Color.Orange, Color.Empty}, {detail.Rows(0).Cells(0).Style.BackColor, detail.Rows(0).Cells(39).Style.BackColor, detail.Rows(0).Cells(38).Style.BackColor})
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Theory>
    <InlineData("E", "TM-MA", "123456789012", Rows4, "Wrong format")>
    <InlineData("M", "TM-MA", "999999999999", Rows4, "partner ID")>
    <InlineData("M", "TM-MA", "123456789012", 9, "record count")>
    <InlineData("M", "TM-XX", "123456789012", Rows4, "Wrong format")>
    Public Sub MatchReportStopsOnWrongTypePartnerIdOrCount(ByVal type As String, ByVal code As String, ByVal pid As String, ByVal count As Integer, ByVal message As String)
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Start14(type)
                       Dim path = Ui.TempFile("r.txt", Report(False, code, pid, count))
                       dialogs.Paths.Enqueue(path)
                       main.tsmMatchReport.PerformClick()
                       Ui.Pump()
                       ' Single() fails if the mismatch gives no message or more than one.
                       Assert.Contains(message, boxes.Seen.Single())
                       ' Rewriting the report shows it was closed even though the match stopped
                       ' early.
                       IO.File.WriteAllText(path, "")
                       ' The error cell that a successful match colours Coral stays uncoloured
                       ' here.
                       Assert.Equal(Color.Empty, Grid(main.TAMForms(0), "lstDetail").Rows(1).Cells(5).Style.BackColor)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MetaFileNamesBecomeRowTooltipsWhenTheCountFits()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Start14("M")
                       Dim path = Ui.TempFile("x.meta", "TAMARA Metafile" & vbCrLf & "Filename=/d/one.txt" & vbCrLf & "Filename=/d/two.txt" & vbCrLf & "Filename=/d/three.txt" & vbCrLf)
                       dialogs.Paths.Enqueue(path)
                       main.tsbtnMetaFile.PerformClick()
                       Ui.Pump()
                       ' Three Filename lines against two rows: the count does not fit, so nothing
                       ' is assigned.
                       Assert.Contains("fit", boxes.Seen.Single())
                       ' the meta file is closed after it was read: it can be written again
                       IO.File.WriteAllText(path, "")
                       dialogs.Paths.Enqueue(Ui.TempFile("x.meta", "Something else" & vbCrLf & "Filename=/d/one.txt" & vbCrLf))
                       main.tsbtnMetaFile.PerformClick()
                       Ui.Pump()
                       ' Seen(1) is the second message, the one from the wrong first line.
                       Assert.Contains("not a meta file", boxes.Seen(1))
                       ' Neither failed load left a tooltip on the first row.
                       Assert.Equal("", Grid(main.TAMForms(0), "lstDetail").Rows(0).Cells(0).ToolTipText)
                       path = Ui.TempFile("x.meta", "TAMARA Metafile" & vbCrLf & "Filename=/d/one.txt" & vbCrLf & "Filename=/d/two.txt" & vbCrLf)
                       dialogs.Paths.Enqueue(path)
                       main.tsbtnMetaFile.PerformClick()
                       Ui.Pump()
                       ' Names go to rows in file order, so row 0 gets the first Filename line.
                       Assert.Equal({"/d/one.txt", "/d/two.txt"}, Grid(main.TAMForms(0), "lstDetail").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).ToolTipText).ToArray())
                       IO.File.WriteAllText(path, "")
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Special search in a folder with a 1.3 B file and a 1.4 M file, "FINDME" in one detail of each;
    ''' the summary files go to its "out" folder, whose file names are returned. The search keeps to
    ''' the folder's top level: the 1.4 file in its "sub" folder is not read.
    ''' </summary>
    Private Shared Function Search(ByVal main As f_Main, ByVal text As String, ByVal boxes As DialogAnswerer, ByRef dir As String) As String()
        ' The folder is the one Ui.TempFile put b13.txt in; the other files are written beside it.
        dir = IO.Path.GetDirectoryName(Ui.TempFile("b13.txt", File13("B", "123456789012", Detail13("A", "4111111111111111", "FINDME", "+", 1),
                                                                        Detail13("A", "4222222222222222", "OTHER", "-", 2))))
        IO.File.WriteAllText(IO.Path.Combine(dir, "m14.txt"), File14("M", "123456789012", Detail14("A", "4333333333333333", "OTHER", "+", 3),
                                                                     Detail14("A", "4444444444444444", "FINDME", "-", 4)))
        ' This file also holds FINDME; the meta file check shows that only the top-level m14.txt
        ' is listed.
        IO.File.WriteAllText(IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(dir, "sub")).FullName, "m14.txt"),
                             File14("M", "123456789012", Detail14("A", "4555555555555555", "FINDME", "+", 5)))
        ' The special search looks in the folder stored in this setting.
        My.Settings.PathSpecialSearch = dir
        Dim outDir = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "out")).FullName
        ' The dialog answerer is disposed only after the pump, so it answers the save dialog the
        ' search opens.
        Using dialogs As New FileDialogAnswerer(IO.Path.Combine(outDir, "Summary File"))
            boxes.Inputs.Enqueue(text)
            main.tsbtnSpecialSearch.PerformClick()
            Ui.Pump()
        End Using
        ' Ordinal sorting gives a fixed order, so callers can compare against a literal array.
        Return IO.Directory.GetFiles(outDir).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub SpecialSearchWritesSummaryAndMetaFilesPerTypeAndReadsThem()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain(), dir As String = Nothing
                       Assert.Equal({"Summary File B13.meta", "Summary File B13.tamara", "Summary File M14.meta", "Summary File M14.tamara"}, Search(main, "FINDME", boxes, dir))
                       ' The M14 meta file lists only the top-level source file, under the same
                       ' first line the meta file reader checks for.
                       Assert.Equal({"TAMARA Metafile", "Filename=" & IO.Path.Combine(dir, "m14.txt")}, IO.File.ReadAllLines(IO.Path.Combine(dir, "out", "Summary File M14.meta")))
                       ' Every opened window holds exactly one detail row, the matching one;
                       ' Single() fails otherwise.
                       Assert.Equal({"FINDME", "FINDME"}, main.TAMForms.Select(Function(f) Grid(f, "lstDetail")).Select(
                           Function(g) CStr(g.Rows.Cast(Of DataGridViewRow).Single().Cells("TRAVELLER_NAME").Value).Trim()).ToArray())
                       Assert.Equal(2, main.ListForm.dgvLogicalFiles.Rows.Count)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SpecialSearchThatFindsNothingSaysSoAndWritesNothing()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer
                       Dim main = Ui.StartMain(), dir As String = Nothing
                       ' No match means no summary or meta file, so the out folder stays empty.
                       Assert.Empty(Search(main, "NOTHERE", boxes, dir))
                       ' Pumps again, for longer, before looking for the "Not found" message.
                       Ui.Pump(1000)
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("Not found"))
                       Assert.Empty(main.TAMForms)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SpecialSearchBlinkerTogglesItsStatusEvery300Milliseconds()
        Ui.Run(Sub()
                   Dim main = Ui.StartMain(), toggles As Integer
                   ' The blinker as SpecialSearch runs it while the search thread works.
                   Dim blinker As New Thread_Blinker(StatusLabelMain, My.Resources.MsgSearching)
                   ' Every change of the status label's text counts as one toggle.
                   AddHandler StatusLabelMain.TextChanged, Sub() toggles += 1
                   Dim t As New Threading.Thread(AddressOf blinker.Blinktext)
                   t.Start()
                   Ui.Pump(2000)
                   ' The window thread is pumped between StopBlink and Join, so it keeps
                   ' processing while the blinker thread winds down.
                   blinker.StopBlink()
                   Ui.Pump()
                   ' Join(1000) returns False if the blinker thread is still running after a
                   ' second.
                   Assert.True(t.Join(1000))
                   Assert.InRange(toggles, 3, 7)
                   Finish(main)
               End Sub)
    End Sub

End Class
