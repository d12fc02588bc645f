''' <summary>Record files of versions 1.3 and 1.4 made for the tests, fields at their offsets.</summary>
Friend Module RecordData

    ''' <summary>A line of the given length, blank but for the texts put at the given offsets.</summary>
    Public Function Put(ByVal length As Integer, ParamArray ByVal parts() As Object) As String
        ' Arguments come in pairs of offset and text. For example, Put(5, 1, "ab") gives " ab  ".
        ' An odd count of arguments, or a text running past the length, makes the loop throw.
        Dim line() As Char = New String(" "c, length).ToCharArray()
        For i As Integer = 0 To parts.Length - 1 Step 2
            Dim text As String = CStr(parts(i + 1))
            text.CopyTo(0, line, CInt(parts(i)), text.Length)
        Next
        Return New String(line)
    End Function

    ''' <summary>
    ''' Builds an 850-character 1.4 detail line. The type and padded card number go at offset 0, the
    ''' date and 30-character name at 56, the amount at 126 (for example, amount 1 gives
    ''' "EUR+000000000000001"), and the optional text at 579.
    ''' </summary>
    Public Function Detail14(ByVal type As String, ByVal card As String, ByVal name As String, ByVal sign As String,
                             ByVal amount As Integer, Optional ByVal sd As String = "") As String
        Return Put(850, 0, "D" & type & card.PadRight(19) & "1225", 56, "20240110" & name.PadRight(30),
                   126, "EUR" & sign & amount.ToString("000000000000000"), 579, sd)
    End Function

    ''' <summary>A 1.4 file (850 characters a line) of the file type given.</summary>
    Public Function File14(ByVal type As String, ByVal pid As String, ParamArray ByVal details() As String) As String
        ' The header is padded to 850 characters; its type letter comes right after "H" and before
        ' the partner ID.
        Dim header As String = Put(850, 0, "H" & type & pid & "20240115V01.400001DE 0001001CC")
        ' The trailer is not padded: "T", the type and the line count, which is the details plus
        ' header and trailer. Two details give "TM00004".
        Return header & vbCrLf & String.Join(vbCrLf, details) & vbCrLf & "T" & type & (details.Length + 2).ToString("00000") & vbCrLf
    End Function

    Public Function Detail13(ByVal type As String, ByVal card As String, ByVal name As String, ByVal sign As String,
                             ByVal amount As Integer) As String
        ' Builds a 600-character 1.3 detail line whose fields follow each other from offset 0
        ' without gaps. The name is padded to 30 characters and the amount to 15 digits after its
        ' sign.
        Return Put(600, 0, "D" & type & card.PadRight(19) & "1225" & "125" & "0123456789" & "20240110" & name.PadRight(30) &
                   sign & amount.ToString("000000000000000"))
    End Function

    ''' <summary>A 1.3 file (600 characters a line) of the file type given.</summary>
    Public Function File13(ByVal type As String, ByVal pid As String, ParamArray ByVal details() As String) As String
        ' In the 1.3 header the partner ID comes before the date and the type letter, unlike in
        ' File14.
        Dim header As String = Put(600, 0, "H" & pid & "20240115" & type & "V01.30DE 0001001CC")
        ' The 1.3 trailer has no type letter: two details give "T00004", six characters long.
        Return header & vbCrLf & String.Join(vbCrLf, details) & vbCrLf & "T" & (details.Length + 2).ToString("00000") & vbCrLf
    End Function

    ''' <summary>Starts the program with a 1.4 file of the given type (SMITH +1, MILLER -2) and activates its window.</summary>
    Public Function Start14(ByVal type As String) As f_Main
        ' Both records carry partner ID 123456789012, which the report tests use as the matching
        ' ID.
        Dim main = Ui.StartMain(Ui.TempFile("a.txt", File14(type, "123456789012", Detail14("A", "4111111111111111", "SMITH", "+", 1),
                                                              Detail14("A", "4222222222222222", "MILLER", "-", 2))))
        Activate(main.TAMForms(0))
        Return main
    End Function

    ''' <summary>Brings a record window to the front as a click on it does.</summary>
    Public Sub Activate(ByVal frm As Form)
        frm.Activate()
        Ui.Pump()
    End Sub

    ''' <summary>Closes the program's windows, so that none of them is left active for the next test.</summary>
    Public Sub Finish(ByVal main As f_Main)
        ' Every record window is disposed before the main window closes; the final pump processes
        ' what closing queued.
        For Each f As Form In main.TAMForms
            f.Dispose()
        Next
        main.Close()
        Ui.Pump()
    End Sub

    Public Function Grid(ByVal frm As Form, ByVal name As String) As DataGridView
        ' Looks a grid up by its name on the form through MyFunctions.RealDataGrid.
        Return MyFunctions.RealDataGrid(frm, name)
    End Function

    ''' <summary>The cell values of a grid's rows, column 0 (the row number) left out.</summary>
    Public Function Rows(ByVal dgv As DataGridView) As List(Of String)
        ' Each row becomes one string with its values joined by "|". Comparing such lists compares
        ' every visible value of every row in order.
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Skip(1).Select(Function(c) CStr(c.Value)))).ToList()
    End Function

End Module

''' <summary>The record window saved as record file, CSV and Excel sheet.</summary>
Public Class SaveTests

    ''' <summary>The saved file, read as f_Main reads one, gives the window's header, rows and trailer.</summary>
    Private Shared Sub ReadsBackTheSame(ByVal main As f_Main, ByVal tam As Form, ByVal saved As String)
        ' ReadFile_Step_2 must report success. The file it reads opens as the second record
        ' window, so there must be exactly one window before the call.
        Assert.True(New c_ReadFiles().ReadFile_Step_2(saved, True))
        Dim back = main.TAMForms(1)
        For Each name In {"lstDetail", "lstHeader", "lstTrailer"}
            Assert.Equal(Rows(Grid(tam, name)), Rows(Grid(back, name)))
        Next
    End Sub

    Private Shared Function Folder() As String
        ' A fresh, uniquely named folder per call means each save can be found with
        ' GetFiles(...).Single(). PathWrite gets a trailing separator.
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ixronix-out-" & Guid.NewGuid().ToString("N"))).FullName
        My.Settings.PathWrite = dir & IO.Path.DirectorySeparatorChar
        Return dir
    End Function

    <Fact>
    Public Sub SaveAsRecordFileWritesFileNamedByTypeThatReadsBackTheSame()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim src = Ui.TempFile("in.txt", File14("M", "123456789012", Detail14("A", "4111111111111111", "SMITH", "+", 1234),
                                                             Detail14("A", "4222222222222222", "MILLER", "-", 99)))
                       Dim main = Ui.StartMain(src)
                       Dim tam = main.TAMForms(0)
                       Activate(tam)
                       Dim dir = Folder()
                       main.tsmTamara.PerformClick()
                       Ui.Pump()
                       ' Only the name's start is fixed; the wildcard accepts any extension.
                       Dim saved = IO.Directory.GetFiles(dir, "MA_RECORD.*").Single()
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("was written"))
                       Dim lines = IO.File.ReadAllLines(saved)
                       Assert.Equal(4, lines.Length)
                       Assert.Equal("TM00004", lines(3))
                       ReadsBackTheSame(main, tam, saved)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedRecordFile13HasShortTrailerAndReadsBackTheSame()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Ui.StartMain(Ui.TempFile("b13.txt", File13("B", "123456789012", Detail13("A", "4111111111111111", "SMITH", "+", 500),
                                                                               Detail13("A", "4222222222222222", "MILLER", "-", 7))))
                       Dim tam = main.TAMForms(0)
                       Activate(tam)
                       Dim dir = Folder()
                       main.tsmTamara.PerformClick()
                       Ui.Pump()
                       Dim saved = IO.Directory.GetFiles(dir, "BSP_RECORD.*").Single()
                       Dim lines = IO.File.ReadAllLines(saved)
                       Assert.Equal({600, 600, 6}, lines.Skip(1).Select(Function(l) l.Length).ToArray())
                       Assert.Equal("T00004", lines(3))
                       ReadsBackTheSame(main, tam, saved)
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RecordFileSavedAfterHidingEmptyColumnsIsTheSame()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Ui.StartMain(Ui.TempFile("m.txt", File14("M", "123456789012", Detail14("A", "4111111111111111", "SMITH", "+", 1))),
                                               Ui.TempFile("b.txt", File13("B", "123456789012", Detail13("A", "4111111111111111", "SMITH", "+", 1))),
                                               RecordWindowTests.File13("E"))
                       For Each tam In main.TAMForms
                           ' Show and Activate make this window the one the save command writes.
                           tam.Show()
                           Activate(tam)
                           Dim texts As New List(Of String)
                           For Each hide In {False, True}
                               ' The first pass saves with all columns, the second after hiding
                               ' the empty ones.
                               If hide Then main.tsmHideShow.PerformClick()
                               ' A new folder per save lets Single() pick up the file just
                               ' written.
                               Dim dir = Folder()
                               main.tsmTamara.PerformClick()
                               Ui.Pump()
                               texts.Add(IO.File.ReadAllText(IO.Directory.GetFiles(dir).Single()))
                           Next
                           Assert.Equal(texts(0), texts(1))
                       Next
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Theory>
    <InlineData(","c)>
    <InlineData(";"c)>
    Public Sub CsvHoldsHeaderBlankLineCaptionsAndRowsWithTheSeparator(ByVal sep As Char)
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Start14("M")
                       Dim tam = main.TAMForms(0)
                       main.tsmHideShow.PerformClick()
                       Dim dir = Folder()
                       If sep = ","c Then main.tsmCSV1.PerformClick() Else main.tsmCSV2.PerformClick()
                       Ui.Pump()
                       Dim lines = IO.File.ReadAllLines(IO.Directory.GetFiles(dir, "*.csv").Single())
                       Dim header = Grid(tam, "lstHeader"), detail = Grid(tam, "lstDetail")
                       Assert.Equal(6, lines.Length)
                       Assert.Equal(String.Join(sep, header.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)), lines(0))
                       ' The header value line has one field per header grid column; the partner
                       ' ID is its fourth field (index 3).
                       Assert.Equal(header.ColumnCount, lines(1).Split(sep).Length)
                       Assert.Equal("123456789012", lines(1).Split(sep)(3))
                       Assert.Equal("", lines(2))
                       ' Empty columns hidden: captions and data hold the visible columns alike.
                       Dim shown = detail.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
                       ' At least two columns stay visible, and hiding left out at least one, so
                       ' the check sees a difference.
                       Assert.InRange(shown.Count, 2, detail.ColumnCount - 1)
                       Assert.Equal(String.Join(sep, shown.Select(Function(c) c.HeaderText)), lines(3))
                       Assert.Equal(shown.Count, lines(5).Split(sep).Length)
                       ' The name's position in the CSV row is its index among the visible
                       ' columns, not in the whole grid.
                       Assert.Equal("MILLER", lines(5).Split(sep)(shown.IndexOf(detail.Columns("TRAVELLER_NAME"))).Trim())
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ExcelSheetHoldsVisibleRowsAndTheMarkedCellsStyles()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Ui.StartMain(Ui.TempFile("a.txt", File14("M", "123456789012", Detail14("A", "4111111111111111", "SMITH", "+", 1),
                                                                             Detail14("A", "4222222222222222", "MILLER", "-", 2),
                                                                             Detail14("A", "4333333333333333", "HIDDEN", "-", 3))))
                       Dim tam = main.TAMForms(0)
                       Activate(tam)
                       Dim detail = Grid(tam, "lstDetail")
                       detail.Rows(0).Cells(8).Style.BackColor = Color.Orange
                       detail.Rows(1).Cells(0).Style.BackColor = Color.PowderBlue
                       detail.Rows(1).Cells(3).Style.BackColor = Color.Coral
                       ' Hiding the third detail must drop it from the sheet; the row count of 6
                       ' checks this.
                       detail.Rows(2).Visible = False
                       ' values with "&" and "<", in a header and a detail cell
                       Dim header = Grid(tam, "lstHeader")
                       ' "&" and "<" must be escaped in the XML, or Load below throws; InnerText
                       ' gives back the text as it was.
                       header.Rows(0).Cells(header.ColumnCount - 1).Value = "A&B <1>"
                       detail.Rows(1).Cells(8).Value = "MILLER & <SONS>"
                       Dim dir = Folder()
                       main.tsbtnSaveAsExcel.PerformClick()
                       Ui.Pump()
                       Dim doc As New Xml.XmlDocument
                       doc.Load(IO.Directory.GetFiles(dir, "ExcelFile*").Single())
                       Dim ns As New Xml.XmlNamespaceManager(doc.NameTable)
                       ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet")
                       Dim sheetRows = doc.SelectNodes("//ss:Row", ns)
                       Assert.Equal(6, sheetRows.Count)
                       ' Attributes looks up the qualified name, so this matches the "ss:StyleID"
                       ' attribute as written.
                       Dim style = Function(r As Integer, c As Integer) sheetRows(r).SelectNodes("ss:Cell", ns)(c).Attributes("ss:StyleID").Value
                       Dim data = Function(r As Integer, c As Integer) sheetRows(r).SelectNodes("ss:Cell", ns)(c).InnerText.Trim()
                       Assert.Equal("PARTNER_ID", data(0, 3))
                       Assert.Equal("123456789012", data(1, 3))
                       Assert.Equal("TRAVELLER_NAME", data(3, 8))
                       ' Detail rows start at sheet row 4, so row 4 is SMITH with the Orange cell
                       ' at column 8.
                       Assert.Equal({"SMITH", "Orange"}, {data(4, 8), style(4, 8)})
                       Assert.Equal({"PowderBlue", "Coral", "Default"}, {style(5, 0), style(5, 3), style(5, 8)})
                       Assert.Equal({"A&B <1>", "MILLER & <SONS>"}, {data(1, header.ColumnCount - 1), data(5, 8)})
                       Finish(main)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckHeaderStopsOnCountryXXAndEmptyPartnerIdAndCutsTheAnsweredId()
        Ui.Run(Sub()
                   Using boxes As New DialogAnswerer, dialogs As New FileDialogAnswerer
                       Dim main = Ui.StartMain(Ui.TempFile("a.txt", File14("E", "000000000000", Detail14("A", "4111111111111111", "SMITH", "+", 1))))
                       Dim tam = main.TAMForms(0)
                       Activate(tam)
                       Dim head = Grid(tam, "lstHeader").Rows(0)
                       Dim dir = Folder()
                       head.Cells("COUNTRY_CODE").Value = "XX "
                       main.tsmTamara.PerformClick()
                       Ui.Pump()
                       Assert.Contains(boxes.Seen, Function(s) s.Contains("Country ID missing"))
                       head.Cells("COUNTRY_CODE").Value = "DE "
                       ' An empty answer stops the save before any file dialog or file.
                       boxes.Inputs.Enqueue("")
                       main.tsmTamara.PerformClick()
                       Ui.Pump()
                       Assert.Empty(IO.Directory.GetFiles(dir))
                       Assert.Empty(dialogs.Seen)
                       boxes.Inputs.Enqueue("12")
                       boxes.Inputs.Enqueue("98765432101299")
                       main.tsmTamara.PerformClick()
                       Ui.Pump()
                       ' Three prompts so far: one answered empty, one answered "12" and the one
                       ' that took the long ID.
                       Assert.Equal(3, boxes.Seen.Where(Function(s) s.StartsWith("Partner-ID")).Count())
                       ' The header line starts with "H", the type E and the first 12 characters
                       ' of the answer, "987654321012".
                       Assert.StartsWith("HE987654321012", IO.File.ReadAllLines(IO.Directory.GetFiles(dir, "EN_RECORD.*").Single())(0))
                       head.Cells("PARTNER_ID").Value = "PARTNERABCDE"
                       ' A fresh write folder for this save; its path is not needed.
                       Folder()
                       main.tsmTamara.PerformClick()
                       Ui.Pump()
                       ' The set partner ID is used as it stands, so no new prompt appears. The
                       ' two file dialogs come from the two saves that went through.
                       Assert.Equal(3, boxes.Seen.Where(Function(s) s.StartsWith("Partner-ID")).Count())
                       Assert.Equal(2, dialogs.Seen.Count)
                       Finish(main)
                   End Using
               End Sub)
    End Sub


End Class
