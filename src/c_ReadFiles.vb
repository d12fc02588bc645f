Imports System.IO

Public Class c_ReadFiles
  'The Main Form.
  Private MainForm As f_Main
  'The List MDI form which is the parent of that class.
  Private ListForm As f_FilesList
  'Open File Dialog
  Private ofd As New OpenFileDialog
  'MDI List
  Private ListHeader, ListDetail, ListTrailer, ListError As DataGridView
  'MDI row, column, cell and value centers
  Private MyRow As DataGridViewRow
  Private MyCol As DataGridViewColumn
  Private MyCell As DataGridViewCell
  Private MyTextCell As DataGridViewTextBoxCell
  Private MyCellValue As String
  'Transaction Date
  Private MyDate As Date = Nothing
  'Date centers
  Private MyYear, MyMonth As Integer
  Private MyDay As Double
  'Counters for ListHeader, ListDetail and ListTrailer
  Private CHeader As Integer = 2
  Private CDetail As Integer = 2
  Private CTrailer As Integer = 2
  Private CError As Integer = 2
  Private TAMVersion As Short = 14
  'System dependent Path separator
  Private MySep As String = System.IO.Path.DirectorySeparatorChar
  Private FormsCounter As Integer
  'Default line length of data from TAMARA file
  Private LineLengthDef As Integer
  'Line effective Length
  Private LineLength As Integer
  'Form center for all data grids with ListHeader, ListDetail and ListTrailer
  Private TAMForm As Form
  Private sReader As StreamReader
  Private sWriter As StreamWriter
  'Counter for readed files with Streamreader
  Private SelFilesCounter As Integer
  'Stream reader into a string
  Private MyFileAsString As String
  Private MySReader As StringReader
  'Line counter for each file
  Private LineCount As Integer
  'Full filename to save onto merchantname_filename table
  Private TAMARAFullName As String
  'Simple filename without extension and path
  Private TAMARAFileName As String
  'Splitting of string into array to retrieve last simple name with extension, without path
  Private SplitString As String()
  'counter of logical files in single file
  Private LogicalFileCounter As Integer

  Public Sub New()
    ' The list form is taken to be the first MDI child of the main form.
    MainForm = My.Application.OpenForms.Item("f_Main")
    ListForm = MainForm.MdiChildren(0)
  End Sub

  Public Function ReadFile() As Boolean
    Dim LogicalFilesGrid As DataGridView = MyFunctions.RealDataGrid(ListForm, "dgvLogicalFiles")
    Try
      MainForm.MdiChildren(0).Activate()
      MainForm.ActiveMdiChild.Cursor = Cursors.WaitCursor
      With LogicalFilesGrid
        ' The overview grid is locked while reading and unlocked afterwards, even when the read
        ' fails.
        .SuspendLayout()
        .Enabled = False
      End With
      Try
        ReadFile_Step_1()
        ListForm.tsProgBar.Value = 0
        ListForm.tslStatus.Text = My.Resources.StatusIdle
        MyFunctions.StatusLabelMain.Text = My.Resources.StatusIdle
      Catch ex As Exception
        MyFunctions.ErrMsg(ex.Message, "Read_Click (inner)")
      End Try
      MainForm.ActiveMdiChild.Cursor = Cursors.Default
      With LogicalFilesGrid
        .Enabled = True
        .ResumeLayout()
      End With
    Catch ex As Exception
      MyFunctions.ErrMsg(ex.Message, "Read_Click (outer)")
    End Try
  End Function

  Public Function ReadFile_Step_1() As Boolean
    Application.DoEvents()
    If My.Computer.FileSystem.DirectoryExists(My.Settings.PathRead) = False Then My.Settings.PathRead = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Try
      With ofd
        .DereferenceLinks = True
        .Multiselect = True
        .FileName = ""
        .CheckPathExists = True
        .SupportMultiDottedExtensions = True
        .InitialDirectory = My.Settings.PathRead
        .Filter = My.Resources.ofdFilter
        .FilterIndex = My.Settings.IndexFileType
        Dim nomax As Integer
        Dim collfiles() As String
        ' The read goes ahead only when the dialog is confirmed with at least one file chosen.
        If .ShowDialog() = Windows.Forms.DialogResult.OK And .FileName <> "" Then
          nomax = .FileNames.Length - 1
          collfiles = .FileNames
          .Dispose()
          Application.DoEvents()
          For SelFilesCounter = 0 To nomax
            MyFunctions.StatusLabelMain.Text = String.Format(My.Resources.MsgFilesToRead, SelFilesCounter + 1, nomax + 1)
            ' The first file that fails stops the whole batch.
            If ReadFile_Step_2(collfiles.GetValue(SelFilesCounter), False) = False Then Return False
          Next
          If SelFilesCounter < nomax + 1 Then
            MyFunctions.StatusLabelMain.Text = My.Resources.MsgFilesNotAllRead
          Else
            MyFunctions.StatusLabelMain.Text = My.Resources.StatusIdle
          End If
        End If
      End With
      Return True
    Catch ex As ArgumentException
      If Not IsNothing(ofd) And Len(ofd.FileName.ToString) <> 0 Then
        MyFunctions.ErrMsg(My.Resources.ErrPathOrFileNotExist, "ReadTAMARAFile")
      Else
        MyFunctions.ErrMsg(ex.Message & vbNewLine & ex.ParamName, "ReadTAMARAFile")
      End If
    Catch ex As Exception
      MyFunctions.ErrMsg(ex.Message, "ReadFile_Step_1")
      Return False
    Finally
      ListForm.tsProgBar.Visible = False
      MyFunctions.StatusLabelMDI(ListForm).Text = My.Resources.StatusIdle
    End Try
  End Function

  Public Function ReadFile_Step_2(ByVal Filename As String, ByVal ShowAndMaximize As Boolean) As Boolean
    Application.DoEvents()
    'This change should be done for support of UTF-8 charset without BOM (Byte Order Mark)
    Dim UTF8 As System.Text.Encoding = System.Text.Encoding.UTF8
    MyFunctions.StatusLabelMDI(ListForm).Text = My.Resources.StatusReadFile & " (Step 2)"
    Application.DoEvents()
    Try
      sReader = New StreamReader(Filename, UTF8)
      ' The whole file is held as a string so that the next step can read it again from the start.
      MyFileAsString = sReader.ReadToEnd()
      sReader.Dispose()
      MySReader = New StringReader(MyFileAsString)
      LineCount = 0
      TAMARAFullName = Filename
      SplitString = Split(TAMARAFullName, MySep)
      TAMARAFileName = SplitString(SplitString.Length - 1)
      ' The read folder is remembered only for files outside the temp directory. It keeps the
      ' trailing separator, for example "C:\data\x.txt" gives "C:\data\".
      If Not TAMARAFullName.Contains(My.Computer.FileSystem.SpecialDirectories.Temp) Then My.Settings.PathRead = TAMARAFullName.Substring(0, TAMARAFullName.Length - TAMARAFileName.Length)
      My.Settings.IndexFileType = ofd.FilterIndex
      With ListForm.tsProgBar
        .Visible = True
        .Maximum = LineCount
      End With
      If ReadFile_Step_3(ShowAndMaximize) = False Then Return False
      Return True
    Catch ex As Exception
      MyFunctions.ErrMsg(ex.Message, "ReadFile_Step_2")
      Return False
    Finally
      ListForm.tsProgBar.Visible = False
    End Try
  End Function

  Private Function ReadFile_Step_3(ByVal ShowAndMaximize As Boolean) As Boolean
    Dim collErrorString As New List(Of String)
    Dim collLineLength As New List(Of Integer)
    Dim MyStringLineRead As String
    Dim HeaderChar, TypeOfLine As Char
    Dim HeaderString As String
    Dim LineInError As Integer = 0
    MyFunctions.StatusLabelMDI(ListForm).Text = My.Resources.StatusReadFile & " (Step 3)"
    Application.DoEvents()
    ' A fresh reader starts again at the first character.
    MySReader = New StringReader(MyFileAsString)
    ListForm.Tag = ""
    Try
      LogicalFileCounter = 0
      LineCount = 0
      ListForm.tsProgBar.Maximum = 10
      Do
        'Ho bisogno prima di leggere il carattere iniziale solo per riconoscere il tipo di formato e quindi la lunghezza della riga.
        HeaderChar = Convert.ToChar(MySReader.Peek())
        MyStringLineRead = MySReader.ReadLine()
        LineLength = Len(MyStringLineRead)
        LineCount += 1
        Try
          With ListForm.tsProgBar
            If .Maximum < LineCount Then .Maximum = LineCount
            .Value = LineCount
          End With
        Catch ex As Exception
        End Try
        Select Case HeaderChar
          Case "H"
            'Se processo una riga di header azzero sempre il numero di riga errata.
            LineInError = 0
            ' A header that follows an earlier logical file closes that file. Its held comments
            ' are written, its design is finished and its grids are released before the next form
            ' is created.
            If Not ListHeader Is Nothing Then
              If collErrorString.Count > 0 Then
                Dim intErrorString As Integer = 0
                For Each listErrorString As String In collErrorString
                  ' WriteOneLine reads the field LineLength rather than the length of the string,
                  ' so each held comment's saved length is restored before it is written.
                  LineLength = collLineLength.Item(intErrorString)
                  ' Exit Function returns the default False, which stops the read.
                  If WriteOneLine(ListError, CError, listErrorString) = False Then Exit Function
                  intErrorString += 1
                Next
                ' Held comments belong to this logical file only; the end of the file writes them again otherwise.
                collErrorString.Clear() : collLineLength.Clear()
              End If
              'Se si trova una riga header, il finish design per il tamform lo devo fare prima
              'Ho esaurito le righe che mi interessano per il Tamform precedente (table header-detail-trailer)
              'Devo fare il finish prima di aggiungere il tamform successivo
              DesignFinish(ShowAndMaximize)
              ListHeader = Nothing
              ListTrailer = Nothing
              ListDetail = Nothing
              ListError = Nothing
              ' Only the first logical file of each physical file is shown maximized.
              ShowAndMaximize = False
            End If
            ' The check for "V01.33" sits inside the "V01.3" branch because any line containing
            ' "V01.33" also contains "V01.3". Formats 1.2 and 1.3 give version 13 with
            ' 600-character lines (700 for 1.33), and format 1.4 gives version 14 with 850. The
            ' header name and line type sit at different offsets in each version.
            If MyStringLineRead.Contains("V01.3") Or MyStringLineRead.Contains("V01.2") Then
              TAMVersion = 13
              HeaderString = MyStringLineRead.Substring(1, 12)
              TypeOfLine = MyStringLineRead.Substring(21, 1)
              If MyStringLineRead.Contains("V01.33") Then
                LineLengthDef = 700
              Else
                LineLengthDef = 600
              End If
            ElseIf MyStringLineRead.Contains("V01.4") Then
              TAMVersion = 14
              HeaderString = MyStringLineRead.Substring(2, 12)
              TypeOfLine = MyStringLineRead.Substring(1, 1)
              LineLengthDef = 850
            Else
              MyFunctions.ErrMsg(My.Resources.ErrWrongVersion & vbNewLine & TAMARAFileName, "ReadFile_Step_3")
              Return False
            End If
            ' This is an estimate of the line count, for example 8500 characters / 850 = 10. The
            ' progress bar is raised further on when more lines are read.
            ListForm.tsProgBar.Maximum = CInt(MyFileAsString.Length / LineLengthDef)
            Dim CurrencyString As String = MyStringLineRead.Substring(22, 6)
            ' Before the next form is added, the detail grid of the previous one is made editable
            ' again. The new one stays read-only while it is being filled.
            If MainForm.TAMForms.Count > 0 And LogicalFileCounter > 0 Then
              ListDetail = MyFunctions.RealDataGrid(MainForm.TAMForms(MainForm.TAMForms.Count - 1), "lstDetail")
              ListDetail.ReadOnly = False
            End If
            MainForm.TAMForms.Add(CreateForm(TAMVersion, HeaderString))
            FormsCounter = MainForm.TAMForms.Count
            LogicalFileCounter += 1
            'Appena creata la form sono obbligato ad aggiungere una riga in ListForm DataGridView
            MyRow = ListForm.dgvLogicalFiles.Rows(ListForm.dgvLogicalFiles.Rows.Add())
            With MyRow
              ' Column 0 holds the form's index in TAMForms, and DesignFinish uses it to find the
              ' form to maximize.
              .Cells(0).Value = FormsCounter - 1
              .Cells(1).Value = LogicalFileCounter
              .Cells(2).Value = HeaderString
              .Cells(3).Value = TypeOfLine
              .Cells(4).Value = CurrencyString
              MyCell = .Cells(5)
              MyCell.Value = 0
              .Cells(6).Value = TAMARAFileName
              .Cells(7).Value = System.IO.File.GetCreationTimeUtc(TAMARAFullName)
              If Not TAMARAFullName.Contains(My.Computer.FileSystem.SpecialDirectories.Temp) Then
                .Cells(8).Value = My.Settings.PathRead
              Else
                .Cells(8).Value = "---"
              End If
            End With
            Dim TAMDocument As Form = MainForm.TAMForms(MainForm.TAMForms.Count - 1)
            ListHeader = TAMDocument.Controls("lstHeader")
            ListTrailer = TAMDocument.Controls("lstTrailer")
            ListDetail = MyFunctions.RealDataGrid(MainForm.TAMForms(MainForm.TAMForms.Count - 1), "lstDetail")
            ListError = MyFunctions.RealDataGrid(MainForm.TAMForms(MainForm.TAMForms.Count - 1), "lstError")
            ' 19/01/2013 Change: tableformat version 1.3 was only available if LineLengthDef = 600. After that the version must be cleared.
            If LineLengthDef = 600 Then
              For Counter As Integer = 48 To 56
                ListDetail.Columns(Counter).Visible = False
              Next
              ListDetail.Columns(57).HeaderText = Replace(ListDetail.Columns(57).HeaderText, "[50]", "[41]")
            End If
            ListDetail.ReadOnly = True
            If WriteOneLine(ListHeader, CHeader, MyStringLineRead) = False Then Exit Function
            MyFunctions.ValidateHeader(ListHeader)

          Case "D"
            'Se processo una riga di detail azzero il numero di riga errata.
            LineInError = 0
            If WriteOneLine(ListDetail, CDetail, MyStringLineRead) = False Then Exit Function
            ' Detail numbering starts at 2, so CDetail - 2 is the number of detail rows written.
            ' For example, 5 - 2 = 3.
            MyCell.Value = CDetail - 2

          Case "T"
            'Se processo una riga di trailer azzero il numero di riga errata.
            LineInError = 0
            If WriteOneLine(ListTrailer, CTrailer, MyStringLineRead) = False Then Exit Function
            For Each MyCol In ListDetail.Columns
              MyCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Next
          Case "#"
            'Se processo una riga di commento azzero il numero di riga errata.
            LineInError = 0
            ' Comments that come before the first header are held with their own lengths, because
            ' there is no error grid yet. They are written later, when the next header or the end
            ' of the file is reached.
            If ListError Is Nothing Then
              collErrorString.Add(MyStringLineRead)
              collLineLength.Add(LineLength)
            Else
              ' Comment rows take the number of the detail row they follow. For example, after
              ' three details CDetail is 5, so the comment is numbered 4, the same as the third
              ' detail.
              CError = CDetail - 1
              If WriteOneLine(ListError, CError, MyStringLineRead) = False Then Exit Function
            End If
          Case Else
            'Se non è stata processata una riga incremento il numero di riga errata.
            LineInError += 1
        End Select
        Application.DoEvents()
        ' A recognised line of any kind resets LineInError, so the read stops on the sixth
        ' unrecognised line in a row or when the list form's Tag is set to "ESC".
        If ListForm.Tag.ToString = "ESC" Or LineInError > 5 Then
          ListForm.Tag = ""
          DesignFinish(ShowAndMaximize)
          Return False
        End If
      Loop While MySReader.Peek() <> -1

      ListForm.tsProgBar.Value = LineCount
      sReader.Close()
      ' The detail grid of the last form is made editable again once all lines are read.
      If Not IsNothing(ListDetail) Then ListDetail.ReadOnly = False
      If IsNothing(ListHeader) OrElse ListHeader.Rows.Count < 1 Then
        MyFunctions.ErrMsg(My.Resources.ErrReadLogical & vbNewLine & TAMARAFileName, "ReadFile_Step_3")
        Return False
      End If

      If collErrorString.Count > 0 Then
        Dim intErrorString As Integer = 0
        For Each listErrorString As String In collErrorString
          LineLength = collLineLength.Item(intErrorString)
          If WriteOneLine(ListError, CError, listErrorString) = False Then Exit Function
          intErrorString += 1
        Next
      End If
      DesignFinish(ShowAndMaximize)
      ListHeader = Nothing
      ListTrailer = Nothing
      ListDetail = Nothing
      ListError = Nothing
      MainForm.TAMForms(MainForm.TAMForms.Count - 1).ResumeLayout()
      Return True
    Catch ex As Exception
      MyFunctions.ErrMsg(ex.Message, "ReadFile_Step_3")
      Return False
    Finally
      MyFunctions.StatusLabelMDI(ListForm).Text = My.Resources.StatusIdle
    End Try
  End Function

  Private Function CreateForm(ByVal TAMVersion As Short, ByVal Merchant As String) As Form
    Dim NewTAMARAForm As New Form
    ' Row numbering restarts at 2 for every logical file.
    CHeader = 2
    CDetail = 2
    CTrailer = 2
    CError = 2
    Try
      Select Case TAMVersion
        Case Is >= 14
          NewTAMARAForm = New f_TamaShow14
        Case Is >= 13
          NewTAMARAForm = New f_TamaShow13
      End Select
      NewTAMARAForm.MdiParent = MainForm
      ' Mono's grids show a cell's tooltip only for error texts (Windows for every cell).
      If Type.GetType("Mono.Runtime") IsNot Nothing Then
        For Each GridName As String In {"lstDetail", "lstServiceDescription"}
          AddHandler MyFunctions.RealDataGrid(NewTAMARAForm, GridName).CellMouseEnter, AddressOf MyFunctions.ShowCellToolTip
        Next
      End If
      ' The number in the title is the form's index in TAMForms (the count before it is added).
      NewTAMARAForm.Text = Merchant & " / " & Format(MainForm.TAMForms.Count, "000") & " / " & NewTAMARAForm.Text
      'Aggiungo la form appena aggiunta all'elenco delle window presenti nel mdi.
      Dim NewItem As ToolStripItem = MyFunctions.WindowsList.DropDownItems.Add(NewTAMARAForm.Text)
      ' The menu item is named after the window title so that it can be found later by that title.
      ' It stays hidden until it is needed.
      NewItem.Name = NewItem.Text
      NewItem.Visible = False
      Return NewTAMARAForm
    Catch ex As Exception
      MyFunctions.ErrMsg(My.Resources.MsgFormNotCreated, "CreateForm")
      Return Nothing
    End Try
  End Function

  Private Sub DesignFinish(ByVal ShowAndMaximize As Boolean)
    ListForm.Activate()
    MyFunctions.StatusLabelMDI(ListForm).Text = "Design..."
    Application.DoEvents()

    Try
      Dim TAMARAForm As Form = ListDetail.FindForm
      ' The comment panel is collapsed when the logical file has no comment lines.
      If ListError.Rows.Count = 0 Then
        With DirectCast(TAMARAForm.Controls("SConHorizontal"), SplitContainer)
          .Panel2Collapsed = True
        End With
      End If
    Catch ex As Exception
      MyFunctions.StatusLabelMain.Text = My.Resources.ErrReadLogical
    End Try
    If My.Settings.AutoReSizeGrid = True Then
      MyFunctions.StatusLabelMDI(ListForm).Text = "Auto Resize..."
      Application.DoEvents()
      Try
        With ListDetail
          .Select()
          .AutoResizeColumns()
        End With
        MyFunctions.StatusLabelMDI(ListForm).Text = My.Resources.StatusIdle
      Catch ex As Exception
        MyFunctions.ErrMsg(ex.Message, "Design Finish")
      End Try
    End If

    If ShowAndMaximize = True Then
      With ListForm.dgvLogicalFiles
        ' MultiSelect is turned off so that only the last overview row stays selected while the
        ' form is shown.
        .MultiSelect = False
        .Rows(.Rows.Count - 1).Selected = True
        Dim MyCounter As Integer = .Rows(.Rows.Count - 1).Cells(0).Value
        MyFunctions.ShowForms(ListForm)
        With MainForm.TAMForms.Item(MyCounter)
          .WindowState = FormWindowState.Maximized
          .Focus()
        End With
        .MultiSelect = True
      End With
    End If
  End Sub

  Private Function WriteOneLine(ByRef dgv As DataGridView, ByRef Counter As Integer, ByVal LineString As String) As Boolean
    Try
      Dim MyOffSet As Integer = 0
      Dim MyCol As DataGridViewTextBoxColumn
      Dim DgvCols As Integer = dgv.Columns.Count - 1
      Dim MyLength As Integer
      dgv.Rows.Add(1)
      MyRow = dgv.Rows(dgv.Rows.Count - 1)
      With MyRow
        .Cells(0).Value = Counter
        ' A line of the wrong length is padded with spaces or cut to the default length. Its
        ' counter cell is coloured red and its tooltip shows the original length.
        If LineLength <> LineLengthDef Then
          If LineLength < LineLengthDef Then
            LineString = LineString.PadRight(LineLengthDef, " ")
          ElseIf LineLength > LineLengthDef Then
            LineString = LineString.Substring(0, LineLengthDef)
          End If
          With .Cells(0)
            .ToolTipText = String.Format(My.Resources.MsgLengthAdjusted, LineLength)
            .Style.ForeColor = Drawing.Color.Red
          End With
          LineLength = LineString.Length
        End If
        ' Mono: a column's MaxInputLength does not reach its cells (Windows sets it on every cell).
        For Each c As DataGridViewTextBoxCell In .Cells : c.MaxInputLength = CType(c.OwningColumn, DataGridViewTextBoxColumn).MaxInputLength : Next
        ' Each column takes the next MaxInputLength characters. A column that would run past the
        ' end of the line gets only what is left, and the columns after it stay empty.
        For Counter2 As Integer = 1 To DgvCols
          MyCol = dgv.Columns(Counter2)
          MyLength = MyCol.MaxInputLength
          If MyOffSet + MyLength > LineLength Then
            MyLength = LineLength - MyOffSet
            Application.DoEvents()
          End If
          If MyLength > 0 Then
            .Cells(Counter2).Value = MyFunctions.ConvertUTF8String(LineString, MyOffSet, MyLength)
            MyOffSet += MyLength
          End If
        Next
        ' For 600-character files, the last detail column has no source data, so it is filled with
        ' 54 spaces.
        If LineLengthDef = 600 And dgv.Name = "lstDetail" Then .Cells(.Cells.Count - 1).Value = Space(54)
      End With
      ' Counter is passed ByRef, so the caller's row number moves forward only when the line was
      ' written.
      Counter += 1
      Return True
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & "String: " & vbNewLine & LineString, MsgBoxStyle.Critical, "Write To Table")
      Return False
    End Try
  End Function

End Class
