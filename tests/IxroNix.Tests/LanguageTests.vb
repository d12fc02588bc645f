''' <summary>The language choice and the administrator's encoding choice.</summary>
Public Class LanguageTests

    ''' <summary>
    ''' The settings instance is shared, so each test saves the values it changes and restores them
    ''' in Finally.
    ''' </summary>
    Private Shared ReadOnly S As Global.IxroNix.My.MySettings = Global.IxroNix.My.MySettings.Default

    <Fact>
    Public Sub ChoosingALanguageAsksToRestartAndAdminPasswordIsRefused()
        Dim oldLang = S.Language
        Ui.Run(Sub()
                   Try
                       S.Language = "en-GB"
                       Using boxes As New DialogAnswerer
                           Dim main = Ui.StartMain()
                           ' The queued No declines the restart question, so the stored language
                           ' stays en-GB.
                           boxes.Answers.Enqueue(DialogResult.No)
                           ' Index 1 is de-DE in the order the next test uses, different from the
                           ' stored en-GB, which is what raises the question.
                           main.tsComboLanguage.ComboBox.SelectedIndex = 1
                           Assert.Equal({"IxroNix | The program restarts in the new language. Go on?"}, boxes.Seen)
                           Assert.Equal("en-GB", S.Language)
                           ' A wrong password is queued for the input box; administrator mode
                           ' stays off and the encoding choice stays disabled.
                           boxes.Inputs.Enqueue("wrong")
                           main.tsAdmin.PerformClick()
                           Assert.False(main.tsComboEncoding.Enabled)
                           Assert.False(S.Administrator)
                           main.Close() : main.Dispose()
                       End Using
                   Finally
                       S.Language = oldLang
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub EachOfferedNameMapsToItsCulture()
        Dim oldLang = S.Language
        Ui.Run(Sub()
                   Try
                       Using boxes As New DialogAnswerer
                           Dim main = Ui.StartMain()
                           Dim cultures = {"en-GB", "de-DE", "fr-FR", "it-IT", "es-ES"}
                           ' Index i must map to cultures(i): because the stored language already
                           ' equals it, selecting it raises no message box.
                           For i = 0 To cultures.Length - 1
                               ' A name that maps to the stored culture asks nothing.
                               S.Language = cultures(i)
                               main.tsComboLanguage.ComboBox.SelectedIndex = i
                               Assert.Empty(boxes.Seen)
                           Next
                           main.Close() : main.Dispose()
                       End Using
                   Finally
                       S.Language = oldLang
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub MainWindowShowsTheStoredLanguage()
        Dim oldLang = S.Language
        Ui.Run(Sub()
                   ' The thread's UI culture is saved and restored in Finally, because the start
                   ' in de-DE is expected to show German texts.
                   Dim oldCulture = Threading.Thread.CurrentThread.CurrentUICulture
                   Try
                       S.Language = "de-DE"
                       Dim main = Ui.StartMain()
                       ' Menu and tooltip texts come out in German when the stored language is
                       ' de-DE.
                       Assert.Equal("Speichern unter", main.tsmSaveAs.Text)
                       Assert.Equal("Dateien einlesen (F2)", main.tsbtnRead.ToolTipText)
                       main.Close() : main.Dispose()
                   Finally
                       S.Language = oldLang
                       Threading.Thread.CurrentThread.CurrentUICulture = oldCulture
                   End Try
               End Sub)
    End Sub

End Class
