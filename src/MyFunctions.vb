Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Text.Encoding
Imports System.Text
Imports System.Xml
Imports System.Threading
Imports System.ComponentModel

Module MyFunctions

#Region " Declarations "

    ''' <summary>
    ''' The main window whose TAMForms list holds the record windows. It is assigned by ShowForms,
    ''' SpecialSearch, SearchForString and ClearFileList, and the methods that read it fail with a
    ''' NullReferenceException if none of these has run yet.
    ''' </summary>
    Private MainForm As f_Main
    ''' <summary>
    ''' The file-list window used by ClearForms and ClearOneForm. SpecialSearch and SearchForString
    ''' assign it, but ShowForms and ClearFileList take a parameter of the same name that hides this
    ''' field, so they leave it unchanged.
    ''' </summary>
    Private ListForm As f_FilesList
    ''' <summary>
    ''' Holds the last card-list window; each CardsInfo call replaces it with a new one.
    ''' </summary>
    Private CardInfo As f_Cardinfo
    ''' <summary>
    ''' MyRow, MyCol and MyCell are loop variables shared by many methods. A method must not call
    ''' another method that loops over the same variable from inside its own loop, or the outer
    ''' loop's variable is overwritten.
    ''' </summary>
    Private MyRow As DataGridViewRow
    Private MyCol As DataGridViewColumn
    Private MyCell As DataGridViewCell
    Private MyTextCell As DataGridViewTextBoxCell
    ''' <summary>
    ''' Scratch values for the date check in ValidationOnly. MyDate must start each check at the
    ''' default date (year 1, January 1), because the check builds the date by adding years, months
    ''' and days to it, and it is reset to Nothing after each check for that reason.
    ''' </summary>
    Private MyCellValue As String
    Private MyDate As New Date
    Private MyYear As Integer
    Private MyMonth As Integer
    Private MyDay As Double
    Private TAMVersion As Short = 14
    ''' <summary>
    ''' The directory separator as a one-character string, used by SaveFile and SpecialSearch to
    ''' split the folder off a chosen path.
    ''' </summary>
    Private MySep As String = Path.DirectorySeparatorChar
    ''' <summary>
    ''' The TAMForms index of the file-list row that SearchForString is searching.
    ''' </summary>
    Private FormsCounter As Integer
    Private LineLengthDef As Integer
    Private LineLength As Integer
    ''' <summary>
    ''' Shared loop variable for walking MainForm.TAMForms in BringTAMToFront and ClearForms.
    ''' </summary>
    Private TAMForm As Form
    ''' <summary>
    ''' Opened by CF_CSV and written by DGVLine, which has no writer of its own, so DGVLine may only
    ''' run while CF_CSV holds this stream open.
    ''' </summary>
    Private sWriter As StreamWriter
    ''' <summary>
    ''' Type code per detail-grid column of an f_TamaShow13 window, indexed by column index (62
    ''' entries, indexes 0 to 61). ValidationOnly reads "A" as uppercase text padded with spaces,
    ''' "N" as a number right-aligned and padded with zeros, "D" as a yyyyMMdd date, and "X" as not
    ''' checked. AlphaOrNumeric indexes it directly, so a column index above 61 raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private AlfaList13() As Char = New Char() _
        { _
            "X"c, "A"c, "A"c, "N"c, "N"c, "N"c, "A"c, "D"c, "A"c, "A"c, _
            "N"c, "N"c, "A"c, "N"c, "A"c, "N"c, "D"c, "A"c, "A"c, "A"c, _
            "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, _
            "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, _
            "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, _
            "A"c, "A"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, _
            "N"c, "A"c _
        }
    ''' <summary>
    ''' The same type codes for the detail grid of any other record window (51 entries, indexes 0 to
    ''' 50).
    ''' </summary>
    Private AlfaList14() As Char = New Char() _
        { _
            "X"c, "A"c, "A"c, "N"c, "N"c, "N"c, "A"c, "D"c, "A"c, "A"c, _
            "N"c, "A"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, _
            "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, "N"c, "A"c, "A"c, "A"c, _
            "A"c, "A"c, "N"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, _
            "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, "A"c, _
            "N"c _
        }
    ''' <summary>
    ''' Shared text buffer for building lines. The starting capacity of 900 covers the longest fixed
    ''' record length of 850 used by CF_TAMARA, and the buffer grows if a line is longer. Every user
    ''' sets Length to 0 or removes the content when done, so the next method finds it empty.
    ''' </summary>
    Private MyStringBuilder As New System.Text.StringBuilder("", 900)

#End Region

#Region " View - Code "

#Region " Methods "
    ''' <summary>
    ''' Hides a window instead of closing it, so it can be shown again by ShowForms. It also hides
    ''' the first Windows-menu entry whose caption equals the window's caption, and returns True in
    ''' every path.
    ''' </summary>
    Public Function CloseFormFake(ByRef frm As Form) As Boolean
        frm.Visible = False
        ' A window named f_TamaChangePop is only hidden; the Windows menu is left untouched for
        ' it.
        If frm.Name <> "f_TamaChangePop" Then
            'Main Special Code to remove child forms from menu
            Try

                Dim Counter As Integer
                ' Entries are matched by caption text, so with two windows of the same caption
                ' only the first matching entry is hidden.
                For Counter = 0 To WindowsList.DropDownItems.Count - 1
                    If WindowsList.DropDownItems(Counter).Text.Equals(frm.Text) Then
                        WindowsList.DropDownItems(Counter).Visible = False
                        Exit For
                    End If
                Next
            Catch ex As Exception
                For Each dd As ToolStripDropDownItem In WindowsList.DropDownItems
                Next
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' RevertMerge runs first, so only one of tsSelection or tsFilesList is merged into tsMain at a
    ''' time. With nothing merged yet Mono throws ArgumentNullException there, which is passed over.
    ''' </summary>
    Public Sub EnableItems(ByVal MDIKid As Boolean)

        Try
            ' True means a record window is active and gets the tsSelection items merged into
            ' tsMain; False means the file list is active and gets the tsFilesList items.
            If MDIKid = True Then
                Try : ToolStripManager.RevertMerge(ToolStripManager.FindToolStrip("tsMain")) : Catch ex As ArgumentNullException : End Try
                ToolStripManager.Merge(ToolStripManager.FindToolStrip("tsSelection") _
                    , ToolStripManager.FindToolStrip("tsMain"))
            Else
                Try : ToolStripManager.RevertMerge(ToolStripManager.FindToolStrip("tsMain")) : Catch ex As ArgumentNullException : End Try
                ToolStripManager.Merge(ToolStripManager.FindToolStrip("tsFilesList") _
                    , ToolStripManager.FindToolStrip("tsMain"))
            End If
        Catch ex As Exception
            ErrMsg(ex.Message, "Enable Items")
        End Try

    End Sub

    ''' <summary>
    ''' Shows a critical message made of the resource error prefix and ErrText, titled with the
    ''' resource error name and the caller's name. It has no Return, so it yields False, and callers
    ''' ignore the result.
    ''' </summary>
    Public Function ErrMsg(ByVal ErrText As String, ByVal FuncOrSub As String) As Boolean

        MsgBox(My.Resources.ErrMsg & vbCrLf & ErrText, MsgBoxStyle.Critical, _
         My.Resources.ErrName & " - " & FuncOrSub)

    End Function

    ''' <summary>
    ''' Arranges the child windows while keeping child 0 out of the layout: child 0 is hidden while
    ''' LayoutMdi runs, then shown, sent to the back, and child 1 is activated. With fewer than two
    ''' child windows the indexing throws, and the method reports the tiling failure and returns
    ''' False.
    ''' </summary>
    Public Function TileSpecial(ByVal frm As Form, _
                                ByVal MyTile As MdiLayout) As Boolean
        Try
            With frm
                .MdiChildren(0).Visible = False
                .LayoutMdi(MyTile)
                .MdiChildren(0).Visible = True
                .MdiChildren(0).SendToBack()
                .MdiChildren(1).Activate()
            End With
            Return True
        Catch ex As Exception
            ErrMsg(My.Resources.MsgTilingFailed, "TileSpecial")
            Return False
        End Try
    End Function
#End Region

#Region " Methods with focus on LISTFORM "
    ''' <summary>
    ''' For each selected file-list row, cell 0 holds the index of its record window in
    ''' MainForm.TAMForms. A visible window is brought to the front. A hidden one, as left by
    ''' CloseFormFake, is given its parent again and shown, and its Windows-menu entry is made
    ''' visible again. An error on one row is reported and the loop moves on to the next row.
    ''' </summary>
    Public Sub ShowForms(ByVal ListForm As f_FilesList)

        MainForm = CType(ListForm.MdiParent, f_Main)

        Dim MyDD As ToolStripItem
        For Each MyRow In ListForm.dgvLogicalFiles.SelectedRows
            Try

                ' The row's cell 0 must match the window's position in TAMForms; ClearForms
                ' renumbers both after windows are removed so this lookup stays correct.
                Dim ShowFormTemp As Form = MainForm.TAMForms(CInt(MyRow.Cells(0).Value))
                If ShowFormTemp.Visible = True Then
                    BringTAMToFront(ShowFormTemp.Text)
                Else
                    ShowFormTemp.MdiParent = MainForm
                    ShowFormTemp.Show()
                    For Each MyDD In WindowsList.DropDownItems
                        If MyDD.Text.Equals(ShowFormTemp.Text) Then
                            MyDD.Visible = True
                        End If
                    Next
                End If
                ' Normal state is set in both branches, so a minimized window is restored as well.
                ShowFormTemp.WindowState = FormWindowState.Normal

                ShowFormTemp = Nothing


            Catch ex As Exception
                ErrMsg(ex.Message, "Show Forms")
                ListForm.tslStatus.Text = "ShowForms"
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Activates the first window in TAMForms whose caption equals FormText. With no match it still
    ''' returns True and changes nothing. It depends on MainForm having been set.
    ''' </summary>
    Public Function BringTAMToFront(ByVal FormText As String) As Boolean
        Try
            For Each TAMForm In MainForm.TAMForms
                If TAMForm.Text = FormText Then
                    TAMForm.BringToFront()
                    TAMForm.Activate()
                    Exit For

                End If

            Next
            Return True

        Catch ex As Exception
            ErrMsg(ex.Message, "BringTAMToFront")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Writes a UTF-8 file, starting with the byte order mark that Encoding.UTF8 emits, in this
    ''' order: the header grid's captions, the header grid's rows, an empty line, the detail grid's
    ''' visible captions, and the detail rows. Values are joined by Separator without quoting. Any
    ''' error is reported, the stream is closed, and False is returned, which leaves a partial file
    ''' on disk.
    ''' </summary>
    Public Function CF_CSV(ByRef frm As Form _
                           , ByVal FileName As String _
                           , ByVal Separator As Char) As Boolean

        Dim UseOnlySelected As Boolean = False
        Dim DetailGrid, HeaderGrid As DataGridView

        'Header Grid
        '------------
        HeaderGrid = CType(frm.Controls("lstHeader"), DataGridView)

        'Detail Grid
        '------------
        DetailGrid = RealDataGrid(frm, "lstDetail")

        Try

            ' The stream goes into the module field because DGVLine writes through it.
            sWriter = New StreamWriter(FileName, False, Encoding.UTF8)

            'HeaderGrid: HEADER (CSV)
            '-------------------------
            'Header Column Caption (Line)
            For Each MyCol In HeaderGrid.Columns
                ' A separator follows each caption, and the trailing one is removed before the
                ' line is written. With no columns the removal gets index -1 and throws, so the
                ' export fails.
                MyStringBuilder.Append(MyCol.HeaderText & Separator)
            Next
            'Remove last ";"
            MyStringBuilder.Remove(MyStringBuilder.Length - 1, 1)
            sWriter.WriteLine(MyStringBuilder.ToString)
            MyStringBuilder.Length = 0


            'HeaderGrid: DATA (CSV)
            '-----------------------
            DGVLine(HeaderGrid.Rows, True, Separator)

            'DetailGrid: COLUMN HEADER (CSV)
            '--------------------------------
            If RowSelection = 0 Then
                ' Combo index 0 in the row-selection toggle means show all rows, so this flag
                ' makes DGVLine write hidden rows too; any other index writes only visible rows.
                UseOnlySelected = True
            Else
                UseOnlySelected = False
            End If

            ' DGVLine leaves the buffer empty, so ConvertUTF8String gets a length of 0, returns
            ' "", and this writes the blank line between the two sections.
            sWriter.WriteLine(ConvertUTF8String(MyStringBuilder.ToString, 0, MyStringBuilder.Length))


            ' Only visible detail columns get a caption, matching DGVLine, which also skips hidden
            ' columns, so captions and values line up.
            For Each MyCol In DetailGrid.Columns
                If MyCol.Visible Then
                    MyStringBuilder.Append(MyCol.HeaderText & Separator)
                End If
            Next
            'Remove last ";"
            MyStringBuilder.Remove(MyStringBuilder.Length - 1, 1)
            sWriter.WriteLine(ConvertUTF8String(MyStringBuilder.ToString _
             , 0, MyStringBuilder.Length))
            MyStringBuilder.Length = 0

            'DetailGrid: DATA (CSV)
            '-----------------------
            DGVLine(DetailGrid.Rows, UseOnlySelected, Separator)


            sWriter.Flush()
            sWriter.Close()

            Return True

        Catch ex As Exception
            ErrMsg(ex.Message, "CF_CSV")
            ' The writer is closed on failure so the file handle is released; whatever was written
            ' stays in the file.
            If Not IsNothing(sWriter) Then sWriter.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes an HTML page with two bordered tables: the header grid's captions and its row 0 only,
    ''' then the detail grid's captions and every detail row. Unlike the CSV and XML exports, hidden
    ''' rows and hidden columns are included. A cell whose value is Nothing makes ToString throw,
    ''' which ends the export with False.
    ''' </summary>
    Public Function CF_HTML(ByVal frm As Form, ByVal FileName As String) As Boolean

        Dim DetailGrid, HeaderGrid As DataGridView
        'Deklarationen (HTML)
        '---------------------
        'Header Grid
        '------------
        HeaderGrid = CType(frm.Controls("lstHeader"), DataGridView)

        'Detail Grid
        '------------
        DetailGrid = RealDataGrid(frm, "lstDetail")

        'Declarations 
        'FOR HTML  
        '-----------
        Const htmlTableStart As String = "<table border=1>"
        Const htmlTableEnd As String = "</table>"
        Const tmpTRstart As String = "<tr>"
        Const tmpTREnd As String = "</tr>"
        Const tmpCellHeader As String = "<td  bgcolor=grey>"
        Const tmpCellInfo As String = "<td>"
        Const tmpCellEnd As String = "</td>"
        Const htmlStart As String = "<HTML>" & vbCrLf & "<head>" & vbCrLf & _
            "<title>TAMARA</title> </head><body>" 'Start-Quelltext der WebSeite
        Const htmlEnd As String = "</body>" & vbCrLf & "</HTML>"  'End-Quelltext der WebSeite
        Dim ValueString As String

        'Main code HTML
        '---------------
        Dim sWriterHTML As New StreamWriter(FileName)
        ' StreamWriter opened with only a path writes UTF-8 without a byte order mark and
        ' overwrites an existing file.
        sWriterHTML.WriteLine(htmlStart)

        'HeaderGrid: HEADER (HTML)
        '---------------------------
        Try
            With sWriterHTML

                .WriteLine(htmlTableStart)
                .WriteLine(tmpTRstart)

                'Column Captions
                For Each MyCol In HeaderGrid.Columns
                    .WriteLine(tmpCellHeader & MyCol.HeaderText & tmpCellEnd)
                Next
                .WriteLine(tmpTREnd)

                'HeaderGrid: DATA (HTML)
                '-------------------------
                .WriteLine(tmpTRstart)
                ' Only row 0 of the header grid is exported; any further header rows are left out.
                For Each MyCell In HeaderGrid.Rows(0).Cells
                    ValueString = MyCell.Value.ToString
                    ' A value that is empty after trimming is replaced by a fixed placeholder
                    ' text, so no table cell is blank.
                    If ValueString.Trim.Length = 0 Then ValueString = "--<empty>---" & Chr(34)
                    .WriteLine(tmpCellInfo & ValueString & tmpCellEnd)
                Next

                'Close last table row and total table
                '-------------------------------------
                .WriteLine(tmpTREnd)
                .WriteLine(htmlTableEnd)

            End With

        Catch ex As Exception
            ' A header failure gives a short message instead of ErrMsg, closes the stream and
            ' leaves the partial file behind.
            MsgBox("Header wrong")
            sWriterHTML.Close()
            Return False
        End Try


        'DetailGrid
        '-----------
        'Empty line
        '----------
        sWriterHTML.WriteLine("<P>&nbsp;</P>")

        'Column Caption
        '---------------
        Try
            With sWriterHTML
                .WriteLine(htmlTableStart)
                .WriteLine(tmpTRstart)

                'Column Captions
                For Each MyCol In DetailGrid.Columns
                    .WriteLine(tmpCellHeader & MyCol.HeaderText & tmpCellEnd)
                Next
                .WriteLine(tmpTREnd)

                'DetailGrid: DATA (HTML)
                '-----------------------
                For Each MyRow In DetailGrid.Rows
                    ' Every row is written, whether visible or hidden.
                    .WriteLine(tmpTRstart)
                    For Each MyCell In MyRow.Cells
                        ValueString = MyCell.Value.ToString
                        If ValueString.Trim.Length = 0 Then ValueString = "--<empty>---" & Chr(34)
                        .WriteLine(tmpCellInfo & ValueString & tmpCellEnd)
                    Next
                    .WriteLine(tmpTREnd)
                Next

                'Close total table
                '------------------
                .WriteLine(htmlTableEnd)

            End With
        Catch ex As Exception
            ErrMsg(ex.Message, "CF_HTML")
            sWriterHTML.Close()
            Return False
        End Try

        'Main code HTML (Writing and Closing)
        '-------------------------------------
        sWriterHTML.WriteLine(htmlEnd)
        sWriterHTML.Flush()
        sWriterHTML.Close()
        Return True

    End Function

    ''' <summary>
    ''' Rebuilds the fixed-width record file from the grids. The header line is the text of header
    ''' cells 1 onward, joined with nothing between them. Each detail line joins detail cells 1
    ''' onward and is cut or padded to the record length chosen from the version. A trailer line
    ''' carrying the line count ends the file. The file is UTF-8 without a byte order mark, and
    ''' column 0 of both grids is left out of every line.
    ''' </summary>
    Public Function CF_TAMARA(ByRef frm As Form, ByVal FileName As String) As Boolean

        'FORM TOTAL

        Dim cnt As Integer = 0
        Dim myline As String
        ' Starts at 2 so the trailer counts the header and trailer lines as well as each detail
        ' line: three detail rows give 5, written as "T00005".
        Dim counti As Integer = 2
        Dim indexi As Integer = 0
        Dim DetailGrid, HeaderGrid As DataGridView
        Dim MyHeaderRow As DataGridViewRow
        Dim writer As StreamWriter = Nothing
        Dim UseOnlySelected As Boolean = False
        Dim FileContentlength As Integer

        Try

            'Header Grid
            '------------
            HeaderGrid = CType(frm.Controls("lstHeader"), DataGridView)
            ' Only the first header row is written; the method needs at least one header row.
            MyHeaderRow = HeaderGrid.Rows(0)

            'Detail Grid
            '------------
            DetailGrid = RealDataGrid(frm, "lstDetail")

            'Construct HeaderRow
            MyStringBuilder.Length = 0
            Dim MyCoder As New System.Text.UTF8Encoding(False)
            writer = New StreamWriter(FileName, False, MyCoder)
            cnt = MyHeaderRow.Cells.Count - 1

            ' The loop starts at 1, so column 0 is never written. Cells holding Nothing are
            ' skipped rather than padded, which makes the header line shorter.
            For indexi = 1 To cnt
                If Not IsNothing(MyHeaderRow.Cells(indexi).Value) Then
                    myline = MyHeaderRow.Cells(indexi).Value.ToString
                    MyStringBuilder.Append(myline)
                End If
            Next indexi

            ' The record length comes from version text found anywhere in the joined header:
            ' "1.33" gives 700, "1.40" gives 850, and anything else 600. "1.33" is tested first.
            If InStr(MyStringBuilder.ToString, "1.33") > 0 Then
                FileContentlength = 700
            ElseIf InStr(MyStringBuilder.ToString, "1.40") > 0 Then
                FileContentlength = 850
            Else
                FileContentlength = 600
            End If

            ' The character count is passed as the byte count, so a header with multi-byte
            ' characters is cut to that many bytes: "ÄB" is 2 characters but 3 bytes, and only its
            ' first 2 bytes, "Ä", are kept.
            writer.WriteLine(ConvertUTF8String(MyStringBuilder.ToString _
             , 0, MyStringBuilder.Length))
            MyStringBuilder.Length = 0

            If RowSelection = 0 Then
                UseOnlySelected = True
            Else
                UseOnlySelected = False
            End If


            'Construct DetailFile
            cnt = DetailGrid.Rows(0).Cells.Count - 1

            ' The columns are joined back to back and without separators. Only columns 47 to 56
            ' of a 600-character 1.3 file, which its window hides for the version, stay out of the
            ' record. The column count comes from row 0, so at least one detail row is needed.
            For Each MyRow In DetailGrid.Rows
                ' With combo index 0 (show all) every row is written; otherwise only rows that are
                ' currently visible.
                If UseOnlySelected Or MyRow.Visible Then
                    For indexi = 1 To cnt
                        If DetailGrid.Columns(indexi).Visible Or frm.Name <> "f_TamaShow13" Or FileContentlength <> 600 Or indexi < 47 Or indexi > 56 Then
                            ' A cell holding Nothing makes ToString throw, which aborts the whole
                            ' export with False.
                            MyStringBuilder.Append(MyRow.Cells(indexi).Value.ToString)
                        End If
                    Next indexi

                    ' Setting Length pads a short record with U+0000 characters or cuts a long
                    ' one: a 590-character row in a 600 file gets 10 such characters appended.
                    MyStringBuilder.Length = FileContentlength

                    'Make sure decimals are handled correctly as Strings, no - correction!!
                    writer.WriteLine(ConvertUTF8String(MyStringBuilder.ToString _
                     , 0, MyStringBuilder.Length))

                    counti += 1
                    MyStringBuilder.Length = 0

                End If
            Next

            'Construct File Postamble
            If MyHeaderRow.Cells(5).Value.ToString.Contains("V01.3") Then
                ' If header cell 5 contains "V01.3", the trailer is "T" plus the count padded to
                ' five digits. Otherwise header cell 2 is inserted between them. PadLeft never
                ' cuts, so a count above 99999 gives a longer trailer.
                writer.WriteLine("T" & counti.ToString.PadLeft(5, "0"c))
            Else
                writer.WriteLine("T" & MyHeaderRow.Cells(2).Value.ToString & _
                 counti.ToString.PadLeft(5, "0"c))
            End If

            ' Flush and Close make the file complete before True is returned; the catch closes a
            ' half-written file.
            writer.Flush()
            writer.Close()


            Return True

        Catch ex As Exception
            ErrMsg(ex.Message, "CF_TAMARA")
            If Not IsNothing(writer) Then writer.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes an XML spreadsheet workbook (under an .xls name) with one worksheet: the header
    ''' grid's column names and row 0, an empty row, the visible detail column names, then each
    ''' visible detail row with its visible cells. Every value is typed as String. Cell styles
    ''' follow the cell's background colour, so marks made in the grid show in the sheet.
    ''' </summary>
    Public Function CF_XML(ByVal frm As Form, ByVal FileName As String) As Boolean

        Dim InterColor As Drawing.Color
        Dim BackColorString As String
        Dim BackColorStringHI, BackColorStringMiddle, BackColorStringCoral As String
        Dim DetailGrid, HeaderGrid As DataGridView
        DetailGrid = RealDataGrid(frm, "lstDetail")

        HeaderGrid = CType(frm.Controls("lstHeader"), DataGridView)

        'EXCEL
        '------
        'Generic XML Exceldeclarations for the EXCEL Export
        '---------------------------------------------------

        'Headerline Color of the dashboard
        InterColor = HeaderGrid.ColumnHeadersDefaultCellStyle.BackColor

        ' X2 gives two hex digits per channel, so the header style keeps the grid's caption colour
        ' exactly: red 0, green 128, blue 255 gives "#0080FF".
        BackColorString = "#" & InterColor.R.ToString("X2") & InterColor.G.ToString("X2") & InterColor.B.ToString("X2")
        ' Hex drops leading zeros, which is harmless here because every channel used is 16 or
        ' more: Orange gives "#FFA500" with blue written as a fixed "00", PowderBlue gives
        ' "#B0E0E6", and Coral gives "#FF7F50".
        BackColorStringHI = "#" & Hex(Drawing.Color.Orange.R) & Hex(Drawing.Color.Orange.G) & "00"
        BackColorStringMiddle = "#" & Hex(Drawing.Color.PowderBlue.R) & Hex(Drawing.Color.PowderBlue.G) & _
            Hex(Drawing.Color.PowderBlue.B)
        BackColorStringCoral = "#" & Hex(Drawing.Color.Coral.R) & Hex(Drawing.Color.Coral.G) & _
            Hex(Drawing.Color.Coral.B)


        Dim wriXML As StreamWriter
        ' Encoding.UTF8 writes a byte order mark ahead of the XML declaration.
        wriXML = New StreamWriter(FileName, False, Encoding.UTF8)

        With wriXML
            .WriteLine("<?xml version=""1.0""?>")
            .WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet""")
            .WriteLine("  xmlns:o=""urn:schemas-microsoft-com:office:office""")
            .WriteLine("  xmlns:x= ""urn:schemas-microsoft-com:office:excel""")
            .WriteLine("  xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet""")
            .WriteLine("  xmlns:html=""http://www.w3.org/TR/REC-html40"">")
            .WriteLine("    <Styles>")
            .WriteLine("      <Style ss:ID=""Default"" ss:Name=""Normal"">")
            .WriteLine("        <Alignment ss:Vertical=""Bottom""/>")
            .WriteLine("        <Borders/>")
            .WriteLine("        <Font/>")
            .WriteLine("        <Interior/>")
            .WriteLine("        <NumberFormat/>")
            .WriteLine("        <Protection/>")
            .WriteLine("      </Style>")
            .WriteLine("      <Style ss:ID=""s1"">")
            .WriteLine("        <Font x:Family=""Swiss"" ss:Bold=""1""/>")
            .WriteLine("        <Interior ss:Color=""" & BackColorString & """ ss:Pattern=""Solid""/>")
            .WriteLine("      </Style>")
            .WriteLine("      <Style ss:ID=""Orange"">")
            .WriteLine("        <Font x:Family=""Swiss"" ss:Bold=""1""/>")
            .WriteLine("        <Interior ss:Color=""" & BackColorStringHI & """ ss:Pattern=""Solid""/>")
            .WriteLine("      </Style>")
            .WriteLine("      <Style ss:ID=""PowderBlue"">")
            .WriteLine("        <Font x:Family=""Swiss"" ss:Bold=""1""/>")
            .WriteLine("        <Interior ss:Color=""" & BackColorStringMiddle & """ ss:Pattern=""Solid""/>")
            .WriteLine("      </Style>")
            .WriteLine("      <Style ss:ID=""Coral"">")
            .WriteLine("        <Font x:Family=""Swiss"" ss:Bold=""1""/>")
            .WriteLine("        <Interior ss:Color=""" & BackColorStringCoral & """ ss:Pattern=""Solid""/>")
            .WriteLine("      </Style>")
            .WriteLine("      <Style ss:ID=""s2"" ss:Name=""Dezimal"">")
            .WriteLine("        <NumberFormat")
            .WriteLine("          ss:Format=""_-* #,##0.00\ _€_-;\-* #,##0.00\ _€_-;_-* &quot;-&quot;??\ _€_-;_-@_-""/>")
            .WriteLine("      </Style>")
            .WriteLine("      <Style ss:ID=""s3"">")
            .WriteLine("        <NumberFormat ss:Format=""Short Date""/>")
            .WriteLine("      </Style>")
            .WriteLine("    </Styles>")
            .WriteLine("    <Worksheet ss:Name=""TAMARA Excel Sheet"">")
            .WriteLine("        <Table ss:DefaultColumnWidth=""60"">")
        End With

        Try
            '------    Header Lines ---------
            'Header Column Caption
            wriXML.WriteLine("<Row>")


            ' Captions here use column Name, while the CSV and HTML exports use HeaderText.
            For Each MyCol In HeaderGrid.Columns
                wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "s1" & Chr(34) & ">")
                wriXML.WriteLine(String.Format("<Data ss:Type=""String"">{0}</Data>", MyCol.Name))
                wriXML.WriteLine("</Cell>")
            Next
            wriXML.WriteLine("</Row>")

            'Header Row 1 only

            wriXML.WriteLine("<Row>")
            For Each MyCell In HeaderGrid.Rows(0).Cells
                wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "Default" & Chr(34) & ">")
                ' SecurityElement.Escape turns the characters <, >, &, double quote and apostrophe
                ' into entities, so cell text cannot break the XML.
                wriXML.WriteLine(String.Format("<Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(MyCell.Value.ToString)))
                wriXML.WriteLine("</Cell>")
            Next
            wriXML.WriteLine("</Row>")

            'Empty line
            wriXML.WriteLine("<Row>")
            wriXML.WriteLine("</Row>")

            'Column Caption
            wriXML.WriteLine("<Row>")

            For Each MyCol In DetailGrid.Columns
                If MyCol.Visible Then
                    wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "s1" & Chr(34) & ">")
                    wriXML.WriteLine(String.Format("<Data ss:Type=""String"">{0}</Data>", MyCol.Name))
                    wriXML.WriteLine("</Cell>")
                End If
            Next
            wriXML.WriteLine("</Row>")

            'DetailGrid
            '-----------
            Dim FormatColor As Color
            ' Hidden rows and hidden cells are skipped, so the sheet matches what the grid shows.
            For Each MyRow In DetailGrid.Rows
                If MyRow.Visible Then
                    wriXML.WriteLine("<Row>")
                    For Each MyCell In MyRow.Cells
                        If MyCell.Visible Then
                            FormatColor = MyCell.Style.BackColor
                            ' Color equality also compares the named-colour state, so only cells
                            ' coloured with these exact named colours, as MarkOrange, SelectRow
                            ' and the search do, get a matching style. Chartreuse and LightCoral
                            ' search marks fall to Default.
                            Select Case FormatColor
                                Case Drawing.Color.Empty
                                    wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "Default" & Chr(34) & ">")
                                Case Drawing.Color.Coral
                                    wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "Coral" & Chr(34) & ">")
                                Case Drawing.Color.Orange
                                    wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "Orange" & Chr(34) & ">")
                                Case Drawing.Color.PowderBlue
                                    wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "PowderBlue" & Chr(34) & ">")
                                Case Else
                                    wriXML.WriteLine("<Cell ss:StyleID=" & Chr(34) & "Default" & Chr(34) & ">")
                            End Select
                            wriXML.WriteLine(String.Format("<Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(MyCell.Value.ToString)))
                            wriXML.WriteLine("</Cell>")
                        End If
                    Next
                    wriXML.WriteLine("</Row>")
                End If
            Next

        Catch ex As Exception
            ' On failure the closing Table, Worksheet and Workbook tags are not written, so the
            ' file left behind is not a complete workbook.
            ErrMsg(ex.Message, "CF_XML")
            wriXML.Flush()
            wriXML.Close()
            Return False
        End Try

        'Final Line
        '-----------
        With wriXML
            .WriteLine("        </Table>")
            .WriteLine("    </Worksheet>")
            .WriteLine("</Workbook>")
            .Flush()
            .Close()
        End With

        Return True

    End Function

    ''' <summary>
    ''' Checks and completes the header before saving. A zero or non-numeric processing date, for
    ''' which Val gives 0, is replaced by today as yyyyMMdd. Country "XX" stops with False. A
    ''' numeric partner ID is asked for again until it is valid; an empty answer, which is also what
    ''' a cancelled prompt gives, returns False.
    ''' </summary>
    Public Function CheckHeader(ByVal frm As Form) As Boolean

        Dim MyRow As DataGridViewRow
        Dim HeaderGrid As DataGridView
        Dim HCountry, HDate, HPartnerID As String

        HeaderGrid = CType(frm.Controls("lstHeader"), DataGridView)
        MyRow = HeaderGrid.Rows(0)
        HPartnerID = MyRow.Cells("PARTNER_ID").Value.ToString
        HDate = MyRow.Cells("PROCESSING_DATE").Value.ToString
        HCountry = MyRow.Cells("COUNTRY_CODE").Value.ToString.Trim

        ' Val reads only the leading number, so "abc" and "00000000" both count as missing.
        If Val(HDate) = 0 Then
            HDate = Now.Date.ToString("yyyyMMdd")
        End If

        If HCountry = "XX" Then
            MsgBox("Country ID missing")
            Return False
        End If

        ' A non-numeric or blank partner ID skips the prompt entirely, and then the date is not
        ' written back either.
        If IsNumeric(HPartnerID) Then
            ' And binds tighter than Or, so the loop ends when the ID is positive with exactly 12
            ' characters, or when it is empty: "000000000123" is accepted, while "123" prompts
            ' again.
            While Not (Val(HPartnerID) > 0 And HPartnerID.Length = 12 Or HPartnerID = "")
                HPartnerID = InputBox("Partner ID:", "Partner-ID", HPartnerID)
                If HPartnerID.Length > 12 Then
                    HPartnerID = HPartnerID.Substring(0, 12)
                End If
            End While
            ' Both values are written back into the grid only when a valid ID was given.
            If HPartnerID <> "" Then
                MyRow.Cells("PARTNER_ID").Value = HPartnerID
                MyRow.Cells("PROCESSING_DATE").Value = HDate
            Else
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Writes each row as one line of the visible columns' values joined by Separator, through
    ''' sWriter, which the caller must have opened. WriteAll includes hidden rows. A cell holding
    ''' Nothing is set to "" in the grid itself before it is written.
    ''' </summary>
    Private Function DGVLine(ByVal RowList As DataGridViewRowCollection _
                             , ByVal WriteAll As Boolean _
                             , ByVal Separator As Char) As Boolean

        'Writes the rows of a dgv line by line
        '--------------------------------------

        Try
            For Each MyRow In RowList
                If WriteAll Or MyRow.Visible Then
                    For Each MyCell In MyRow.Cells
                        If MyCell.Value Is Nothing Then MyCell.Value = ""
                        ' Hidden columns are skipped, and a cell holding Nothing has already been
                        ' set to "" so ToString cannot fail.
                        If MyCell.OwningColumn.Visible Then MyStringBuilder.Append(MyCell.Value.ToString & Separator)
                    Next
                    'Remove last ";"
                    MyStringBuilder.Remove(MyStringBuilder.Length - 1, 1)
                    ' A row with no visible cells makes the trailing-separator removal throw, and
                    ' DGVLine then returns False.
                    sWriter.WriteLine(MyStringBuilder.ToString)
                    MyStringBuilder.Length = 0
                End If
            Next
            ' The buffer is left empty for the next user.
            MyStringBuilder.Length = 0
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Commits any cell edit in progress in the detail, header and, for f_TamaShow14,
    ''' service-description grids, so the grid values include the latest typing before they are
    ''' read.
    ''' </summary>
    Public Function EndAllEdit(ByVal frm As Form) As Boolean


        ' Moving focus to the detail grid first ends editing in whichever grid held it.
        RealDataGrid(frm, "lstDetail").Select()
        Try
            ' Only f_TamaShow14 windows have a service-description grid that needs this.
            If frm.Name = "f_TamaShow14" Then
                RealDataGrid(frm, "lstServiceDescription").EndEdit()
            End If
            RealDataGrid(frm, "lstDetail").EndEdit()
            RealDataGrid(frm, "lstHeader").EndEdit()
            Return True
        Catch ex As Exception
            ErrMsg(ex.Message, "End All Edit")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Chooses the file name suggestion, dialog filter and writer from FileType: "Tamara" goes to
    ''' CF_TAMARA, "CSV(,)" and "CSV(;)" to CF_CSV with that separator, and "XLS" to CF_XML. A
    ''' cancelled dialog returns False without a message. Otherwise the chosen folder is remembered
    ''' and a success or failure message follows the writer's result.
    ''' </summary>
    Public Function SaveFile(ByVal frm As Form, ByVal FileType As String) As Boolean

        Dim myFileName As String = ""
        Dim Filepath As String
        Dim Filename As String
        Dim Filter As String = ""
        Dim SaveFileSucces As Boolean = False
        Dim SaveFileSuccesString As String
        Dim filearray() As String

        Select Case FileType

            Case "Tamara"
                ' create file name in Tamara format
                '-----------------------------------

                myFileName = ValidTamaraFileName(CType(frm.Controls("lstHeader"), DataGridView).Rows(0))
                'The Filedialog SaveFileMode does not take into account a FileMask definition in the form of "BSP_RECORD_.*"
                'It works when the * is substituted by Microsoft Text Format "d-m-y-t-s.TXT"

                Select Case myFileName.Substring(0, 2)
                    ' The first two letters of the name built by ValidTamaraFileName pick the
                    ' filter: "MA", "BS" or "EN". The fallback name "XXXXXXXXXX" matches none of
                    ' them, so the dialog gets an empty filter.
                    Case "MA"
                        Filter = "Merchant|MA_RECORD.*"
                    Case "BS"
                        Filter = "BSP|BSP_RECORD.*"
                    Case "EN"
                        Filter = "Enrichment|EN_RECORD.*"
                End Select

                'Save File dialogue box
                '------------------------
                myFileName = SaveFile_Dlg(myFileName, Filter)


                ' An empty name means the dialog was cancelled.
                If Not myFileName = "" Then
                    SaveFileSucces = CF_TAMARA(frm, myFileName)
                Else
                    Return False
                End If

            Case "CSV(,)"

                myFileName = "Comma Separated Values"
                Filter = FileType & "|*.csv"

                'Save File dialogue box
                '------------------------
                myFileName = SaveFile_Dlg(myFileName, Filter)


                If Not myFileName = "" Then
                    SaveFileSucces = CF_CSV(frm, myFileName, ","c)
                Else
                    Return False
                End If


            Case "CSV(;)"
                myFileName = "Semicolon Separated Values"
                Filter = FileType & "|*.csv"
                'Save File dialogue box
                '------------------------
                myFileName = SaveFile_Dlg(myFileName, Filter)


                If Not myFileName = "" Then
                    SaveFileSucces = CF_CSV(frm, myFileName, ";"c)
                Else
                    Return False
                End If


            Case "XLS"


                'Work out filename and path suggestion
                '-------------------------------------

                myFileName = "ExcelFile"
                Filter = "Excel|*.xls"

                'Save File dialogue box
                '------------------------
                myFileName = SaveFile_Dlg(myFileName, Filter)


                If Not myFileName = "" Then
                    SaveFileSucces = CF_XML(frm, myFileName)
                Else
                    Return False
                End If

        End Select

        'Save Path as newly set path
        '------------------------------
        filearray = Split(myFileName, MySep)

        ' The folder is everything before the last separator, the separator included, and becomes
        ' the start folder of the next dialog: "D:\Out\a.csv" stores "D:\Out\".
        Filename = filearray(filearray.Length - 1)

        Filepath = myFileName.Substring(0, myFileName.Length - Filename.Length)
        ' The folder is stored even when the write failed, so the next dialog starts there.
        My.Settings.PathWrite = Filepath

        'Give message at end

        If SaveFileSucces Then
            ' The resource formats take the file name as {0} and the folder as {1}.
            SaveFileSuccesString = String.Format(My.Resources.MsgFileCreationSuccess, Filename, Filepath)
            MsgBox(SaveFileSuccesString, MsgBoxStyle.Information)
        Else
            SaveFileSuccesString = String.Format(My.Resources.MsgFileCreationFailure, Filename, Filepath)
            MsgBox(SaveFileSuccesString, MsgBoxStyle.Exclamation)
        End If
        Return SaveFileSucces

    End Function

    ''' <summary>
    ''' Returns the path the user chose, or "" when the dialog is cancelled. The dialog starts in
    ''' the folder stored by SaveFile and SpecialSearch, and AddExtension lets it append the
    ''' filter's extension when the user typed none.
    ''' </summary>
    Private Function SaveFile_Dlg(ByVal FileName As String, ByVal Filter As String) As String

        Dim SFD As New SaveFileDialog
        With SFD
            .FileName = FileName
            .SupportMultiDottedExtensions = True
            .InitialDirectory = My.Settings.PathWrite
            .Filter = Filter
            .FilterIndex = 0
            .AddExtension = True
            If .ShowDialog = DialogResult.OK Then
                SaveFile_Dlg = SFD.FileName
            Else
                SaveFile_Dlg = ""
            End If
        End With
        Return SaveFile_Dlg

    End Function

#End Region


    ''' <summary>
    ''' Clears colour marks in each row from the first cell whose background equals MyColor to the
    ''' end of that row, resetting background and foreground to Empty. Cells before the first match
    ''' keep their colours. With row colours Chartreuse, none, LightCoral, clearing Chartreuse
    ''' resets all three, while clearing LightCoral resets only the third. It has no Return, so it
    ''' yields False.
    ''' </summary>
    Public Function ClearSelection(ByVal dgv As DataGridView _
                                   , ByRef MyColor As System.Drawing.Color) As Boolean

        Try

            For Each MyRow In dgv.Rows
                ' Declared inside the row loop, so the flag starts False again for every row.
                Dim BackgroundHasBeenSet As Boolean = False
                For Each MyCell In MyRow.Cells
                    If MyCell.Style.BackColor = MyColor Or BackgroundHasBeenSet Then
                        BackgroundHasBeenSet = True
                        MyCell.Style.BackColor = Drawing.Color.Empty
                        MyCell.Style.ForeColor = Drawing.Color.Empty
                    End If
                Next
            Next
            ' Forces a repaint so the reset colours appear at once.
            dgv.Invalidate() ' Mono repaints no cell whose style changed.

        Catch ex As Exception
            ErrMsg(ex.Message, "ClearSelection")
        End Try

    End Function

    ''' <summary>
    ''' Removes search and selection colours from every child of f_Main, showing a wait cursor
    ''' meanwhile. The cursor is restored after the Try, so an error does not leave it waiting.
    ''' </summary>
    Public Function ClearSelections(ByVal MyColor As System.Drawing.Color) As Boolean

        Dim ListMDI As Form = Application.OpenForms("f_Main")
        ListMDI.Cursor = Cursors.WaitCursor

        Dim MdiKid As Form

        Try

            For Each MdiKid In Application.OpenForms("f_Main").MdiChildren
                'Reset TAM list
                '----------------
                If MdiKid.Name = "f_FilesList" Then
                    ' The file list only carries Chartreuse marks, which SearchForString sets on
                    ' cell 0 of a row with matches.
                    ClearSelection(RealDataGrid(MdiKid, "dgvLogicalFiles") _
                                       , Drawing.Color.Chartreuse)
                Else
                    ' Because SearchInGridView colours cell 0 Chartreuse, this first pass resets
                    ' the whole row of every match, including Orange and PowderBlue marks in those
                    ' rows.
                    ClearSelection(RealDataGrid(MdiKid, "lstDetail") _
                                       , Drawing.Color.Chartreuse)

                    ' The second pass removes LightCoral found-cell marks in rows whose cell 0 was
                    ' not Chartreuse.
                    ClearSelection(RealDataGrid(MdiKid, "lstDetail") _
                                       , Drawing.Color.LightCoral)
                End If
            Next

        Catch ex As Exception
            ErrMsg(ex.Message, "ClearSelection-S")
        End Try

        ListMDI.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Jumps to the first row whose cell 0 holds the number in SearchString. All rows are made
    ''' visible first so a filtered-out row can still be found. Non-numeric input or no match shows
    ''' a message and returns False.
    ''' </summary>
    Public Function GoToRow(ByRef dgv As DataGridView, ByVal SearchString As String) As Boolean
        'used to go to transaction count number

        Dim FoundCase As Boolean

        If IsNumeric(SearchString) Then

            'Clear all filters
            '------------------
            dgv.ClearSelection()

            Dim MyRow As DataGridViewRow

            'Make all rows visible
            '----------------------
            For Each MyRow In dgv.Rows
                MyRow.Visible = True
            Next

            For Each MyRow In dgv.Rows
                ' Equals on the boxed cell value needs an Integer of the same value: a String "5"
                ' or a Long 5 in cell 0 does not match CInt("5"). CInt rounds, so "12.7" looks for
                ' 13.
                If MyRow.Cells(0).Value.Equals(CInt(SearchString)) Then
                    'Select Searched Row
                    '--------------------
                    MyRow.Selected = True

                    'Sort or jump to row
                    '--------------------
                    dgv.FirstDisplayedCell = MyRow.Cells(0)

                    'Finally we have to found it, return TRUE
                    '-----------------------------------------
                    FoundCase = True
                    Exit For
                End If
            Next

            'Not found
            '----------
            If Not FoundCase Then
                MsgBox(My.Resources.MsgNotFound, MsgBoxStyle.Exclamation, My.Resources.MsgNameInformation)
            End If
        Else
            MsgBox(My.Resources.MsgNotNumeric, MsgBoxStyle.Exclamation, My.Resources.MsgNameInformation)
        End If

        Return FoundCase

    End Function


    ''' <summary>
    ''' Shows the detail columns that hold data and hides the rest. Every hidden column is first
    ''' made visible, then each column stays visible only if some row has a character other than '0'
    ''' or space in it. For an f_TamaShow13 window whose header cell 5 is not "V01.33", columns 47
    ''' to 56 are left out of both passes, the same range CF_TAMARA drops from 600-character
    ''' records. It has no Return, so it yields False.
    ''' </summary>
    Public Function HideUnHide(ByVal frm As Form) As Boolean

        Dim DetailGrid As DataGridView
        DetailGrid = RealDataGrid(frm, "lstDetail")

        Dim StrBuilder As New Text.StringBuilder
        Dim MyRow As DataGridViewRow
        Dim Empty As Boolean = True
        Dim OpeningCounter As Boolean = False
        Dim V13FilterAllOut As Boolean = False
        Dim HeaderGrid As DataGridView
        Dim VersionNumber As String

        If DetailGrid.FindForm.Name = "f_TamaShow13" Then
            HeaderGrid = CType(DetailGrid.FindForm.Controls("lstHeader"), DataGridView)
            VersionNumber = CStr(HeaderGrid.Rows(0).Cells(5).Value)
            ' Only the exact text "V01.33" switches the range exclusion off; windows of other
            ' types never set it.
            If VersionNumber = "V01.33" Then V13FilterAllOut = False Else V13FilterAllOut = True
        End If

        With DetailGrid

            'Hide or unhide all values or those not needed
            '----------------------------------------------
            For Each MyCol As DataGridViewColumn In DetailGrid.Columns
                If Not MyCol.Visible Then
                    If Not V13FilterAllOut Or (MyCol.Index < 47 Or MyCol.Index > 56) Then
                        MyCol.Visible = True
                    End If
                End If
            Next

            If OpeningCounter Then

                For Each MyCol As DataGridViewColumn In DetailGrid.Columns
                    If Not V13FilterAllOut Or (MyCol.Index < 47 Or MyCol.Index > 56) Then MyCol.Visible = True
                Next

            Else

                ' Columns 47 to 56 keep their current visibility whenever the exclusion is on.
                For Each MyCol As DataGridViewColumn In DetailGrid.Columns
                    If Not V13FilterAllOut Or (MyCol.Index < 47 Or MyCol.Index > 56) Then
                        'Test if one data exists - then show
                        For Each MyRow In DetailGrid.Rows
                            ' Zeros and spaces are stripped after each append, so a column of
                            ' "000" and "  0" values stays hidden, while "0A0" leaves "A" and
                            ' "00.00" leaves ".", which keeps the column visible.
                            StrBuilder.Append(MyRow.Cells(MyCol.Index).Value.ToString)
                            StrBuilder.Replace("0", "")
                            StrBuilder.Replace(" ", "")
                            If StrBuilder.Length > 0 Then
                                Empty = False
                                Exit For
                            End If
                        Next

                        ' Empty and the buffer are reset after each column so the next column is
                        ' judged on its own.
                        MyCol.Visible = Not Empty

                        Empty = True
                        StrBuilder.Length = 0

                    End If

                Next
            End If

        End With

    End Function


#End Region

#Region " View - Code "

#Region " Color / Selection "
    ''' <summary>
    ''' Toggles an orange mark on one cell, but only while the colour button shows the orange image.
    ''' An empty background becomes Orange, and any other colour, including PowderBlue or a search
    ''' mark, is cleared to Empty instead of being replaced.
    ''' </summary>
    Public Function MarkOrange(ByRef MyCell As DataGridViewCell) As Boolean

        Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")
        Dim MyBtnColor As ToolStripSplitButton = CType(MyToolStrip.Items("tsbtnColor"), ToolStripSplitButton)
        Dim ImgOrange As Image = MyBtnColor.DropDownItems("tsOrange").Image

        Try

            ' Image does not override Equals, so this compares references; it matches because
            ' ColorSelection puts the dropdown item's own Image object on the button.
            If MyBtnColor.Image.Equals(ImgOrange) Then
                With MyCell
                    ' Style returns the cell's own style object, so changing MyStyle changes the
                    ' cell.
                    Dim MyStyle As DataGridViewCellStyle = .Style
                    If MyStyle.BackColor = Drawing.Color.Empty Then
                        MyStyle.BackColor = Drawing.Color.Orange
                    Else
                        MyStyle.BackColor = Drawing.Color.Empty
                    End If
                    MyStyle = Nothing
                    ' Deselecting lets the new background show instead of the selection highlight.
                    .Selected = False
                End With
            End If

            ' MyCell is ByRef, so this also sets the caller's variable to Nothing.
            MyCell = Nothing

            Return True

        Catch ex As Exception
            ErrMsg(ex.Message, "MarkOrange")
            Return False

        End Try

    End Function
#End Region

#Region " Search "

    ''' <summary>
    ''' Makes every row visible, then counts the rows whose visible cell texts, joined and
    ''' uppercased, contain SearchString. SearchString must already be uppercase, as SearchForString
    ''' supplies it. A matching row gets cell 0 coloured Chartreuse and each visible cell that
    ''' contains the string by itself coloured LightCoral. Earlier marks are not removed here;
    ''' ClearSelections does that.
    ''' </summary>
    Public Function SearchInGridView(ByRef dgv As DataGridView _
                                     , ByVal SearchString As String) As Integer

        'This routine shows only visible cells
        '--------------------------------------
        Dim FoundCase As Integer = 0

        'First show all rows and clear selections
        '-----------------------------------------
        For Each MyRow In dgv.Rows
            MyRow.Visible = True
        Next

        For Each MyRow In dgv.Rows
            For Each MyCell In MyRow.Cells
                If MyCell.Visible = True Then
                    If Not IsNothing(MyCell.Value) Then
                        ' Cell texts are joined without a gap, so a match can span two cells: with
                        ' cells "AB" and "CD", the string "BC" counts the row and colours cell 0,
                        ' but no single cell turns LightCoral.
                        MyStringBuilder.Append(MyCell.Value.ToString)
                    End If
                End If

            Next


            ' Only the row text is uppercased, which is why the caller passes an uppercase search
            ' string.
            If MyStringBuilder.ToString.ToUpper.Contains(SearchString) Then

                'Mark found row
                '---------------
                MyRow.Cells(0).Style.BackColor = Drawing.Color.Chartreuse

                'select all cells where string was found
                For Each MyCell In MyRow.Cells
                    If MyCell.Visible = True Then
                        If Not IsNothing(MyCell.Value) AndAlso MyCell.Value.ToString.ToUpper.Contains(SearchString) Then
                            MyCell.Style.BackColor = Drawing.Color.LightCoral
                        End If
                    End If
                Next

                ' The count is of rows, not of cells or occurrences.
                FoundCase += 1

            End If

            ' Emptied after every row, so the buffer is left empty when the search ends.
            MyStringBuilder.Remove(0, MyStringBuilder.Length)

        Next

        Return FoundCase

    End Function

#End Region

#Region " Select / Mark "

    ''' <summary>
    ''' Handles a click at MyRow, MyCol: a click in column 0 toggles the row mark through SelectRow,
    ''' and any other column toggles an orange cell mark through MarkOrange. Header clicks arrive
    ''' with index -1 and change nothing. Layout is suspended around the change.
    ''' </summary>
    Public Sub SelectOrMark(ByVal Mydgv As DataGridView _
                            , ByVal MyRow As Integer _
                            , ByVal MyCol As Integer _
                            , ByVal MyStatusLabel As ToolStripStatusLabel)


        'Delivers nothing - concentrates on selection activities

        Mydgv.SuspendLayout()
        ' A click into another record window comes before f_Main follows it when idle.
        CType(Mydgv.FindForm.MdiParent, f_Main).FollowActiveChild(Mydgv, EventArgs.Empty)

        ' Header row and row-header clicks are -1 and are ignored.
        If MyRow > -1 And MyCol > -1 Then
            Dim MyCell As DataGridViewCell = Mydgv.Rows(MyRow).Cells(MyCol)
            Try

                ' Marking a row colours only its cell 0, which is what ToggleSelection's option 1
                ' tests.
                If MyCol = 0 Then
                    'select or deselect row

                    SelectRow(MyCell)
                Else
                    'mark or unmark cell

                    MarkOrange(MyCell)

                End If
            Catch ex As Exception
                ErrMsg(ex.Message, "SelectOrMark")
            End Try
        End If

        Mydgv.ResumeLayout()
        Mydgv.Invalidate() ' Mono does not repaint a cell after its style changes.
    End Sub

    ''' <summary>
    ''' Toggles PowderBlue on the given cell whatever colour the toolbar shows. A cell already
    ''' carrying another colour, such as a Chartreuse search mark, is cleared on the first call and
    ''' turns PowderBlue on the second.
    ''' </summary>
    Public Function SelectRow(ByVal MyCell As DataGridViewCell) As Boolean

        Try
            Dim MyStyle As DataGridViewCellStyle = MyCell.Style
            If MyStyle.BackColor = Drawing.Color.Empty Then
                MyStyle.BackColor = Drawing.Color.PowderBlue
            Else
                MyStyle.BackColor = Drawing.Color.Empty
            End If
            MyStyle = Nothing
            MyCell.Selected = False

            Return True
        Catch ex As Exception
            ErrMsg(ex.Message, "SelectRow")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Filters the rows of the file list, or of a record window's detail grid. Option 0 shows every
    ''' row, option 1 shows only rows whose cell 0 background equals MyColor, and option 2 hides
    ''' every row. The visible and hidden counts go to the main status label. A Nothing form returns
    ''' False at once.
    ''' </summary>
    Public Function ToggleSelection(ByVal MyForm As Form _
                                    , ByVal MyColor As Drawing.Color _
                                    , ByVal MyOption As Integer) As Boolean

        If MyForm Is Nothing Then
            Exit Function
        End If
        Try
            Dim dgv As DataGridView
            ' The file list keeps its rows in dgvLogicalFiles; every other window is treated as a
            ' record window with lstDetail.
            Select Case MyForm.Name
                Case "f_FilesList"
                    dgv = RealDataGrid(MyForm, "dgvLogicalFiles")
                Case Else
                    dgv = RealDataGrid(MyForm, "lstDetail")
            End Select

            Dim VisibleCounter, InvisibleCounter As Integer

            VisibleCounter = 0
            InvisibleCounter = 0

            Try
                'option 0 is normal display

                Select Case MyOption

                    Case 0  'Show all rows

                        For Each MyRow In dgv.Rows
                            'Configure visible rows

                            MyRow.Visible = True
                            VisibleCounter = VisibleCounter + 1

                        Next

                    Case 1 'show only selected rows

                        For Each MyRow In dgv.Rows
                            ' Only cell 0 is tested, which is the cell that SelectRow and the
                            ' search colour.
                            If MyRow.Cells(0).Style.BackColor = MyColor Then
                                MyRow.Visible = True
                                VisibleCounter = VisibleCounter + 1

                            Else
                                MyRow.Visible = False
                                InvisibleCounter = InvisibleCounter + 1
                            End If

                        Next

                    Case 2 'Hide all rows


                        For Each MyRow In dgv.Rows
                            MyRow.Visible = False
                            InvisibleCounter += 1
                        Next

                End Select

            Catch ex As Exception
                ErrMsg(ex.Message, "Show Toggle")
            End Try


            ' The status text is written even after an error in the loop above, so it then shows
            ' the counts reached before the error. Any option other than 0, 1 or 2 changes nothing
            ' and reports 0 and 0.
            StatusLabelMain.Text = String.Format(My.Resources.StatusVisibleInvisible _
             , VisibleCounter, InvisibleCounter)
            Return True

        Catch ex As Exception
            ErrMsg(ex.Message, "Toggle Selection")
            Return False
        End Try
    End Function

#End Region

#Region " Special Methods "

    ''' <summary>
    ''' Runs ValidateOneCell on every cell of every row as a detail-grid cell, with a wait cursor,
    ''' then shows a closing message. Invalid numeric and date cells end up red; the per-cell
    ''' results are not collected. Every cell must be a DataGridViewTextBoxCell, otherwise the cast
    ''' throws and False is returned.
    ''' </summary>
    Public Function ValidateAllCells(ByVal dgv As DataGridView, ByVal FormName As String) As Boolean

        'This is a bit special - the cursor is set to wait in this subroutine only.
        '------------------------------------------------------------------------


        dgv.FindForm.Cursor = Cursors.WaitCursor

        Try

            For Each MyRow In dgv.Rows
                For Each MyCell In MyRow.Cells
                    ' ValidateOneCell picks the type code from the active window, so dgv must
                    ' belong to that window.
                    ValidateOneCell(CType(MyCell, DataGridViewTextBoxCell), FormName, "lstDetail")
                Next
            Next

            MsgBox(My.Resources.StatusIdle, MsgBoxStyle.Information)

        Catch ex As Exception
            ErrMsg(ex.Message, "ValidateAllCells")
            Return False
        End Try

        dgv.FindForm.Cursor = Cursors.Default

        Return True

    End Function

    ''' <summary>
    ''' Pads every header cell with trailing spaces to its MaxInputLength, so fixed-width output
    ''' keeps each field's full width: "AB" with a maximum of 5 becomes "AB" followed by three
    ''' spaces. Values already that long are left uncut. It has no Return, so it yields False.
    ''' </summary>
    Public Function ValidateHeader(ByVal MyHeader As DataGridView) As Boolean

        'Required to extend text entered by data - trailing spaces have to be there
        '--------------------------------------------------------------------------

        Try
            For Each MyRow As DataGridViewRow In MyHeader.Rows
                Dim HeaderCell As DataGridViewCell
                For Each HeaderCell In MyRow.Cells
                    ' A Nothing value becomes a single space first, then padding gives it the full
                    ' width.
                    If IsNothing(HeaderCell.Value) Then HeaderCell.Value = " "
                    HeaderCell.Value = HeaderCell.Value.ToString. _
                     PadRight(CType(HeaderCell, DataGridViewTextBoxCell).MaxInputLength)
                Next
            Next

        Catch ex As Exception
            MsgBox("Validate Header")
        End Try

    End Function

    ''' <summary>
    ''' Looks up the cell's type code and hands the check to ValidationOnly, with the cell's
    ''' MaxInputLength as the field width. Detail-grid cells take their code from the column tables,
    ''' and cells of any other grid are treated as text.
    ''' </summary>
    Public Function ValidateOneCell(ByRef TextCell As DataGridViewTextBoxCell, _
                                    ByVal FormName As String, _
                                    ByVal GridName As String) As Boolean

        'VERY SPECIAL - the actual performing of the cell validation is done by ValidationOnly
        '--------------------------------------------------------------------------------------
        'Note: when the form closes, HEADER data will as well be validated again, 
        'which is redundant, but minor (Performance kept by using StringBuild)

        Dim MaxLength As Integer = TextCell.MaxInputLength
        Dim AlfaNum As Char

        Try

            'Get column type
            '---------------

            'It is 100% the same as ALPHANUMERIC, except that when HEADER data is handled, 
            'than { '0' and ' ' } are == '0'.

            If GridName = "lstDetail" Then
                ' AlphaOrNumeric reads the active window's type, not the cell's own window, so the
                ' cell must be in the active window.
                AlfaNum = AlphaOrNumeric(TextCell.ColumnIndex)
            Else
                ' Text is uppercased and padded, never coloured red.
                AlfaNum = "A"c
            End If

            If ValidationOnly(TextCell, AlfaNum, MaxLength) Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ErrMsg(ex.Message, "ValidateOneCell")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Normalises and checks one cell by type code. "A" is uppercased and fitted to MaxLength, "N"
    ''' must be numeric and is right-aligned with zeros, "D" must be a real yyyyMMdd date, and "X"
    ''' is accepted as it is. A failed "N" or "D" check colours the cell red and returns False. A
    ''' passed one restores the row's standard colour, or keeps a mark colour the cell already had.
    ''' </summary>
    Public Function ValidationOnly(ByRef TextCell As DataGridViewTextBoxCell _
                                           , ByVal AlfaNum As Char _
                                           , ByVal MaxLength As Integer) As Boolean

        'Coding changed at 10 October 2005

        'Clean empty cells in numerical columns and mark error columns as we don't
        'accept none-numeric columns in cells defined as numeric.
        '-------------------------------------------------------------------------

        Dim StandardCellColor As System.Drawing.Color
        Dim MyDateValid As Boolean

        Dim CellValue As String

        Try
            ' Mono raises CellValidated before it stores the typed value (Windows after): check it once stored,
            ' unless its grid was refilled meanwhile (a left service-description grid; its Leave checks it)
            ' or it is still being edited.
            Dim EditedCell As DataGridViewTextBoxCell = TextCell
            ' True is returned at once while the cell is still being edited; the real check runs
            ' later through BeginInvoke on the grid's thread, after the edit has ended.
            If TextCell.IsInEditMode Then TextCell.DataGridView.BeginInvoke(New MethodInvoker(Sub() If EditedCell.DataGridView IsNot Nothing AndAlso Not EditedCell.IsInEditMode Then ValidationOnly(EditedCell, AlfaNum, MaxLength))) : Return True

            'Convert : NOTHING to "0000000" (Number) or spaces (Alphanumeric) in order
            'to avoid crashing of the system.
            '--------------------------------------------------------------------------
            If TextCell.Value Is Nothing Then
                ' A Nothing value becomes the Integer 0 for numeric columns and a space for the
                ' others; a date column then holds " ", which fails the numeric test and turns
                ' red.
                If AlfaNum = "N"c Then
                    TextCell.Value = 0
                Else
                    TextCell.Value = " "
                End If
            End If

            'Test for default background color in even or uneven lines
            '----------------------------------------------------------
            If TextCell.OwningRow.Index Mod 2 = 0 Then
                ' Even rows compare with the grid's default colour and odd rows with the
                ' alternating colour. A cell in that colour, or red from an earlier failure, is
                ' restored to it; any other colour, such as an Orange mark, is kept, so a
                ' corrected cell keeps its mark.
                If TextCell.Style.BackColor = TextCell.DataGridView.DefaultCellStyle.BackColor _
                 Or TextCell.Style.BackColor = Drawing.Color.Red Then
                    StandardCellColor = TextCell.DataGridView.DefaultCellStyle.BackColor
                Else
                    StandardCellColor = TextCell.Style.BackColor
                End If
            Else
                If TextCell.Style.BackColor = TextCell.DataGridView.AlternatingRowsDefaultCellStyle.BackColor _
                 Or TextCell.Style.BackColor = Drawing.Color.Red Then
                    StandardCellColor = TextCell.DataGridView.AlternatingRowsDefaultCellStyle.BackColor
                Else
                    StandardCellColor = TextCell.Style.BackColor
                End If
            End If

            ' Any code other than "A", "N", "D" or "X" returns False without changing the cell.
            Select Case AlfaNum

                '############################################################################
                Case "A"c 'Alphanumerical

                    'MAX INPUT IS ALREADY DONE, SO WE HAVE ONLY TO CHANGE THE VALUE TO UPPER
                    '------------------------------------------------------------------------
                    ' Mono: the cell keeps the default MaxInputLength (32767), so the given length is used.
                    CellValue = Convert2MaxLength(TextCell.Value.ToString.ToUpper _
                     , MaxLength, AlfaNum)
                    ' The text column is fitted to exactly MaxLength bytes: "ab" with a width of 5
                    ' becomes "AB" followed by three spaces.
                    TextCell.Value = CellValue

                    Return True

                '############################################################################
                Case "N"c

                    'TEST FOR NON NUMERIC INPUT
                    '---------------------------
                    If Not IsNumeric(TextCell.Value) Then
                        ' IsNumeric follows the usual numeric conversion rules, so a value with
                        ' letters such as "12A" is refused and marked red.
                        TextCell.Style.BackColor = Drawing.Color.Red
                        Return False
                    Else


                        'MAXINPUTLENGTH
                        TextCell.Style.BackColor = StandardCellColor

                        'MAKEING CORRECT CASE
                        '---------------------
                        TextCell.Value = Convert2MaxLength(TextCell.Value.ToString.ToUpper _
                         , MaxLength, AlfaNum)
                        Return True
                    End If

                '############################################################################
                Case "D"c

                    ' The date must be numeric before it is split into year (characters 0 to 3),
                    ' month (4 and 5) and day (6 and 7). A value shorter than 8 characters makes
                    ' Substring throw ArgumentOutOfRangeException and counts as invalid.
                    If IsNumeric(TextCell.Value) Then
                        Try
                            MyCellValue = TextCell.Value.ToString 'Needed because "String.IsNullOrEmpty(Nothing)" is true
                            MyYear = CInt(MyCellValue.Substring(0, 4))
                            MyMonth = CInt(MyCellValue.Substring(4, 2))
                            MyDay = CDbl(MyCellValue.Substring(6, 2))
                            ' The date is built by adding years, months and days to the default
                            ' date, so values out of range roll over instead of failing. Day 31 in
                            ' a 30-day month moves into the next month, and month 00 moves back
                            ' into the previous year. The comparison below then finds a different
                            ' month or year and rejects the value.
                            MyDate = MyDate.AddYears(MyYear - 1)
                            MyDate = MyDate.AddMonths(MyMonth - 1)
                            MyDate = MyDate.AddDays(MyDay - 1)
                            MyDateValid = True

                        Catch ex1 As System.ArgumentOutOfRangeException
                            'MyMonth as  00      or > 12 - or -
                            MyDateValid = False

                        Catch ex2 As System.InvalidCastException
                            ' "append" to VARIANT DBNULL Property
                            MyDateValid = False

                        Catch ex As Exception
                            ErrMsg(ex.Message, "ValidationOnly")
                        End Try

                    Else
                        MyDateValid = False
                    End If

                    'NEXT MUST BE TEST FOR "0000" then "00" then "00" - if all three then VALID
                    '--------------------------------------------------------------------------
                    If MyDate.Year.Equals(MyYear) And MyDate.Month.Equals(MyMonth) And MyDate.Day.Equals(CInt(MyDay)) Then
                        ' Reading the parts back is the real test: year, month and day must each
                        ' equal the typed values.
                        MyDateValid = True
                    Else
                        MyDateValid = False
                    End If
                    ' Resetting to the default date is needed because the next check adds to this
                    ' same field.
                    MyDate = Nothing

                    'DO SOMETHING DIFFERENT FOR VALID DATE
                    '--------------------------------------
                    If MyDateValid Then
                        ' A valid date restores the standard colour, which also clears an earlier
                        ' red.
                        TextCell.Style.BackColor = StandardCellColor
                        Return True
                    Else
                        TextCell.Style.BackColor = Drawing.Color.Red
                        Return False
                    End If

                '############################################################################
                Case "X"c
                    'Non Valided field

                    Return True

                Case Else
                    'wrong FIELD TYPE - this section can never, never be reached!!!
            End Select

        Catch ex As Exception
            ErrMsg(ex.Message, "ValidationOnly")
        End Try

    End Function

#End Region

#Region " File Format Tamara 1.4 - Tables "


    ''' <summary>
    ''' Rebuilds the current detail row's SERVICE_DESCRIPTION from the service-description grid.
    ''' Each field's FldValue is fitted to that cell's MaxInputLength, which LoadSDRow set to the
    ''' field's byte length, using FldType as the type code, and the fields are joined in row order.
    ''' Fields of width 3 "A" holding "ab" and width 4 "N" holding "7" give "ab 0007".
    ''' </summary>
    Public Function CheckLine(ByRef ListDet As DataGridView _
                              , ByRef ListSD As DataGridView) As Boolean

        Dim MyNewLine As New Text.StringBuilder("", 270)
        Dim MyFieldBuilder As New System.Text.StringBuilder("", 50)
        Dim MyRow As DataGridViewRow

        Try

            ' The old text is kept to compare with the rebuilt one.
            Dim OldLine As String = ListDet.CurrentRow.Cells("SERVICE_DESCRIPTION").Value.ToString
            For Each MyRow In ListSD.Rows
                With MyRow
                    MyFieldBuilder.Length = 0
                    Dim LineLength As Integer = CType(.Cells("FldValue") _
                                                    , DataGridViewTextBoxCell).MaxInputLength
                    Dim FieldValue As String = .Cells("FldValue").Value.ToString


                    ' CChar takes the first character of FldType as the type code for
                    ' Convert2MaxLength.
                    MyNewLine.Append(Convert2MaxLength(FieldValue, LineLength _
                                                       , CChar(.Cells("FldType").Value.ToString)))
                End With
            Next

            ' The row is written and committed only when the text really changed, so an unchanged
            ' description does not count as an edit.
            If Not OldLine.Equals(MyNewLine.ToString) Then
                With ListDet
                    .CurrentRow.Cells("SERVICE_DESCRIPTION").Value = MyNewLine.ToString
                    .EndEdit()
                End With
            End If

            Return True

        Catch ex As Exception
            ErrMsg(ex.Message, "CheckLine")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Splits the SERVICE_DESCRIPTION of detail row RowIndex into fields, one ListSD row per field.
    ''' The field layout comes from a resource table: f_TamaShow14 windows use T14SD, and other
    ''' windows use T13SD_B for file type "B" and T13SD_N otherwise. Only table lines whose first
    ''' character equals the detail row's cell 2 are used, in table order, and each field takes the
    ''' next run of bytes from the description.
    ''' </summary>
    Public Function LoadSDRow(ByVal RowIndex As Integer, _
                              ByRef ListSD As DataGridView, _
                              ByRef ListDet As DataGridView, _
                              ByVal MyColor As System.Drawing.Color, _
                              ByVal myForm As String, _
                              ByVal fileType As String) As Boolean

        'Find the correct LineID in the resource file

        Dim TextLine As String
        Dim fldLen As Integer
        Dim StartID As Integer = 0
        Dim i As Integer
        Dim SDLineIdentifier As Char
        Dim myResourceLine As IO.StringReader
        Dim SDRow As DataGridViewRow

        Try

            'Determines Resource File
            If myForm = "f_TamaShow14" Then
                myResourceLine = New System.IO.StringReader(My.Resources.T14SD)
            ElseIf fileType = "B" Then
                myResourceLine = New System.IO.StringReader(My.Resources.T13SD_B)
            Else
                myResourceLine = New System.IO.StringReader(My.Resources.T13SD_N)
            End If

            'Reset rows
            '---------
            ListSD.Rows.Clear()
            ' A detail row without a cell 2 value returns False with the field grid already
            ' cleared.
            With ListDet.Rows.Item(RowIndex)
                If Not .Cells(2).Value Is Nothing Then
                    SDLineIdentifier = CChar(.Cells(2).Value.ToString)
                    TextLine = .Cells("SERVICE_DESCRIPTION").Value.ToString
                Else
                    Return False
                End If
            End With

            ' Each table line is read once; an empty table gives Nothing here, and Substring then
            ' throws, which returns False.
            Dim MyLine As String = myResourceLine.ReadLine
            Do
                If MyLine.Substring(0, 1) = SDLineIdentifier Then
                    With ListSD

                        Dim HeaderLine() As String
                        ' Each used table line must split into at least six ";"-separated parts,
                        ' filling cells 0 to 5; cell 3 holds the field length.
                        HeaderLine = Split(MyLine, ";")

                        .Rows.Add()
                        SDRow = .Rows(.Rows.Count - 1)
                        With SDRow
                            For i = 0 To 5
                                .Cells(i).Value = HeaderLine(i)
                            Next
                            With .Cells(5)
                                ' The tooltip of cell 5 shows cell 2's text through
                                ' ShowCellToolTip, and its background takes MyColor, the column
                                ' PaintMDIGrid recolours.
                                .ToolTipText = SDRow.Cells(2).Value.ToString
                                .Style.BackColor = MyColor
                            End With

                            'Conducting FRAGMENTATION
                            '-------------------------

                            fldLen = CInt(.Cells(3).Value)

                            'Loading field value and setting its length
                            '-------------------------------------------

                            .Cells(6).Value = ConvertUTF8String(TextLine, StartID, fldLen)
                            ' Cell 6 gets exactly fldLen bytes of the description starting at
                            ' StartID, and the width is stored so CheckLine can fit the edited
                            ' value back to the same byte length.
                            CType(.Cells(6), DataGridViewTextBoxCell).MaxInputLength = fldLen

                            ' Offsets are running byte counts: lengths 3 and 5 take bytes 0 to 2
                            ' and then 3 to 7. A description shorter than the fields in bytes
                            ' makes ConvertUTF8String throw, which returns False.
                            StartID += fldLen

                        End With

                    End With
                End If

                MyLine = myResourceLine.ReadLine
            Loop Until MyLine Is Nothing

            ' Columns are sized after all fields are loaded, so the widest value of each column
            ' counts.
            ListSD.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            Return True

        Catch ex1 As System.IO.FileNotFoundException
            MsgBox(My.Resources.ResourceFileNotFound, MsgBoxStyle.Exclamation)
            ' Setting "ESC" on the active window raises the cancel signal that SpecialSearch and
            ' WriteSummaryFile poll.
            Application.OpenForms("f_Main").ActiveMdiChild.Tag = "ESC"
            Return False

        Catch ex As Exception
            ' Any other error returns False without a message.
            Return False

        End Try

    End Function

#End Region

    ''' <summary>
    ''' One tooltip object shared by every grid whose CellMouseEnter is handled by ShowCellToolTip.
    ''' </summary>
    Private CellTip As New ToolTip

    ''' <summary>
    ''' Mono's grids show a cell's tooltip only for error texts: the record windows' grids show the
    ''' tooltip of the cell that the mouse enters here.
    ''' </summary>
    Public Sub ShowCellToolTip(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' The tip of the previously entered cell is hidden before a new one may be shown, so at
        ' most one tip shows per grid.
        CellTip.Hide(dgv)
        ' Header cells (-1) and cells without tooltip text show nothing; a tip appears 12 and 16
        ' pixels right of and below the pointer for 5 seconds.
        If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 AndAlso dgv(e.ColumnIndex, e.RowIndex).ToolTipText <> "" Then
            CellTip.Show(dgv(e.ColumnIndex, e.RowIndex).ToolTipText, dgv, dgv.PointToClient(Cursor.Position) + New Drawing.Size(12, 16), 5000)
        End If
    End Sub

#Region " Information about cards and companies "

    ''' <summary>
    ''' Collects the distinct texts of column 3 in order of first appearance and shows them in a new
    ''' f_Cardinfo window. It has no Return, so it yields False.
    ''' </summary>
    Public Function CardsInfo(ByVal dgv As DataGridView) As Boolean

        Dim strCardsList As New Text.StringBuilder

        Dim csList As New List(Of String)
        Dim oldstring As String = ""
        Dim newstring As String = ""

        strCardsList.Append("")
        For Each MyRow In dgv.Rows
            newstring = MyRow.Cells(3).Value.ToString
            ' The comparison with the previous row skips runs of equal values without searching
            ' the collected text.
            If newstring <> oldstring Then
                ' InStr is a substring test on the collected text, so a value contained in an
                ' earlier one is not added: after "ABC" has been added, "AB" is skipped.
                If InStr(strCardsList.ToString, newstring) = 0 Then
                    strCardsList.Append(newstring & vbCrLf)
                    csList.Add(newstring)
                    oldstring = newstring
                End If
            End If
        Next
        ' Each call opens a new window and replaces the reference held in CardInfo.
        CardInfo = New f_Cardinfo(csList)
        CardInfo.Show()

    End Function


#End Region

#Region " Special "

    ''' <summary>
    ''' Walks every control below ParentCtl recursively and gives each grid MyColor for its grid
    ''' lines and row and column headers, with raised header borders. Color.Empty means the colour
    ''' saved in the settings. In the service-description grid the cells of column 5 also take the
    ''' colour, matching LoadSDRow. It has no Return, so it yields False.
    ''' </summary>
    Public Function PaintMDIGrid(ByVal ParentCtl As Control _
                                 , ByVal MyColor As System.Drawing.Color) As Boolean
        Dim MyCtl As Control

        If MyColor = Drawing.Color.Empty Then
            MyColor = My.Settings.GridColor
        End If

        If ParentCtl.HasChildren Then
            For Each MyCtl In ParentCtl.Controls
                ' The exact type test skips controls derived from DataGridView, though their child
                ' controls are still visited by the recursion.
                If MyCtl.GetType Is GetType(DataGridView) Then
                    With CType(MyCtl, DataGridView)
                        .GridColor = MyColor
                        .ColumnHeadersDefaultCellStyle.BackColor = MyColor
                        .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
                        .RowHeadersDefaultCellStyle.BackColor = MyColor
                        .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
                        .Invalidate() ' Mono repaints no grid whose colours changed until the next click in it.

                        If .Name = "lstServiceDescription" Then
                            For Each MyRow In .Rows
                                For Each MyCell In MyRow.Cells
                                    If MyCell.ColumnIndex = 5 Then MyCell.Style.BackColor = MyColor
                                Next
                            Next
                        End If

                    End With
                End If
                ' The recursion reaches grids nested in split containers and panels.
                PaintMDIGrid(MyCtl, MyColor)
            Next
        End If
    End Function

    ''' <summary>
    ''' Searches every file at the top level of a chosen folder for lines containing a string and
    ''' opens the results. The user confirms clearing a non-empty list, then picks the folder, an
    ''' output base name and the search string. A background thread lists the files while another
    ''' flashes the status label, and the UI thread polls with DoEvents until the list is ready or
    ''' the active window's Tag becomes "ESC". Matching detail lines are grouped by version and file
    ''' type, written out by WriteSummaryFile, and loaded again.
    ''' </summary>
    Public Function SpecialSearch(ByVal MyMainForm As f_Main _
                                      , ByVal MyListForm As f_FilesList) As Boolean

        'Take values of calling forms and not overwrite them !!!!
        '--------------------------------------------------------
        MainForm = MyMainForm
        ListForm = MyListForm


        Dim FolderBrowse As New FolderBrowserDialog
        Dim PathToSearch As String = ""
        Dim WriteFile As New SaveFileDialog
        Dim OutFile As String = ""
        Dim SearchString As String = ""
        Dim ReadLine As StreamReader = Nothing
        Dim CurrentLine As String = ""
        Dim CurrentFile As String = ""
        Dim IsTAM As Boolean = False
        Dim AllFileList As New List(Of String)

        'Found lines and their file names per file type for version 1.3 / 1.4
        Dim Lines13B As New System.Text.StringBuilder
        Dim Lines14B As New System.Text.StringBuilder
        Dim Lines13N As New System.Text.StringBuilder
        Dim Lines14M As New System.Text.StringBuilder
        Dim Lines13E As New System.Text.StringBuilder
        Dim Lines14E As New System.Text.StringBuilder
        Dim Files13B As New System.Text.StringBuilder
        Dim Files14B As New System.Text.StringBuilder
        Dim Files13N As New System.Text.StringBuilder
        Dim Files14M As New System.Text.StringBuilder
        Dim Files13E As New System.Text.StringBuilder
        Dim Files14E As New System.Text.StringBuilder


        ' The Tag is reset before the search starts.
        MainForm.Tag = ""

        'IF LIST FILE IS NOT EMPTY, THEN ASK WHETHER TO DELETE
        '------------------------------------------------------
        If ListForm.dgvLogicalFiles.Rows.Count > 0 AndAlso MsgBox(My.Resources.MsgDelAllFiles _
            , MsgBoxStyle.YesNo, "Special") = MsgBoxResult.No Then Return False

        'Browse to choose source path for search
        '----------------------------------------
        With FolderBrowse
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = My.Settings.PathSpecialSearch
            ' The chosen folder is remembered in the settings for the next special search.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                PathToSearch = .SelectedPath
                My.Settings.PathSpecialSearch = PathToSearch
            Else : Return False
            End If
        End With
        FolderBrowse.Dispose()
        FolderBrowse = Nothing

        StatusLabelMain.Text = PathToSearch

        'Browse to choose output file path and file name
        '------------------------------------------------
        With WriteFile
            .DereferenceLinks = True 'makes up a shortcut issue, important
            .InitialDirectory = My.Settings.PathWrite
            .FileName = "Summary File"
            If .ShowDialog = DialogResult.OK Then
                ' The trailing space separates the base name from the suffix that WriteSummaryFile
                ' appends: "Summary File" becomes "Summary File B13.tamara".
                OutFile = .FileName & " "
                Dim filearray() As String = Split(.FileName, MySep)
                Dim filename As String = filearray(filearray.Length - 1)
                ' The folder is remembered the same way SaveFile does it.
                My.Settings.PathWrite = .FileName.Substring(0, .FileName.Length - filename.Length)
            Else : Return False
            End If
        End With

        StatusLabelMain.Text = OutFile

        'Get search string
        '------------------
        SearchString = InputBox("Enter String:", , "")
        ' An empty entry, also given by a cancelled prompt, stops the search without changes.
        If SearchString = "" Then Return False

        StatusLabelMain.Text = SearchString

        With ListForm
            .Cursor = Cursors.WaitCursor
            .Activate()
        End With

        ' DoEvents lets the wait cursor and activation paint before the long search.
        Application.DoEvents()

        Try

            'Now create a Selection list
            '----------------------------
            Dim MyBlinker As New Thread_Blinker(StatusLabelMain, My.Resources.MsgSearching)
            ' The status flashing runs on its own thread until StopBlink is called.
            Dim BlinkerThread As New System.Threading.Thread(AddressOf MyBlinker.Blinktext)
            BlinkerThread.Start()

            ' The file listing runs on its own thread so the UI loop below can watch for "ESC";
            ' completion is read from IsCompleted and AllFiles.
            Dim MySearcher As New Thread_Search(PathToSearch _
                                                , FileIO.SearchOption.SearchTopLevelOnly _
                                                , SearchString, "\")
            Dim MySearchingThread As New System.Threading.Thread(AddressOf MySearcher.SearchFiles)
            MySearchingThread.Start()


            'Wait for "ESC" or "Done"
            '-------------------------

            While True

                Application.DoEvents()
                ' "ESC" only cancels while the listing thread is still running; cancelling returns
                ' False with nothing written.
                If MainForm.ActiveMdiChild.Tag.ToString = "ESC" AndAlso _
                    MySearchingThread.ThreadState = Threading.ThreadState.Running Then
                    MySearchingThread.Abort()
                    MyBlinker.StopBlink()
                    MainForm.ActiveMdiChild.Tag = ""
                    StatusLabelMain.Text = "Abortion"
                    Return False
                End If

                If MySearcher.IsCompleted Then
                    'Now you have list of Files
                    '------------------------------
                    Dim Lister As System.Collections.ObjectModel.ReadOnlyCollection(Of String) _
                                = MySearcher.AllFiles

                    ' No files found returns True without writing anything or clearing the list.
                    If Lister.Count = 0 Then
                        MsgBox(My.Resources.MsgNotFound)
                        MyBlinker.StopBlink()
                        BlinkerThread.Abort()
                        MySearchingThread.Abort()
                        Return True
                    Else
                        AllFileList.AddRange(Lister)
                        StatusLabelMain.Text = String.Format(My.Resources.MsgFilesFound _
                                                             , Lister.Count)
                        ' The file list is copied before both threads are stopped.
                        MySearcher.IsCompleted = False
                        MyBlinker.StopBlink()
                        BlinkerThread.Abort()
                        MySearchingThread.Abort()
                        Exit While
                    End If
                End If

            End While

            'Initialize 
            '------------

            Dim FoundLines As StringBuilder = Lines13B
            ' FoundLines collects the matching detail lines and FoundFiles the matching file names
            ' for the current file type. Both are repointed at every header line.
            Dim FoundFiles As StringBuilder = Files13N

            ' Flashing is stopped before reading starts.
            MyBlinker.StopBlink()
            ListForm.Activate()

            'Start enumeration
            '------------------
            For Each CurrentFile In AllFileList

                Try
                    StatusLabelMain.Text = CurrentFile
                    Application.DoEvents()
                    ' Each file is read line by line; the Finally below closes it.
                    ReadLine = New StreamReader(CurrentFile)
                    While Not ReadLine.EndOfStream

                        CurrentLine = ReadLine.ReadLine()

                        ' A header line ("H" with more than 21 characters) decides whether the
                        ' following "D" lines are record lines and which buffer they go to.
                        If CurrentLine.StartsWith("H") Then
                            ' Substring(22, 5) needs at least 27 characters; a shorter header
                            ' throws, and the per-file Catch reports the file as not read and
                            ' moves on.
                            If CurrentLine.Length > 21 Then
                                IsTAM = True

                                ' 1.3 headers carry the file type at index 21 and 1.4 headers at
                                ' index 1, with the version at index 22 in both, the same layout
                                ' as the headers written at the end.
                                If CurrentLine.Substring(22, 5) = "V01.3" Then

                                    ' For a 1.3 type other than "B", "N" or "E" the buffers chosen
                                    ' for the previous header stay selected.
                                    Select Case CurrentLine.Substring(21, 1)
                                        Case "B"
                                            FoundLines = Lines13B
                                            FoundFiles = Files13B

                                        Case "N"
                                            FoundLines = Lines13N
                                            FoundFiles = Files13N

                                        Case "E"
                                            FoundLines = Lines13E
                                            FoundFiles = Files13E
                                    End Select

                                ElseIf CurrentLine.Substring(22, 5) = "V01.4" Then
                                    Select Case CurrentLine.Substring(1, 1)
                                        Case "B"
                                            FoundLines = Lines14B
                                            FoundFiles = Files14B

                                        Case "M"
                                            FoundLines = Lines14M
                                            FoundFiles = Files14M

                                        Case "E"
                                            FoundLines = Lines14E
                                            FoundFiles = Files14E
                                    End Select
                                Else : IsTAM = False
                                End If
                            End If
                        Else
                            ' A "D" line counts only after a recognised header; any line that is
                            ' neither "H" nor "D" turns that off until the next header.
                            If CurrentLine.StartsWith("D") And IsTAM Then

                                'Check for data record
                                If CurrentLine.Contains(SearchString) Then

                                    'Copy Content
                                    '---------------
                                    FoundLines.AppendLine(CurrentLine)
                                    ' One file-name line is added per matching record, so the meta
                                    ' file lists the source of each found line in the same order.
                                    FoundFiles.AppendLine("Filename=" & CurrentFile)

                                End If

                            Else
                                IsTAM = False
                            End If
                        End If

                        'Search for termination of special search
                        If MainForm.ActiveMdiChild.Tag.ToString = "ESC" Then
                            ' "ESC" skips the rest of the current file only; the loop goes on with
                            ' the next file.
                            MainForm.ActiveMdiChild.Tag = ""
                            Exit Try
                        End If

                    End While

                Catch ex As Exception
                    ' An unreadable file is reported and named in the status label, and the search
                    ' goes on with the next file.
                    ErrMsg(ex.Message, "Special Search")
                    StatusLabelMain.Text = CurrentFile & " not read."
                Finally
                    ' The file is closed also when "ESC" leaves the Try or a read fails.
                    If Not IsNothing(ReadLine) Then ReadLine.Dispose()
                End Try
            Next
            ' Reading is done; the status label shows idle.
            StatusLabelMain.Text = My.Resources.StatusIdle

        Catch ex As Exception
            ErrMsg(ex.Message, "Special Search")
        End Try

        'Clear the ListForm in order to give a refreshing impression
        '------------------------------------------------------------

        ClearFileList(ListForm)

        'WRITE ROUTINE

        If Lines13B.Length > 0 Then
            ' By now ClearFileList has closed the selected rows' windows. Each non-empty buffer is
            ' written with a header line laid out as the reader above expects; 1.3 "N" results are
            ' named with "M", so they land in "...M13.tamara".
            WriteSummaryFile(OutFile, "B"c, "H00000000000000000000BV01.30XX " _
                             , "13", Lines13B.ToString, Files13B.ToString)
        End If
        If Lines13N.Length > 0 Then
            WriteSummaryFile(OutFile, "M"c, "H00000000000000000000NV01.30XX " _
                             , "13", Lines13N.ToString, Files13N.ToString)
        End If
        If Lines13E.Length > 0 Then
            WriteSummaryFile(OutFile, "E"c, "H00000000000000000000EV01.30XX " _
                             , "13", Lines13E.ToString, Files13E.ToString)
        End If

        ' The 1.4 buffers get a longer header line in the 1.4 layout, with the type letter at
        ' index 1.
        If Lines14B.Length > 0 Then
            WriteSummaryFile(OutFile, "B"c, "HB00000000000000000000V01.40    XX LASG000TPXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX" _
                             , "14", Lines14B.ToString, Files14B.ToString)
        End If
        If Lines14M.Length > 0 Then
            WriteSummaryFile(OutFile, "M"c, "HM00000000000000000000V01.40    XX LASG000TPXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX" _
                             , "14", Lines14M.ToString, Files14M.ToString)
        End If
        If Lines14E.Length > 0 Then
            WriteSummaryFile(OutFile, "E"c, "HE00000000000000000000V01.40    XX LASG000TPXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX" _
                             , "14", Lines14E.ToString, Files14E.ToString)
        End If


        StatusLabelMain.Text = My.Resources.StatusIdle
        'Unlock ListForm du to lock of Filedialouge
        With ListForm
            ' The list window's own status and progress bar are reset as well as its cursor.
            .tslStatus.Text = My.Resources.StatusIdle
            .tsProgBar.Value = 0
            .Cursor = Cursors.Default
        End With

        Return True

    End Function

    ''' <summary>
    ''' Shows the sum of the selected cells, divided by 100. If exactly one cell is selected, that
    ''' cell is remembered and the whole amount column is selected: column 10 in an f_TamaShow13
    ''' window, found by a "+" or "-" in row 0 cell 9, otherwise column 12 in an f_TamaShow14
    ''' window. Afterwards the single selection is restored and NormalBehaviour is switched on
    ''' again.
    ''' </summary>
    Public Function SumUpValues(ByVal dgv As DataGridView) As Boolean

        Dim MyCell, TempCell As DataGridViewCell
        Dim DebitSum, CreditSum, PlusMinus As Double
        Dim MyColumnIndex As Integer
        Dim DebetCell As DataGridViewCell
        PlusMinus = 0
        CreditSum = 0
        DebitSum = 0
        MyColumnIndex = 0
        DebetCell = Nothing

        ' The window is cast by the test on row 0, so the grid needs at least one row and must sit
        ' in the matching window type.
        If dgv.SelectedCells.Count = 1 Then
            'Mark Cell for later Re-Mark though still Selected)
            DebetCell = dgv.SelectedCells(0)
            DebetCell.Selected = False

            ' A "+" or "-" in row 0, cell 9 means amounts sit in column 10 of an f_TamaShow13
            ' form; otherwise they sit in column 12 of an f_TamaShow14 form.
            ' NormalBehaviour is off while this code changes the selection and is switched back on
            ' at the end.
            Select Case dgv.Rows(0).Cells(9).Value.ToString
                Case "+", "-"
                    MyColumnIndex = 10
                    CType(dgv.FindForm, f_TamaShow13).NormalBehaviour = False
                Case Else
                    MyColumnIndex = 12
                    CType(dgv.FindForm, f_TamaShow14).NormalBehaviour = False
            End Select

            ' Every row's amount cell is selected while NormalBehaviour is off.
            For Each TempRow As DataGridViewRow In dgv.Rows
                TempRow.Cells(MyColumnIndex).Selected = True
            Next
        End If


        Try

            ' The column of the first selected cell picks the rule; in columns 10 and 12 the cell
            ' to the left holds the sign.
            Select Case dgv.SelectedCells(0).ColumnIndex
                Case 10, 12
                    For Each MyCell In dgv.SelectedCells
                        If MyCell.RowIndex > -1 Then
                            ' "+" adds to the total and the debit sum, anything else subtracts
                            ' from the total and adds to the credit sum. With "+" 1500 and "-" 250
                            ' the total is 12.50, shown with +: 15.00 and -: 2.50. Val reads the
                            ' leading number, so "00012a" counts as 12.
                            If dgv.Rows(MyCell.RowIndex).Cells(MyCell.ColumnIndex - 1).Value.ToString = "+" Then
                                PlusMinus += Val(MyCell.Value)
                                DebitSum += Val(MyCell.Value)
                            Else
                                PlusMinus -= Val(MyCell.Value)
                                CreditSum += Val(MyCell.Value)
                            End If
                        End If
                    Next
                Case 11
                    For Each MyCell In dgv.SelectedCells
                        PlusMinus += Val(MyCell.Value)
                    Next
                Case Else
                    For Each MyCell In dgv.SelectedCells
                        PlusMinus += Val(MyCell.Value)
                    Next
            End Select
            ' The breakdown is shown only when some amount was counted as credit.
            If CreditSum <> 0 Then
                MsgBox(String.Format(My.Resources.MsgSumSelected & ": {0:F}" + vbCrLf + _
                                 "(+: {1:F} / -: {2:F})", PlusMinus / 100, DebitSum / 100, CreditSum / 100) _
                                 , MsgBoxStyle.Information)
            Else
                MsgBox(String.Format(My.Resources.MsgSumSelected & ": {0:F}", PlusMinus / 100) _
                                 , MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ErrMsg(ex.Message, "Sum up values")
        End Try

        ' The column selection is cleared and the remembered cell selected again.
        If Not IsNothing(DebetCell) Then
            For Each TempCell In dgv.SelectedCells
                TempCell.Selected = False
            Next
            DebetCell.Selected = True
        End If

        ' NormalBehaviour is switched back on only on the window type it was switched off on.
        If MyColumnIndex = 10 Then
            CType(dgv.FindForm, f_TamaShow13).NormalBehaviour = True
        ElseIf MyColumnIndex = 12 Then
            CType(dgv.FindForm, f_TamaShow14).NormalBehaviour = True
        End If

    End Function

    ''' <summary>
    ''' Writes the found lines to FileName plus type, version and ".tamara", preceded by Header, and
    ''' the matching file names to the same base with ".meta", then loads the ".tamara" file through
    ''' c_ReadFiles. Any error returns False without a message, and so does an "ESC" on the active
    ''' window after loading.
    ''' </summary>
    Private Function WriteSummaryFile(ByVal FileName As String _
                                      , ByVal FileType As Char _
                                      , ByVal Header As String _
                                      , ByVal Version As String _
                                      , ByVal TamaContent As String _
                                      , ByVal MetaContent As String) As Boolean
        ' FileName already ends in a space, so "Summary File " with "B" and "13" gives "Summary
        ' File B13.tamara".
        Dim OutFile As String = FileName & FileType & Version & ".tamara"
        Dim MetaFile As String = FileName & FileType & Version & ".meta"
        Dim newWriter As StreamWriter

        Try
            ' Empty content writes no files.
            If TamaContent.Length > 0 Then
                newWriter = New StreamWriter(OutFile)
                With newWriter
                    .WriteLine(Header)
                    .Write(TamaContent)
                    .Close()
                End With

                newWriter = New StreamWriter(MetaFile)
                With newWriter
                    ' The meta file starts with a fixed title line before the file-name lines.
                    .WriteLine("TAMARA Metafile")
                    .Write(MetaContent)
                    .Close()
                End With
            End If

            ' The written file is opened like any other loaded file, so it appears as a new record
            ' window.
            Dim ReadFiles As New c_ReadFiles
            ReadFiles.ReadFile_Step_2(OutFile, False)

            ' "ESC" set during loading is consumed here so the next operation does not see it.
            If MainForm.ActiveMdiChild.Tag.ToString = "ESC" Then
                MainForm.ActiveMdiChild.Tag = ""
                Return False
            End If

        Catch
            Return False
        End Try

        Return True
    End Function

#End Region

#Region " Properties "
    ''' <summary>
    ''' The selected marking colour is stored as the colour button's image. The getter compares that
    ''' image by reference with the three dropdown items and returns Chartreuse, PowderBlue or
    ''' Orange, or Color.Empty when none matches. The setter puts the matching item's image on the
    ''' button and ignores any other colour.
    ''' </summary>
    Public Property ColorSelection() As Drawing.Color
        Get
            Dim MyBtnColor As ToolStripSplitButton
            Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")
            MyBtnColor = CType(MyToolStrip.Items("tsbtnColor"), ToolStripSplitButton)

            If MyBtnColor.Image.Equals(MyBtnColor.DropDownItems("tsGreen").Image) Then
                Return Drawing.Color.Chartreuse
            End If
            If MyBtnColor.Image.Equals(MyBtnColor.DropDownItems("tsBlue").Image) Then
                Return Drawing.Color.PowderBlue
            End If
            If MyBtnColor.Image.Equals(MyBtnColor.DropDownItems("tsOrange").Image) Then
                Return Drawing.Color.Orange
            End If
        End Get
        Set(ByVal value As Drawing.Color)
            ' Assigning the dropdown item's own Image object is what makes the reference
            ' comparison in the getter match later.
            Dim MyBtnColor As ToolStripSplitButton
            Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")
            MyBtnColor = CType(MyToolStrip.Items("tsbtnColor"), ToolStripSplitButton)

            If value = Drawing.Color.Chartreuse Then
                MyBtnColor.Image = MyBtnColor.DropDownItems("tsGreen").Image
            ElseIf value = Drawing.Color.PowderBlue Then
                MyBtnColor.Image = MyBtnColor.DropDownItems("tsBlue").Image
            ElseIf value = Drawing.Color.Orange Then
                MyBtnColor.Image = MyBtnColor.DropDownItems("tsOrange").Image
            End If
        End Set
    End Property

    ''' <summary>
    ''' Whether automatic corrections are on is stored as the image of a menu item. No image reads
    ''' as True; any image reads as False, either through the comparison below or because a Boolean
    ''' property with no Return yields False.
    ''' </summary>
    Public Property CorrectionSelection() As Boolean
        'Used in saving file, reading and reading file as VIEW program
        'Get selection of: Make corrections automatic
        '---------------------------------------------
        Get
            Dim MyTSBtn As ToolStripDropDownButton
            Dim MyTSitem As ToolStripMenuItem
            Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")

            MyTSBtn = CType(MyToolStrip.Items("tsMenuCheck"), ToolStripDropDownButton)
            MyTSitem = CType(MyTSBtn.DropDownItems("tsbtnDisableCorrections"), ToolStripMenuItem)
            ' A missing image is tested first, since Equals on Nothing would throw.
            If IsNothing(MyTSitem.Image) Then
                Return True
            End If
            If MyTSitem.Image.Equals(My.Resources.check) Then
                Return False
            End If

        End Get
        ' Establishes a new value for the property name. 
        Set(ByVal value As Boolean)

            Dim MyTSBtn As ToolStripDropDownButton
            Dim MyTSitem As ToolStripMenuItem
            Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")
            MyTSBtn = CType(MyToolStrip.Items("tsMenuCheck"), ToolStripDropDownButton)
            MyTSitem = CType(MyTSBtn.DropDownItems("tsbtnDisableCorrections"), ToolStripMenuItem)

            ' False puts the check image on the item and True removes it, which is the reverse of
            ' what the getter reads.
            If value = False Then
                'Uncheck 
                MyTSitem.Image = My.Resources.check
            Else
                If value = True Then
                    'Check
                    MyTSitem.Image = Nothing
                End If
            End If


        End Set
    End Property

    ''' <summary>
    ''' Finds a named grid in a record window. A grid that is a direct child of the form is returned
    ''' as it is. Otherwise the name decides where to look in the split layout, and names not listed
    ''' there return Nothing, so "lstHeader" must be a direct child. If the split containers are
    ''' missing, the error is reported and Nothing returned.
    ''' </summary>
    Public ReadOnly Property RealDataGrid(ByVal TAMForm As Form, ByVal dgvName As String) As DataGridView
        Get
            Try


                ' Controls(name) searches only the form's direct children, which is why the split
                ' containers are searched by hand below.
                If TAMForm.Controls(dgvName) Is Nothing Then

                    'If nothing is returned then it is in a subcontainer
                    '----------------------------------------------------
                    Dim MySplitContainerH As SplitContainer = CType(TAMForm.Controls("SConHorizontal"), SplitContainer)
                    Dim MySplitContainerV As SplitContainer = CType(MySplitContainerH.Panel1.Controls("SConVertical"), SplitContainer)

                    ' lstDetail sits in the vertical splitter's Panel1, lstServiceDescription in
                    ' its Panel2, and lstError in the horizontal splitter's Panel2.
                    Select Case dgvName

                        Case "lstDetail"
                            Return CType(MySplitContainerV.Panel1.Controls(dgvName), DataGridView)
                        Case "lstError"
                            Return CType(MySplitContainerH.Panel2.Controls(dgvName), DataGridView)

                        Case "lstServiceDescription"
                            Return CType(MySplitContainerV.Panel2.Controls(dgvName), DataGridView)

                        Case Else
                            Return Nothing

                    End Select

                Else
                    Return CType(TAMForm.Controls(dgvName), DataGridView)
                End If
            Catch ex As Exception
                ErrMsg(ex.Message, "RealDataGrid")
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The index selected in the row-selection combo, -1 when nothing is chosen. Index 0 means show
    ''' all rows, which CF_CSV and CF_TAMARA read as write every row.
    ''' </summary>
    Public Property RowSelection() As Integer
        Get
            Dim MyTScbox As ToolStripComboBox
            Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")
            MyTScbox = CType(MyToolStrip.Items("tsbtnShowSelectionToggle"), ToolStripComboBox)
            Return MyTScbox.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            Dim MyTScbox As ToolStripComboBox
            Dim MyToolStrip As ToolStrip = ToolStripManager.FindToolStrip("tsMain")
            MyTScbox = CType(MyToolStrip.Items("tsbtnShowSelectionToggle"), ToolStripComboBox)
            MyTScbox.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The main window's status label, found through the tool strips registered with
    ''' ToolStripManager.
    ''' </summary>
    Public ReadOnly Property StatusLabelMain() As ToolStripStatusLabel
        Get
            Dim MyStatusStrip As StatusStrip = CType(ToolStripManager.FindToolStrip("ssStatusStrip"), StatusStrip)
            Return CType(MyStatusStrip.Items("tsStatus"), ToolStripStatusLabel)
        End Get
    End Property

    ''' <summary>
    ''' The status label inside one child window's own status strip.
    ''' </summary>
    Public ReadOnly Property StatusLabelMDI(ByVal MyForm As Form) As ToolStripStatusLabel
        Get
            Return CType(CType(MyForm.Controls("StatusStrip"), StatusStrip).Items("tslStatus"), ToolStripStatusLabel)
        End Get
    End Property

    ''' <summary>
    ''' The Windows dropdown on the main window, holding one entry per record window matched by
    ''' caption text; CloseFormFake, ShowForms and ClearForms hide, show and renew the entries.
    ''' Errors are reported and Nothing is returned.
    ''' </summary>
    Public ReadOnly Property WindowsList() As ToolStripDropDownButton
        Get
            Dim MyItem As ToolStripItem
            Dim MyToolStrip As ToolStrip
            Try
                ' My.Forms.f_Main refers to the default instance of the main form.
                MyToolStrip = CType(My.Forms.f_Main.Controls("tsMain"), ToolStrip)
                MyItem = MyToolStrip.Items("tsbtnWindows")
                Return CType(MyItem, ToolStripDropDownButton)
            Catch ex As Exception
                ErrMsg(ex.Message, "WindowsList")
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Searches every record window listed in the file list for MyText, ignoring case and outer
    ''' spaces, through SearchInGridView. A list row whose window has matches gets cell 0 coloured
    ''' Chartreuse, the others are cleared, and the total number of matching rows goes to the list's
    ''' status label. MyForm must be the f_FilesList window. An empty search string changes nothing.
    ''' It has no Return, so it yields False.
    ''' </summary>
    Public Function SearchForString(ByVal MyText As String, ByVal MyForm As Form) As Boolean

        'Search for string
        '------------------

        Dim CounterPerForm, TotalCounter As Integer
        TotalCounter = 0
        CounterPerForm = 0

        Application.DoEvents()

        ListForm = CType(MyForm, f_FilesList)
        MainForm = CType(ListForm.MdiParent, f_Main)

        Try
            Dim SearchString As String
            ' Uppercasing here is what SearchInGridView relies on.
            SearchString = Trim(UCase(MyText))
            If SearchString <> "" Then


                For Each FileRow As DataGridViewRow In ListForm.dgvLogicalFiles.Rows
                    With FileRow

                        ' Cell 0 holds the window's index in TAMForms.
                        FormsCounter = CInt(.Cells(0).Value)

                        CounterPerForm = SearchInGridView(RealDataGrid(MainForm.TAMForms(FormsCounter), "lstDetail") _
                                                          , SearchString)
                        If CounterPerForm <> 0 Then
                            TotalCounter += CounterPerForm
                            ' Clearing non-matching rows means the colours show only the last
                            ' search.
                            .Cells(0).Style.BackColor = Drawing.Color.Chartreuse
                        Else
                            .Cells(0).Style.BackColor = Drawing.Color.Empty
                        End If

                    End With
                Next
                StatusLabelMDI(ListForm).Text = TotalCounter.ToString & My.Resources.StatusMatches
                ListForm.dgvLogicalFiles.Invalidate() ' Mono repaints no cell whose style changed.

            End If
        Catch ex As Exception
            ErrMsg(ex.Message, "SearchForString")
        End Try

    End Function

    ''' <summary>
    ''' Sets the TransactionCount cell of the list row whose cell 0 holds tamform's index in
    ''' TAMForms. A window not in TAMForms gives index -1, no row matches, and False is returned. It
    ''' reads the module's MainForm, which must already be set.
    ''' </summary>
    Public Function UpdateRowCount(ByRef tamform As Form, _
                                   ByVal RowCount As Integer, _
                                   ByVal ListForm As f_FilesList) As Boolean

        Dim Index As Integer = MainForm.TAMForms.IndexOf(tamform)

        For Each MyRow In ListForm.dgvLogicalFiles.Rows
            If CInt(MyRow.Cells(0).Value) = Index Then
                MyRow.Cells("TransactionCount").Value = RowCount
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Closes the window of each selected list row and removes the row. Unlike ClearOneForm, it
    ''' leaves the window in MainForm.TAMForms. An error is reported and ends the loop. It has no
    ''' Return, so it yields False.
    ''' </summary>
    Public Function ClearFileList(ByVal ListForm As f_FilesList) As Boolean

        'Only needed to remove FORMS and FILES
        '--------------------------------------
        MainForm = CType(ListForm.MdiParent, f_Main)

        Try

            For Each SelRow As DataGridViewRow In ListForm.dgvLogicalFiles.SelectedRows
                MainForm.TAMForms(CInt(SelRow.Cells(0).Value)).Close()
                ListForm.dgvLogicalFiles.Rows.Remove(SelRow)
            Next


        Catch ex As Exception
            ErrMsg(ex.Message, "ClearFileList")
        End Try

    End Function

    ''' <summary>
    ''' Removes the record windows whose TAMForms indexes are listed, then renumbers what remains.
    ''' First every window's Windows-menu entry is removed. Then the windows are closed and removed
    ''' from the highest index down, the list is sorted by index so row i matches window i, and
    ''' captions, index cells and menu entries are rebuilt. Finally the list's earlier sort is
    ''' restored. Each step reports its own error and returns False.
    ''' </summary>
    Public Function ClearForms(ByVal MyIndexList As List(Of Int32)) As Boolean

        'SUBROUTINE: SORT AND CALL ClearOneForm
        '--------------------------------------

        Dim index As Integer
        Dim MyDirection As ListSortDirection = ListSortDirection.Ascending
        Dim MyIndexListV2 As New List(Of Int32)
        Dim SortColumn As DataGridViewColumn

        'Suspend TAMDataview
        '--------------------
        ListForm.dgvLogicalFiles.SuspendLayout()


        'ABSOLUTELY NEEDED BEFORE CLOSING FORM VERY SPECIAL "MERGE ITEMS" FROM f_tamachangepop/Toolstrips
        Try
            ' All windows' entries are removed, not only those being deleted, because every
            ' caption changes when the indexes are renumbered.
            For Each TAMForm In MainForm.TAMForms
                'Main Special Code to remove child forms from menu
                For index = 0 To WindowsList.DropDownItems.Count - 1
                    If WindowsList.DropDownItems(index).Text.Equals(TAMForm.Text) Then
                        WindowsList.DropDownItems.Remove(WindowsList.DropDownItems.Item(index))
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ErrMsg(ex.Message, "ClearOneForm (1)")
            ListForm.dgvLogicalFiles.ResumeLayout()
            Return False
        End Try

        'Delete Forms
        '-------------
        Try

            ' Sort changes the caller's list. The indexes are then reversed so the highest is
            ' removed first: removing 1 before 3 would move the old 3 to position 2.
            MyIndexList.Sort()
            For Each myc As Integer In MyIndexList
                MyIndexListV2.Insert(0, myc)
            Next

            For Each myc As Integer In MyIndexListV2
                ClearOneForm(myc)
            Next

            Try
                ' After removing windows, the row count and window count must match; a mismatch is
                ' reported but the rebuild goes on.
                Dim RowCounter As Integer = ListForm.dgvLogicalFiles.Rows.Count
                Dim FormCounter As Integer = MainForm.TAMForms.Count
                If RowCounter <> FormCounter Then
                    ErrMsg(My.Resources.ErrName, "ClearOneForm")
                End If

                With ListForm.dgvLogicalFiles

                    ' The current sort column and direction are saved so they can be restored
                    ' after the temporary sort by index.
                    If Not .SortedColumn Is Nothing Then
                        SortColumn = .SortedColumn
                    Else
                        SortColumn = .Columns(0)
                    End If
                    If .SortOrder = SortOrder.Descending Then
                        MyDirection = ListSortDirection.Descending
                    End If
                    ' Remaining index values keep their order, so sorting by column 0 puts rows in
                    ' TAMForms order: with windows 0 to 4 and 1 and 3 removed, rows 0, 2 and 4
                    ' become rows 0, 1 and 2.
                    .Sort(ListForm.dgvLogicalFiles.Columns(0), ListSortDirection.Ascending)
                End With
            Catch ex As Exception
                ErrMsg(ex.Message, "ClearForms (2)")
                ListForm.dgvLogicalFiles.ResumeLayout()
                Return False
            End Try

            'renew index
            '--------------
            Try
                index = 0
                For Each TAMForm In MainForm.TAMForms
                    If TAMForm.Name = "f_TamaShow13" Then
                        ' Captions are rebuilt as header text, the index as three digits, and the
                        ' version: index 7 gives ".../ 007 / ...". 1.3 windows take header cell 2
                        ' and the others header cell 3.
                        TAMForm.Text = CType(TAMForm, f_TamaShow13).lstHeader.Rows(0).Cells(2).Value.ToString _
                            & " / " & (Format(MainForm.TAMForms.IndexOf(TAMForm), "000")) & " / Tamara 1.3"
                    Else
                        TAMForm.Text = CType(TAMForm, f_TamaShow14).lstHeader.Rows(0).Cells(3).Value.ToString _
                            & " / " & (Format(MainForm.TAMForms.IndexOf(TAMForm), "000")) & " / Tamara 1.4"

                    End If

                    ' Row index and window position now agree, so each row's cell 0 gets the new
                    ' index.
                    ListForm.dgvLogicalFiles.Rows(index).Cells(0).Value = MainForm.TAMForms.IndexOf(TAMForm)
                    index += 1

                    'ADD TO Dropdownlist of windows in MDI 
                    '---------------------------------------------------
                    'This is an absolute necessity in order not to have problems by adding items 
                    'in f_TAMAform (class level) and here
                    Dim FormText As ToolStripItem = WindowsList.DropDownItems.Add(TAMForm.Text)
                    ' Entries are added hidden; ShowForms makes an entry visible when its window
                    ' is shown.
                    FormText.Visible = False
                Next
            Catch ex As Exception
                ErrMsg(ex.Message, "ClearForms (3)")
                ListForm.dgvLogicalFiles.ResumeLayout()
                Return False
            End Try

            Try
                ' The earlier sort order is restored; without a sorted column, column 0 and
                ' ascending order are used.
                ListForm.dgvLogicalFiles.Sort(SortColumn, MyDirection)
            Catch ex As Exception
                ErrMsg(ex.Message, "ClearForms (4)")
            End Try

            'Resume TAMDataview
            '------------------
            ListForm.dgvLogicalFiles.ResumeLayout()

            Return True
        Catch ex As Exception
            ErrMsg(ex.Message, "ClearForms")
        End Try

    End Function

    ''' <summary>
    ''' Closes the window at MyIndex, removes it from TAMForms, and removes the first list row whose
    ''' cell 0 equals MyIndex. Indexes of later windows shift down by one but the list cells are not
    ''' renumbered here; ClearForms does that after all removals. It uses the module's MainForm and
    ''' ListForm.
    ''' </summary>
    Public Function ClearOneForm(ByVal MyIndex As Integer) As Boolean

        'DELETES ONE FORM
        '----------------

        Try

            MainForm.TAMForms(MyIndex).Close()
            MainForm.TAMForms.Remove(MainForm.TAMForms(MyIndex))

            For Each MyRow In ListForm.dgvLogicalFiles.Rows
                If CInt(MyRow.Cells(0).Value) = MyIndex Then
                    ListForm.dgvLogicalFiles.Rows.Remove(MyRow)
                    Exit For
                End If
            Next


        Catch ex As Exception
            ErrMsg(ex.Message, "ClearOneForm")
            ' ResumeLayout pairs with the SuspendLayout done by ClearForms before it calls this
            ' method.
            ListForm.dgvLogicalFiles.ResumeLayout()
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' The type code for a detail-grid column: AlfaList13 when the active record window is an
    ''' f_TamaShow13, AlfaList14 otherwise. Index 3 gives "N" and index 7 gives "D" in both tables.
    ''' An index beyond the table throws IndexOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property AlphaOrNumeric(ByVal myindex As Integer) As Char
        Get
            Select Case Application.OpenForms("f_Main").ActiveMdiChild.Name
                Case "f_TamaShow13"
                    Return AlfaList13(myindex)
                Case Else
                    Return AlfaList14(myindex)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' UTF-8 bytes of a string; one character can take several bytes.
    ''' </summary>
    Public Function UTF8StringToBytes(ByVal str As String) As Byte()
        Return UTF8.GetBytes(str)
    End Function

    ''' <summary>
    ''' Decodes UTF-8 bytes; an incomplete or invalid sequence becomes the replacement character
    ''' U+FFFD.
    ''' </summary>
    Public Function UTF8BytesToString(ByVal bytes() As Byte) As String
        Return UTF8.GetString(bytes)
    End Function

    ''' <summary>
    ''' Builds the suggested file name from the header row. The version text anywhere in the joined
    ''' header picks the cell holding the file type: cell 4 for "V01.3" or "V01.2", cell 2
    ''' otherwise. "M" or "N" gives "MA_RECORD.", "B" "BSP_RECORD.", "E" "EN_RECORD.", anything else
    ''' "XXXXXXXXXX". Twelve digits of two-digit year, month, day and 24-hour time follow. Errors
    ''' return Nothing.
    ''' </summary>
    Public ReadOnly Property ValidTamaraFileName(ByVal HeaderRow As DataGridViewRow) As String
        Get

            Dim MyFileName, HeaderString As String
            Dim FunctionType As Char

            Try
                ' The shared buffer is used and emptied again right after, as its other users
                ' expect.
                For Each MyCell In HeaderRow.Cells
                    If Not MyCell.Value Is Nothing Then MyStringBuilder.Append(MyCell.Value.ToString)
                Next

                HeaderString = MyStringBuilder.ToString
                MyStringBuilder.Length = 0
            Catch ex As Exception
                ErrMsg(ex.Message, "GetCorrectTAMARAName")
                Return Nothing
            End Try

            Try
                ' The version test runs on the joined text of every cell, not on one cell.
                If HeaderString.Contains("V01.3") Or HeaderString.Contains("V01.2") Then
                    ' 13
                    FunctionType = CType(HeaderRow.Cells(4).Value, Char)

                Else
                    ' 14
                    FunctionType = CType(HeaderRow.Cells(2).Value, Char)
                End If

                ' CType of a string to Char takes its first character, so a cell "BSP" counts as
                ' "B".
                Select Case FunctionType
                    Case "M"c, "N"c
                        MyFileName = "MA_RECORD."

                    Case "B"c
                        MyFileName = "BSP_RECORD."

                    Case "E"c
                        MyFileName = "EN_RECORD."

                    Case Else
                        ' This name starts with "XX", which SaveFile maps to no filter.
                        MyFileName = "XXXXXXXXXX"

                End Select
            Catch ex As Exception
                ErrMsg(ex.Message, "GetCorrectTAMARAName")
                Return Nothing
            End Try

            'Build up output file name
            MyFileName = MyFileName & Now.Date.ToString("yyMMdd") _
                   & Now.Hour.ToString.PadLeft(2, "0"c) _
                   & Now.Minute.ToString.PadLeft(2, "0"c) _
                   & Now.Second.ToString.PadLeft(2, "0"c)

            Return MyFileName

        End Get
    End Property

    ''' <summary>
    ''' Reads the code page number from the encoding combo's text, taking what stands before the
    ''' first "(": "28591 (ISO-8859-1)" gives 28591. Text without "(" makes Substring get length -1
    ''' and throw; the error is reported and 0 returned.
    ''' </summary>
    Public ReadOnly Property TextEncoding() As Integer
        ' 20127	US-ASCII
        ' 28591	ISO-8859-1
        '   852	Central European (DOS)
        '  1250	Central European (Windows)
        '  1252	Western European (Windows) (Standardeinstellung) 
        '       - works only with custom code page ()
        Get
            Try

                Dim MySplitBtn As ToolStripDropDownButton
                Dim MyComboBox As ToolStripComboBox
                Dim MyString As String
                Dim CodePage As Integer
                Dim MySTrip As ToolStrip = CType(Application.OpenForms("f_Main").Controls("tsMain") _
                                                    , ToolStrip)

                MySplitBtn = CType(MySTrip.Items("tsExtras"), ToolStripDropDownButton)
                MyComboBox = CType(MySplitBtn.DropDownItems("tsComboEncoding") _
                                                    , ToolStripComboBox)

                'Option 2 by v2.2.1
                MyString = MyComboBox.Text
                MyString = Trim(MyComboBox.Text.Substring(0, InStr(MyString, "(") - 1))
                CodePage = CInt(MyString)

                Return CodePage
            Catch ex As Exception
                ErrMsg(ex.Message, "TextEncoding")
                Return Nothing
            End Try

        End Get

    End Property
#End Region

#Region " Other Stuff "


    ''' <summary>
    ''' Returns the text of ColumnLength bytes of LineString's UTF-8 form, starting at byte id.
    ''' Offsets and lengths count bytes: "Ä" takes two bytes, so in "ÄBC" id 2 and length 2 give
    ''' "BC", while id 0 and length 1 cut the character in half and decode to U+FFFD. A length of 0
    ''' returns "". A range past the end of the bytes throws IndexOutOfRangeException.
    ''' </summary>
    Public Function ConvertUTF8String(ByVal LineString As String, _
                                      ByVal id As Integer, _
                                      ByVal ColumnLength As Integer) As String

        Dim ChangingLine As Byte() = UTF8StringToBytes(LineString)
        Dim MyBytearray() As Byte
        Dim ByteCounter As Integer
        ByteCounter = 0
        ' The array is sized exactly to the requested byte count.
        ReDim MyBytearray(ColumnLength - 1)

        For MyPointer As Integer = id To id + ColumnLength - 1
            MyBytearray(ByteCounter) = ChangingLine(MyPointer)
            ByteCounter += 1
        Next

        Return UTF8BytesToString(MyBytearray)
    End Function

    ''' <summary>
    ''' Fits fieldString into exactly columnLength UTF-8 bytes. Numeric code "N" right-aligns and
    ''' fills with '0' (byte 48); any other code left-aligns and fills with spaces (byte 32).
    ''' Characters are dropped from the right until the rest fits: "42" with width 6 and "N" gives
    ''' "000042", "ABCDEFG" with width 4 gives "ABCD", and "ÄÄÄ" (6 bytes) with width 5 gives "ÄÄ"
    ''' and one space. An empty string gives the fill alone, so "" with width 3 and "N" is "000".
    ''' </summary>
    Public Function Convert2MaxLength(ByVal fieldString As String, ByVal columnLength As Integer, ByVal alfaNum As Char) As String

        Dim MyByteListMulti(columnLength - 1), MyByteListSingle() As Byte
        Dim CurrentStringLength As Integer
        Dim CurrentString As String

        'INITIALISIERUNG
        For index2 As Integer = 0 To columnLength - 1

            ' The whole width is filled first, so any bytes the value does not cover keep the fill
            ' character.
            If CStr(alfaNum) = "N" Then
                MyByteListMulti(index2) = CByte(48)
            Else
                MyByteListMulti(index2) = CByte(32)
            End If
        Next

        'SHRINK LENGTH ......
        For index As Integer = 0 To fieldString.Length - 1

            'ALWAYS TAKE LONGEST STRING FROM LEFT
            ' 1. ACCORDING LOOP COUNTER MAXLENGTH - 1 ..... 0
            ' 2. LONGEST STRING
            CurrentString = fieldString.Substring(0, fieldString.Length - index)
            'TRANFORM IT TO BINARY - VARIABLE LENGTH
            MyByteListSingle = UTF8StringToBytes(CurrentString)

            'DEFINE REAL FIELD LENGTH
            CurrentStringLength = UBound(MyByteListSingle)

            ' UBound is the last byte index, so adding 1 gives the byte count; the first, longest
            ' prefix that fits is used and the loop ends.
            If CurrentStringLength + 1 <= columnLength Then

                'SHIFT BYTES TO THE RIGHT ( == back again )
                ' 1. FILL STRING STARTING LEFT and going right ...
                ' 2. LEAVE EMPTY HOLES IF MAXIMUM LENGTH IS > TEXT LENGTH
                For Index1 As Integer = 0 To CurrentStringLength

                    ' Numeric values are copied from their last byte backwards into the right end
                    ' of the field; text is copied from the first byte into the left end.
                    If CStr(alfaNum) = "N" Then
                        'only fill from right to left for single string
                        MyByteListMulti(columnLength - Index1 - 1) = MyByteListSingle(CurrentStringLength - Index1)
                    Else
                        'only fill from left to right for single string ie ALPHANUM
                        MyByteListMulti(Index1) = MyByteListSingle(Index1)

                    End If

                Next

                'get out
                Exit For
            End If

        Next

        ' The decoded result can have fewer characters than columnLength when multi-byte
        ' characters are present, but its UTF-8 form is exactly columnLength bytes.
        Return UTF8BytesToString(MyByteListMulti)

    End Function

#End Region

#End Region


End Module
