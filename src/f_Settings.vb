' Lets the user edit the application's user settings in a grid and link the comma-separated
' extensions in the FileExtensions setting to the running executable under HKEY_CLASSES_ROOT. Load
' fills the grid and Save writes it back into My.Settings. Connect first deletes any
' "<ext>_auto_file" keys and then writes an open command for each extension plus one catch-all
' entry under "*", logging each outcome to txtInfo through the shared LabelWriter. Disconnect
' deletes those open commands and the catch-all entry. Show Current walks each matching extension
' key down to a leaf and prints that leaf's default value.
Imports System.Configuration

Public Class f_Settings
    'Used to refresh changes:
    Dim LabelWriter As New System.Text.StringBuilder
    ''' <summary>
    ''' Status text for the extension being handled; each Try or Catch sets it and the Finally block
    ''' logs it.
    ''' </summary>
    Dim MyLine As String

    ''' <summary>
    ''' Split on commas only, so each entry is used exactly as written between the commas.
    ''' </summary>
    Dim MyExts() As String
    ''' <summary>
    ''' Format for one extension's open command: "txt" gives ".txt\shell\open\command".
    ''' </summary>
    Dim MySubKey As String = ".{0:s}\shell\open\command"
    Dim MyWholeSubKey As String

    Private Sub f_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim I As Integer
            For Each sProp As SettingsProperty In My.Settings.Properties
                ' Rows.Add returns the index of the new row, which the next lines use to type its
                ' value cell.
                I = lstSettings.Rows.Add(sProp.Name, My.Settings(sProp.Name))
                Dim MyType As Type = My.Settings(sProp.Name).GetType
                ' The grid converts edits to the value's runtime type, and an input that fails to
                ' convert raises DataError. A value of Nothing makes GetType throw; the Catch then
                ' shows the message and keeps the rows already added.
                lstSettings.Rows(I).Cells(1).ValueType = MyType
            Next

            'Sort ascending
            lstSettings.Sort(lstSettings.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tsbtnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnConnect.Click
        Dim MyMessage As String = "Do you wish to connect the five file extensions " & Chr(34) + vbNewLine + My.Settings.FileExtensions + Chr(34) + "  to Tamara?"

        Dim MySubKey As String
        Dim MyOpenCommand As String

        ' The running program's path is quoted because it may contain spaces, and "%1" stands for
        ' the opened file.
        MyOpenCommand = """" & Application.ExecutablePath & """ ""%1"""

        MySubKey = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\"
        If MsgBox(MyMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            MyExts = Split(My.Settings.FileExtensions, ",")

            ' The names are read once, before any deletion, and the match at the If below is
            ' case-sensitive.
            Dim ExistingNames() As String = Microsoft.Win32.Registry.ClassesRoot.GetSubKeyNames

            'Remove all *_auto_file keys

            For Each MyExt As String In MyExts
                ' Each extension has its own Try, so one failure affects only that extension's log
                ' line. MyLine starts as "not found" and is replaced on removal or on error.
                Try
                    MyLine = Chr(34) + MyExt + "_auto_file" + Chr(34) + " not found"
                    For Each k As String In ExistingNames
                        If k = MyExt + "_auto_file" Then
                            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(MyExt + "_auto_file")
                            MyLine = Chr(34) + MyExt + "_auto_file" + Chr(34) + " successfully removed."
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    MyLine = "Error with: " + Chr(34) + MyExt + "_auto_file" + Chr(34) + "."
                Finally
                    ' One line is logged per extension. LabelWriter is never cleared, so repeated
                    ' clicks keep adding to the same log.
                    LabelWriter.AppendLine(MyLine)
                    txtInfo.Text = LabelWriter.ToString
                End Try
            Next

            For Each MyExt As String In MyExts
                Try
                    ' Me. reaches the format field, because the local MySubKey shadows it.
                    MyWholeSubKey = String.Format(Me.MySubKey, MyExt)
                    ' CreateSubKey also creates any missing parent keys. Reopening the key as
                    ' writable on the next line throws into the Catch if the key cannot be
                    ' written.
                    Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(MyWholeSubKey).Close()
                    Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(MyWholeSubKey, True).Close()
                    ' An empty value name sets the key's default value.
                    My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" + MyWholeSubKey, "", MyOpenCommand, Microsoft.Win32.RegistryValueKind.String)

                    MyLine = MyExt + " created"

                Catch ex As Exception
                    MyLine = MyExt + " not created"
                Finally
                    LabelWriter.AppendLine(MyLine)
                    txtInfo.Text = LabelWriter.ToString
                End Try
            Next
            ' The catch-all entry sits outside any Try, so an error here ends the handler.
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("*\shell\BravoVel Tamara Viewer\command").Close()
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\*\shell\BravoVel Tamara Viewer\command", "", MyOpenCommand, Microsoft.Win32.RegistryValueKind.String)
        End If
    End Sub

    Private Sub tsbtnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDisconnect.Click
        Dim MySubKey As String = ".{0:s}\shell\open\command"

        Dim PresentExts As String
        PresentExts = My.Settings.FileExtensions
        MyExts = Split(PresentExts, ",")

        Dim ExistingNames() As String = Microsoft.Win32.Registry.ClassesRoot.GetSubKeyNames

        ' Names are compared without case, and only the first match for each key is acted on. The
        ' False argument makes a missing command key no error.
        For Each i As String In ExistingNames
            For Each j As String In MyExts
                ' Mono keeps registry key names in lower case, hence no case in the comparison.
                If String.Compare(i, "." + j, True) = 0 Then
                    ' Removes only the open command that Connect wrote; the extension key keeps its
                    ' other values and handlers.
                    Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(String.Format(MySubKey, j), False)
                    Exit For
                End If
            Next
        Next
        ' False again, so disconnecting twice raises no error.
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("*\shell\BravoVel Tamara Viewer", False)
    End Sub

    Private Sub tsbtnShowCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShowCurrent.Click
        Dim ClassesRootKey As Microsoft.Win32.RegistryKey
        ClassesRootKey = My.Computer.Registry.ClassesRoot

        'Get list of subkeys in HKEY_CLASSES_ROOT
        Dim SubKeyNames() As String = ClassesRootKey.GetSubKeyNames
        'Get list of FileExtensions stored in User Settings
        Dim SettingsFileExtensions As String = My.Settings.FileExtensions
        ' Later used for the exact match that follows the substring pre-check.
        Dim splitSettingsFileExtensions() As String = Split(SettingsFileExtensions, ",")

        Dim k As String
        txtInfo.Text = ""
        For Each k In SubKeyNames
            If k.StartsWith(".") Then
                'Search in SettingsFileExtensions for wanted extension
                ' Mono keeps registry key names in lower case, hence no case in these comparisons.
                If SettingsFileExtensions.ToLower.Contains(Replace(k, ".", "").ToLower) Then
                    'Check extension against the given values
                    Dim j As String
                    For Each j In splitSettingsFileExtensions
                        If String.Compare(k, "." + j, True) = 0 Then
                            'SubKey 1:
                            Dim ExtKey As Microsoft.Win32.RegistryKey = ClassesRootKey.OpenSubKey(k, False)

                            'SubKey 2:
                            Dim NextSubKeyNames() As String = ExtKey.GetSubKeyNames
                            ' Always follows the first listed subkey until it reaches a key with
                            ' no subkeys, for example ".txt\shell\open\command". Each parent is
                            ' closed as the walk moves down, so only one handle stays open.
                            While NextSubKeyNames.Length > 0
                                Dim ParentKey As Microsoft.Win32.RegistryKey = ExtKey
                                ExtKey = ExtKey.OpenSubKey(NextSubKeyNames(0))
                                ParentKey.Close()
                                NextSubKeyNames = ExtKey.GetSubKeyNames
                            End While
                            ' A leaf without a default value (an emptied open verb, OpenWithProgids)
                            ' adds an empty line.
                            txtInfo.Text += vbNewLine + CStr(ExtKey.GetValue(""))
                            ExtKey.Close()
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub SaveChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChangesToolStripMenuItem.Click
        ' Line is declared outside the loop so the Catch can name the row whose value was refused.
        Dim Line As DataGridViewRow = lstSettings.Rows(0)

        Try
            For Each Line In lstSettings.Rows
                ' The loop stops at the first value the settings indexer rejects, and rows before
                ' it keep their new values.
                My.Settings(Line.Cells(0).Value.ToString) = Line.Cells(1).Value
            Next
        Catch ex As Exception
            MsgBox("Value in " + Line.Cells(0).Value.ToString + " is wrong.")
        End Try
    End Sub

    Private Sub lstSettings_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles lstSettings.DataError
        ' Names the setting on the current row, since the faulty cell is the one being edited.
        MsgBox("Value in " + lstSettings.Rows(lstSettings.CurrentRow.Index).Cells(0).Value.ToString + " is wrong.")
        ' Mono commits the edit again each time the window is activated after the box, so the
        ' wrong value is dropped here; otherwise the box comes back without end.
        lstSettings.CancelEdit()
    End Sub

End Class
