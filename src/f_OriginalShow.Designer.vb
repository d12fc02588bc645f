<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_OriginalShow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_OriginalShow))
        Me.mnuStrip = New System.Windows.Forms.MenuStrip
        Me.tsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnFind = New System.Windows.Forms.ToolStripMenuItem
        Me.txtRichText = New System.Windows.Forms.RichTextBox
        Me.mnuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuStrip
        '
        Me.mnuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMenu})
        Me.mnuStrip.Location = New System.Drawing.Point(0, 0)
        Me.mnuStrip.Name = "mnuStrip"
        Me.mnuStrip.Size = New System.Drawing.Size(420, 24)
        Me.mnuStrip.TabIndex = 1
        Me.mnuStrip.Text = "MenuStrip1"
        '
        'tsMenu
        '
        Me.tsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnSaveAs, Me.tsbtnFind})
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(50, 20)
        Me.tsMenu.Text = "File ..."
        '
        'tsbtnSaveAs
        '
        Me.tsbtnSaveAs.Name = "tsbtnSaveAs"
        Me.tsbtnSaveAs.Size = New System.Drawing.Size(138, 22)
        Me.tsbtnSaveAs.Text = "&Save as ..."
        '
        'tsbtnFind
        '
        Me.tsbtnFind.Name = "tsbtnFind"
        Me.tsbtnFind.Size = New System.Drawing.Size(138, 22)
        Me.tsbtnFind.Text = "&Find ..."
        '
        'txtRichText
        '
        Me.txtRichText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRichText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRichText.Location = New System.Drawing.Point(0, 24)
        Me.txtRichText.Name = "txtRichText"
        Me.txtRichText.Size = New System.Drawing.Size(420, 249)
        Me.txtRichText.TabIndex = 2
        Me.txtRichText.Text = ""
        Me.txtRichText.WordWrap = False
        '
        'f_OriginalShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 273)
        Me.Controls.Add(Me.txtRichText)
        Me.Controls.Add(Me.mnuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuStrip
        Me.Name = "f_OriginalShow"
        Me.Text = "Original File"
        Me.mnuStrip.ResumeLayout(False)
        Me.mnuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtRichText As System.Windows.Forms.RichTextBox
End Class
