Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.IxroNix.f_Main
        End Sub
    End Class
End Namespace
