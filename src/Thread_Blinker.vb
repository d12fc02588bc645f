Public Class Thread_Blinker
    Private _Stop As Boolean = False
    Private _ShowHide As Boolean = True

    Private _MyControl As System.Windows.Forms.ToolStripStatusLabel
    Private _MyText As String

    Sub New(ByVal MyControl As System.Windows.Forms.ToolStripStatusLabel, ByVal MyText As String)
        _MyControl = MyControl
        _MyText = MyText
    End Sub

    Sub Blinktext()
        Dim TimeOld As Integer = Now.Millisecond
        ' Runs until StopBlink sets _Stop.
        Do While _Stop = False
            ' Now.Millisecond restarts at 0 every second, so the time since the last toggle is
            ' counted modulo 1000; a toggle above 599 waits its 300 ms past the wrap as well.
            If (Now.Millisecond - TimeOld + 1000) Mod 1000 > 300 Then
                ' _ShowHide starts True, so the first toggle shows the text.
                ' The label is set on its owner's thread: under Mono, text set from this thread
                ' corrupts the drawing of the window (seen as a crash in libgdiplus).
                If _ShowHide Then
                    _ShowHide = False
                    _MyControl.Owner.Invoke(New Action(Sub() _MyControl.Text = _MyText))
                Else
                    _ShowHide = True
                    _MyControl.Owner.Invoke(New Action(Sub() _MyControl.Text = ""))
                End If
                TimeOld = Now.Millisecond
            End If
        Loop
    End Sub

    Sub StopBlink()
        _Stop = True
    End Sub


End Class
