Imports System.IO

Public Class f_OriginalShow
    Private OriginalFile As String
    Private OriginalCount As Integer
    Private MyCounter As Integer

    Public Sub New(ByVal MyText As String, ByVal HeaderCount As Integer)
        InitializeComponent()
        txtRichText.Text = MyText
        OriginalFile = MyText
        OriginalCount = HeaderCount
        FillTextAndColorize()
    End Sub

    Private Sub tsbtnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSaveAs.Click
        Dim objSave As New SaveFileDialog
        With objSave
            .InitialDirectory = My.Settings.PathWrite
            If .ShowDialog = DialogResult.OK Then
                Dim objWriter As New StreamWriter(.FileName)
                objWriter.Write(txtRichText.Text)
                objWriter.Close()
            End If
        End With
    End Sub

    Private Sub tsbtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFind.Click
        Dim MyString As String = InputBox("Search: ", "Search", "")
        If Not MyString = "" Then
            Dim Found As Integer = txtRichText.Find(MyString)
            If Found > -1 Then txtRichText.Select(Found, MyString.Length) 'Mono's Find does not select what it finds.
        End If
    End Sub
    Private Sub FillTextAndColorize()
        Dim InternCount As Integer = 0
        Dim I As Integer = 0
        Dim STEP_DataLines As Integer = 0
        Dim STEP_Start As Integer = 0
        Dim STEP_Length As Integer = 0
        Dim HeaderLinesSeen As Integer = 0

        Dim TextHandle As IntPtr = txtRichText.Handle 'Mono drops the colours set before the box has its handle.
        txtRichText.Text = OriginalFile.Replace(vbCrLf, vbLf) 'Mono keeps CR LF as two characters, Windows' RichTextBox as one.
        InternCount = txtRichText.Lines.Length - 1
        For I = 0 To InternCount
            Dim MyLine As String = txtRichText.Lines(I)
            If MyLine.StartsWith("H") And STEP_Length = 0 Then
                HeaderLinesSeen = HeaderLinesSeen + 1
                ' HeaderLinesSeen counts the header lines seen, so HeaderCount is 1-based: 2 picks the
                ' second "H" line. With no match STEP_Length stays 0 and nothing is marked.
                If HeaderLinesSeen = OriginalCount Then
                    STEP_Start = STEP_DataLines
                    ' The +1 counts the single line-break character RichTextBox keeps between
                    ' lines, so offsets match positions in Text. A 20-character header gives a
                    ' length of 21.
                    STEP_Length = MyLine.Length + 1
                End If
            ElseIf MyLine.StartsWith("H") And STEP_Length > 0 Then
                Exit For
            ElseIf (MyLine.StartsWith("D") Or MyLine.StartsWith("T")) And STEP_Length > 0 Then
                STEP_Length = STEP_Length + (MyLine.Length + 1)
            ElseIf STEP_Length > 0 Then
                Exit For
            End If
            STEP_DataLines = STEP_DataLines + (MyLine.Length + 1)
        Next
        With txtRichText
            .SelectionStart = STEP_Start
            .SelectionLength = STEP_Length
            .SelectionBackColor = Color.Yellow
            .SelectionColor = Color.Red 'Mono keeps SelectionBackColor but does not draw it.
            ' Collapsing the selection leaves the yellow mark visible and puts the caret at the
            ' block start for ScrollToCaret.
            .SelectionLength = 0
            .ScrollToCaret()
        End With
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
