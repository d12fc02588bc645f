<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_Settings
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_Settings))
        Me.lstSettings = New System.Windows.Forms.DataGridView
        Me.S_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Value = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsDropDown = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnDisconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnShowCurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtInfo = New System.Windows.Forms.TextBox
        CType(Me.lstSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstSettings
        '
        Me.lstSettings.AllowUserToAddRows = False
        Me.lstSettings.AllowUserToDeleteRows = False
        Me.lstSettings.AllowUserToOrderColumns = True
        Me.lstSettings.AllowUserToResizeColumns = False
        Me.lstSettings.AllowUserToResizeRows = False
        Me.lstSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSettings.BackgroundColor = System.Drawing.SystemColors.Control
        Me.lstSettings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstSettings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.S_Name, Me.S_Value})
        Me.lstSettings.GridColor = System.Drawing.SystemColors.Control
        Me.lstSettings.Location = New System.Drawing.Point(0, 101)
        Me.lstSettings.Name = "lstSettings"
        Me.lstSettings.RowHeadersVisible = False
        Me.lstSettings.Size = New System.Drawing.Size(478, 247)
        Me.lstSettings.TabIndex = 0
        '
        'S_Name
        '
        Me.S_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.S_Name.DefaultCellStyle = DataGridViewCellStyle1
        Me.S_Name.FillWeight = 30.0!
        Me.S_Name.Frozen = True
        Me.S_Name.HeaderText = "Name"
        Me.S_Name.MaxInputLength = 256
        Me.S_Name.Name = "S_Name"
        Me.S_Name.Width = 121
        '
        'S_Value
        '
        Me.S_Value.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.S_Value.FillWeight = 70.0!
        Me.S_Value.HeaderText = "Value"
        Me.S_Value.MaxInputLength = 256
        Me.S_Value.Name = "S_Value"
        Me.S_Value.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.S_Value.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsDropDown})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(478, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsDropDown
        '
        Me.tsDropDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnConnect, Me.tsbtnDisconnect, Me.tsbtnShowCurrent, Me.SaveChangesToolStripMenuItem})
        Me.tsDropDown.Image = CType(resources.GetObject("tsDropDown.Image"), System.Drawing.Image)
        Me.tsDropDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDropDown.Name = "tsDropDown"
        Me.tsDropDown.Size = New System.Drawing.Size(45, 22)
        Me.tsDropDown.Text = "&Tools"
        '
        'tsbtnConnect
        '
        Me.tsbtnConnect.Name = "tsbtnConnect"
        Me.tsbtnConnect.Size = New System.Drawing.Size(211, 22)
        Me.tsbtnConnect.Text = "&Connect File Extensions"
        '
        'tsbtnDisconnect
        '
        Me.tsbtnDisconnect.Name = "tsbtnDisconnect"
        Me.tsbtnDisconnect.Size = New System.Drawing.Size(211, 22)
        Me.tsbtnDisconnect.Text = "Disconnect File Extensions"
        '
        'tsbtnShowCurrent
        '
        Me.tsbtnShowCurrent.Name = "tsbtnShowCurrent"
        Me.tsbtnShowCurrent.Size = New System.Drawing.Size(211, 22)
        Me.tsbtnShowCurrent.Text = "S&how current connections"
        '
        'SaveChangesToolStripMenuItem
        '
        Me.SaveChangesToolStripMenuItem.Name = "SaveChangesToolStripMenuItem"
        Me.SaveChangesToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.SaveChangesToolStripMenuItem.Text = "&Save Changes"
        '
        'txtInfo
        '
        Me.txtInfo.Location = New System.Drawing.Point(0, 33)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInfo.Size = New System.Drawing.Size(478, 62)
        Me.txtInfo.TabIndex = 2
        '
        'f_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(478, 348)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lstSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "f_Settings"
        Me.ShowInTaskbar = False
        Me.Text = "Settings"
        CType(Me.lstSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSettings As System.Windows.Forms.DataGridView
    Friend WithEvents S_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents tsDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbtnConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnDisconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnShowCurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
