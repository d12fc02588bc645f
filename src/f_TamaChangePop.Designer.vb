<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_TamaChangePop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_TamaChangePop))
        Me.lstFieldNames = New System.Windows.Forms.ListBox
        Me.lblChooseField = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnESC = New System.Windows.Forms.Button
        Me.chkOverwrite = New System.Windows.Forms.CheckBox
        Me.btnAutoGenerate = New System.Windows.Forms.Button
        Me.chkServiceDescription = New System.Windows.Forms.CheckBox
        Me.dgvValue = New System.Windows.Forms.DataGridView
        Me.chkOnlyVisible = New System.Windows.Forms.CheckBox
        Me.lblTransactionType = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.btnReverseSign = New System.Windows.Forms.Button
        CType(Me.dgvValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstFieldNames
        '
        Me.lstFieldNames.FormattingEnabled = True
        resources.ApplyResources(Me.lstFieldNames, "lstFieldNames")
        Me.lstFieldNames.Name = "lstFieldNames"
        '
        'lblChooseField
        '
        resources.ApplyResources(Me.lblChooseField, "lblChooseField")
        Me.lblChooseField.Name = "lblChooseField"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnESC
        '
        Me.btnESC.BackColor = System.Drawing.SystemColors.Control
        Me.btnESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnESC.Image = My.Resources.Resources.escape
        resources.ApplyResources(Me.btnESC, "btnESC")
        Me.btnESC.Name = "btnESC"
        Me.btnESC.UseVisualStyleBackColor = False
        '
        'chkOverwrite
        '
        resources.ApplyResources(Me.chkOverwrite, "chkOverwrite")
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'btnAutoGenerate
        '
        Me.btnAutoGenerate.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnAutoGenerate, "btnAutoGenerate")
        Me.btnAutoGenerate.Name = "btnAutoGenerate"
        Me.btnAutoGenerate.UseVisualStyleBackColor = False
        '
        'chkServiceDescription
        '
        resources.ApplyResources(Me.chkServiceDescription, "chkServiceDescription")
        Me.chkServiceDescription.Name = "chkServiceDescription"
        Me.chkServiceDescription.UseVisualStyleBackColor = True
        '
        'dgvValue
        '
        Me.dgvValue.AllowUserToAddRows = False
        Me.dgvValue.AllowUserToDeleteRows = False
        Me.dgvValue.AllowUserToResizeColumns = False
        Me.dgvValue.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvValue, "dgvValue")
        Me.dgvValue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvValue.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvValue.Name = "dgvValue"
        Me.dgvValue.RowHeadersVisible = False
        Me.dgvValue.RowTemplate.Height = 18
        Me.dgvValue.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvValue.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'chkOnlyVisible
        '
        resources.ApplyResources(Me.chkOnlyVisible, "chkOnlyVisible")
        Me.chkOnlyVisible.Checked = True
        Me.chkOnlyVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyVisible.Name = "chkOnlyVisible"
        Me.chkOnlyVisible.UseVisualStyleBackColor = True
        '
        'lblTransactionType
        '
        resources.ApplyResources(Me.lblTransactionType, "lblTransactionType")
        Me.lblTransactionType.Name = "lblTransactionType"
        '
        'BackgroundWorker1
        '
        '
        'btnReverseSign
        '
        Me.btnReverseSign.BackColor = System.Drawing.SystemColors.Control
        Me.btnReverseSign.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnReverseSign, "btnReverseSign")
        Me.btnReverseSign.Name = "btnReverseSign"
        Me.btnReverseSign.UseVisualStyleBackColor = False
        '
        'f_TamaChangePop
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.lblTransactionType)
        Me.Controls.Add(Me.chkOnlyVisible)
        Me.Controls.Add(Me.dgvValue)
        Me.Controls.Add(Me.chkServiceDescription)
        Me.Controls.Add(Me.btnAutoGenerate)
        Me.Controls.Add(Me.chkOverwrite)
        Me.Controls.Add(Me.btnReverseSign)
        Me.Controls.Add(Me.btnESC)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblChooseField)
        Me.Controls.Add(Me.lstFieldNames)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "f_TamaChangePop"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TopMost = True
        CType(Me.dgvValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstFieldNames As System.Windows.Forms.ListBox
    Friend WithEvents lblChooseField As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnESC As System.Windows.Forms.Button
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents btnAutoGenerate As System.Windows.Forms.Button
    Friend WithEvents chkServiceDescription As System.Windows.Forms.CheckBox
    Friend WithEvents dgvValue As System.Windows.Forms.DataGridView
    Friend WithEvents chkOnlyVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblTransactionType As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnReverseSign As System.Windows.Forms.Button
End Class
