Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_FilesList
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Der Designer benötigt die Form zum Bearbeiten.
    'Bei der Bearbeitung mit dem Designer darf keine andere Methode verwendet werden. Der Editor
    'des Codes kann sich nicht mit dieser Methode befassen.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_FilesList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvLogicalFiles = New System.Windows.Forms.DataGridView()
        Me.InternalNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogicalNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TMerchant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransactionCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PhysicalFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxFilesList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsbtnOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnDeleteFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnShowOFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnOpenInEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnInternalEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnExternalEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsProgBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dgvLogicalFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxFilesList.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvLogicalFiles
        '
        Me.dgvLogicalFiles.AllowDrop = True
        Me.dgvLogicalFiles.AllowUserToAddRows = False
        Me.dgvLogicalFiles.AllowUserToDeleteRows = False
        Me.dgvLogicalFiles.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.dgvLogicalFiles, "dgvLogicalFiles")
        Me.dgvLogicalFiles.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLogicalFiles.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvLogicalFiles.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(153, 153, 153)
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.dgvLogicalFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLogicalFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLogicalFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.InternalNumber, Me.LogicalNumber, Me.TMerchant, Me.FileType, Me.Version, Me.TransactionCount, Me.PhysicalFile, Me.FileDate, Me.Path})
        Me.dgvLogicalFiles.ContextMenuStrip = Me.ctxFilesList
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.dgvLogicalFiles.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLogicalFiles.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dgvLogicalFiles.Name = "dgvLogicalFiles"
        Me.dgvLogicalFiles.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.dgvLogicalFiles.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvLogicalFiles.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.dgvLogicalFiles.RowsDefaultCellStyle = DataGridViewCellStyle7
        ' Mono draws no cell text in rows of 16 pixels with its fonts.
        Me.dgvLogicalFiles.RowTemplate.Height = 18
        Me.dgvLogicalFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'InternalNumber
        '
        Me.InternalNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.InternalNumber.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.InternalNumber, "InternalNumber")
        Me.InternalNumber.Name = "InternalNumber"
        Me.InternalNumber.ReadOnly = True
        '
        'LogicalNumber
        '
        Me.LogicalNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.LogicalNumber.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.LogicalNumber, "LogicalNumber")
        Me.LogicalNumber.MaxInputLength = 3
        Me.LogicalNumber.Name = "LogicalNumber"
        Me.LogicalNumber.ReadOnly = True
        Me.LogicalNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'TMerchant
        '
        Me.TMerchant.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TMerchant, "TMerchant")
        Me.TMerchant.Name = "TMerchant"
        Me.TMerchant.ReadOnly = True
        '
        'FileType
        '
        Me.FileType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.FileType, "FileType")
        Me.FileType.MaxInputLength = 1
        Me.FileType.Name = "FileType"
        Me.FileType.ReadOnly = True
        '
        'Version
        '
        Me.Version.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Version, "Version")
        Me.Version.MaxInputLength = 6
        Me.Version.Name = "Version"
        Me.Version.ReadOnly = True
        '
        'TransactionCount
        '
        Me.TransactionCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.TransactionCount.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.TransactionCount, "TransactionCount")
        Me.TransactionCount.MaxInputLength = 4
        Me.TransactionCount.Name = "TransactionCount"
        Me.TransactionCount.ReadOnly = True
        '
        'PhysicalFile
        '
        Me.PhysicalFile.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.PhysicalFile, "PhysicalFile")
        Me.PhysicalFile.Name = "PhysicalFile"
        Me.PhysicalFile.ReadOnly = True
        '
        'FileDate
        '
        Me.FileDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.FileDate, "FileDate")
        Me.FileDate.Name = "FileDate"
        Me.FileDate.ReadOnly = True
        '
        'Path
        '
        Me.Path.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Path, "Path")
        Me.Path.Name = "Path"
        Me.Path.ReadOnly = True
        '
        'ctxFilesList
        '
        Me.ctxFilesList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnOpenFile, Me.tsbtnDeleteFile, Me.tsbtnShowOFile, Me.tsbtnOpenInEditor})
        Me.ctxFilesList.Name = "ctxFilesList"
        resources.ApplyResources(Me.ctxFilesList, "ctxFilesList")
        '
        'tsbtnOpenFile
        '
        Me.tsbtnOpenFile.Image = My.Resources.Onefile
        Me.tsbtnOpenFile.Name = "tsbtnOpenFile"
        resources.ApplyResources(Me.tsbtnOpenFile, "tsbtnOpenFile")
        '
        'tsbtnDeleteFile
        '
        Me.tsbtnDeleteFile.Image = My.Resources.delete
        Me.tsbtnDeleteFile.Name = "tsbtnDeleteFile"
        resources.ApplyResources(Me.tsbtnDeleteFile, "tsbtnDeleteFile")
        '
        'tsbtnShowOFile
        '
        Me.tsbtnShowOFile.Image = My.Resources.searchtext
        Me.tsbtnShowOFile.Name = "tsbtnShowOFile"
        resources.ApplyResources(Me.tsbtnShowOFile, "tsbtnShowOFile")
        '
        'tsbtnOpenInEditor
        '
        Me.tsbtnOpenInEditor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnInternalEditor, Me.tsbtnExternalEditor})
        Me.tsbtnOpenInEditor.Name = "tsbtnOpenInEditor"
        resources.ApplyResources(Me.tsbtnOpenInEditor, "tsbtnOpenInEditor")
        '
        'tsbtnInternalEditor
        '
        Me.tsbtnInternalEditor.Name = "tsbtnInternalEditor"
        resources.ApplyResources(Me.tsbtnInternalEditor, "tsbtnInternalEditor")
        '
        'tsbtnExternalEditor
        '
        Me.tsbtnExternalEditor.Name = "tsbtnExternalEditor"
        resources.ApplyResources(Me.tsbtnExternalEditor, "tsbtnExternalEditor")
        '
        'StatusStrip
        '
        Me.StatusStrip.AllowItemReorder = True
        Me.StatusStrip.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProgBar, Me.tslStatus})
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Name = "StatusStrip"
        '
        'tsProgBar
        '
        Me.tsProgBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsProgBar, "tsProgBar")
        Me.tsProgBar.ForeColor = System.Drawing.Color.LimeGreen
        Me.tsProgBar.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.tsProgBar.Name = "tsProgBar"
        Me.tsProgBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'tslStatus
        '
        resources.ApplyResources(Me.tslStatus, "tslStatus")
        Me.tslStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.tslStatus.Name = "tslStatus"
        '
        'f_FilesList
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.dgvLogicalFiles)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "f_FilesList"
        CType(Me.dgvLogicalFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxFilesList.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvLogicalFiles As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsProgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents InternalNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogicalNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TMerchant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Version As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransactionCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PhysicalFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Path As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctxFilesList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsbtnShowOFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnOpenInEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnDeleteFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnInternalEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnExternalEditor As System.Windows.Forms.ToolStripMenuItem
End Class
