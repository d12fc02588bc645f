''' <summary>
''' Modal dialog that shows each given card string as one row of a grid and closes reporting OK or
''' Cancel to the caller.
''' </summary>
Public Class f_Cardinfo

    Public Sub New(ByVal Cards As List(Of String))
        ' Set before InitializeComponent so that localized designer resources load in the
        ' configured language.
        My.Application.ChangeUICulture(My.Settings.Language)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        For Each card As String In Cards
            ' Each string fills the first cell of a new row; an empty list leaves the grid empty.
            dgvCards.Rows.Add(card)
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The caller of ShowDialog reads this value after Close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
