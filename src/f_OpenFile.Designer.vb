<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_OpenFile
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_OpenFile))
        Me.lvDirectories = New System.Windows.Forms.ListView()
        Me.ilIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tsExplore = New System.Windows.Forms.ToolStrip()
        Me.tsDrives = New System.Windows.Forms.ToolStripComboBox()
        Me.tsUp = New System.Windows.Forms.ToolStripButton()
        Me.tsM1 = New System.Windows.Forms.ToolStripButton()
        Me.tsM2 = New System.Windows.Forms.ToolStripButton()
        Me.tsSearchText = New System.Windows.Forms.ToolStripTextBox()
        Me.tsExplore.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvDirectories
        '
        resources.ApplyResources(Me.lvDirectories, "lvDirectories")
        Me.lvDirectories.Name = "lvDirectories"
        Me.lvDirectories.SmallImageList = Me.ilIcons
        Me.lvDirectories.UseCompatibleStateImageBehavior = False
        Me.lvDirectories.View = System.Windows.Forms.View.List
        '
        'ilIcons
        '
        Me.ilIcons.ImageStream = CType(resources.GetObject("ilIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ilIcons.Images.SetKeyName(0, "ico_IMGEXP0005.ico")
        Me.ilIcons.Images.SetKeyName(1, "icoFolderClose.ico")
        Me.ilIcons.Images.SetKeyName(2, "ico_IMGEXP0004.ico")
        Me.ilIcons.Images.SetKeyName(3, "onefile.ico")
        Me.ilIcons.Images.SetKeyName(4, "onefile2.PNG")
        '
        'tsExplore
        '
        Me.tsExplore.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsExplore.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsDrives, Me.tsUp, Me.tsM1, Me.tsM2, Me.tsSearchText})
        resources.ApplyResources(Me.tsExplore, "tsExplore")
        Me.tsExplore.Name = "tsExplore"
        '
        'tsDrives
        '
        resources.ApplyResources(Me.tsDrives, "tsDrives")
        Me.tsDrives.Name = "tsDrives"
        '
        'tsUp
        '
        Me.tsUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsUp.Image = My.Resources.Resources.OneUp1
        resources.ApplyResources(Me.tsUp, "tsUp")
        Me.tsUp.Name = "tsUp"
        '
        'tsM1
        '
        Me.tsM1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsM1.Image = My.Resources.Resources.M1
        resources.ApplyResources(Me.tsM1, "tsM1")
        Me.tsM1.Name = "tsM1"
        '
        'tsM2
        '
        Me.tsM2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsM2.Image = My.Resources.Resources.M2
        resources.ApplyResources(Me.tsM2, "tsM2")
        Me.tsM2.Name = "tsM2"
        '
        'tsSearchText
        '
        Me.tsSearchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tsSearchText, "tsSearchText")
        Me.tsSearchText.Name = "tsSearchText"
        '
        'f_OpenFile
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tsExplore)
        Me.Controls.Add(Me.lvDirectories)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "f_OpenFile"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Tag = " "
        Me.tsExplore.ResumeLayout(False)
        Me.tsExplore.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvDirectories As System.Windows.Forms.ListView
    Friend WithEvents ilIcons As System.Windows.Forms.ImageList
    Friend WithEvents tsExplore As System.Windows.Forms.ToolStrip
    Friend WithEvents tsDrives As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsM1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsM2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSearchText As System.Windows.Forms.ToolStripTextBox
End Class
