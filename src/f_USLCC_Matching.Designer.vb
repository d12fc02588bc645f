<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_USLCC_Matching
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_USLCC_Matching))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.scGridsContainer = New System.Windows.Forms.SplitContainer
        Me.tsTamara = New System.Windows.Forms.ToolStrip
        Me.tsbtnShowAllTamara = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTamaraFields = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnResizeT = New System.Windows.Forms.ToolStripButton
        Me.tsbtnLCCs = New System.Windows.Forms.ToolStripButton
        Me.stTamara = New System.Windows.Forms.StatusStrip
        Me.lblTamara = New System.Windows.Forms.ToolStripStatusLabel
        Me.dgvTAM = New System.Windows.Forms.DataGridView
        Me.tsPICT = New System.Windows.Forms.ToolStrip
        Me.tsbtnShowAllPict = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPICTFields = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnResizeP = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnReGenerateKeyPICT = New System.Windows.Forms.ToolStripButton
        Me.tsbtnOpenPICTFile = New System.Windows.Forms.ToolStripButton
        Me.tsbtnUndo = New System.Windows.Forms.ToolStripButton
        Me.tsbtnSettings = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsFieldSeparator = New System.Windows.Forms.ToolStripComboBox
        Me.tsDateFormat = New System.Windows.Forms.ToolStripComboBox
        Me.tsbtnColor = New System.Windows.Forms.ToolStripButton
        Me.stPICT = New System.Windows.Forms.StatusStrip
        Me.lblPICT = New System.Windows.Forms.ToolStripStatusLabel
        Me.dgvPICT = New System.Windows.Forms.DataGridView
        Me.SplitCOuter = New System.Windows.Forms.SplitContainer
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbtnMatch = New System.Windows.Forms.ToolStripButton
        Me.tsbtnMiniUpload = New System.Windows.Forms.ToolStripButton
        Me.dgvMini = New System.Windows.Forms.DataGridView
        Me.CreditCard = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TicketNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Segment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Passenger = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InvoiceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AU = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RZ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.clDlg = New System.Windows.Forms.ColorDialog
        Me.scGridsContainer.Panel1.SuspendLayout()
        Me.scGridsContainer.Panel2.SuspendLayout()
        Me.scGridsContainer.SuspendLayout()
        Me.tsTamara.SuspendLayout()
        Me.stTamara.SuspendLayout()
        CType(Me.dgvTAM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsPICT.SuspendLayout()
        Me.stPICT.SuspendLayout()
        CType(Me.dgvPICT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitCOuter.Panel1.SuspendLayout()
        Me.SplitCOuter.Panel2.SuspendLayout()
        Me.SplitCOuter.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvMini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'scGridsContainer
        '
        Me.scGridsContainer.AccessibleDescription = Nothing
        Me.scGridsContainer.AccessibleName = Nothing
        resources.ApplyResources(Me.scGridsContainer, "scGridsContainer")
        Me.scGridsContainer.BackgroundImage = Nothing
        Me.scGridsContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.scGridsContainer.Font = Nothing
        Me.scGridsContainer.Name = "scGridsContainer"
        '
        'scGridsContainer.Panel1
        '
        Me.scGridsContainer.Panel1.AccessibleDescription = Nothing
        Me.scGridsContainer.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.scGridsContainer.Panel1, "scGridsContainer.Panel1")
        Me.scGridsContainer.Panel1.BackgroundImage = Nothing
        Me.scGridsContainer.Panel1.Controls.Add(Me.tsTamara)
        Me.scGridsContainer.Panel1.Controls.Add(Me.stTamara)
        Me.scGridsContainer.Panel1.Controls.Add(Me.dgvTAM)
        Me.scGridsContainer.Panel1.Font = Nothing
        '
        'scGridsContainer.Panel2
        '
        Me.scGridsContainer.Panel2.AccessibleDescription = Nothing
        Me.scGridsContainer.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.scGridsContainer.Panel2, "scGridsContainer.Panel2")
        Me.scGridsContainer.Panel2.BackgroundImage = Nothing
        Me.scGridsContainer.Panel2.Controls.Add(Me.tsPICT)
        Me.scGridsContainer.Panel2.Controls.Add(Me.stPICT)
        Me.scGridsContainer.Panel2.Controls.Add(Me.dgvPICT)
        Me.scGridsContainer.Panel2.Font = Nothing
        '
        'tsTamara
        '
        Me.tsTamara.AccessibleDescription = Nothing
        Me.tsTamara.AccessibleName = Nothing
        resources.ApplyResources(Me.tsTamara, "tsTamara")
        Me.tsTamara.BackgroundImage = Nothing
        Me.tsTamara.Font = Nothing
        Me.tsTamara.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnShowAllTamara, Me.tsbtnTamaraFields, Me.tsbtnResizeT, Me.tsbtnLCCs})
        Me.tsTamara.Name = "tsTamara"
        '
        'tsbtnShowAllTamara
        '
        Me.tsbtnShowAllTamara.AccessibleDescription = Nothing
        Me.tsbtnShowAllTamara.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnShowAllTamara, "tsbtnShowAllTamara")
        Me.tsbtnShowAllTamara.BackgroundImage = Nothing
        Me.tsbtnShowAllTamara.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShowAllTamara.Image = My.Resources.Resources.transparent
        Me.tsbtnShowAllTamara.Name = "tsbtnShowAllTamara"
        '
        'tsbtnTamaraFields
        '
        Me.tsbtnTamaraFields.AccessibleDescription = Nothing
        Me.tsbtnTamaraFields.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnTamaraFields, "tsbtnTamaraFields")
        Me.tsbtnTamaraFields.BackgroundImage = Nothing
        Me.tsbtnTamaraFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnTamaraFields.Name = "tsbtnTamaraFields"
        '
        'tsbtnResizeT
        '
        Me.tsbtnResizeT.AccessibleDescription = Nothing
        Me.tsbtnResizeT.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnResizeT, "tsbtnResizeT")
        Me.tsbtnResizeT.BackgroundImage = Nothing
        Me.tsbtnResizeT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnResizeT.Image = My.Resources.Resources.FitSize
        Me.tsbtnResizeT.Name = "tsbtnResizeT"
        '
        'tsbtnLCCs
        '
        Me.tsbtnLCCs.AccessibleDescription = Nothing
        Me.tsbtnLCCs.AccessibleName = Nothing
        Me.tsbtnLCCs.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnLCCs, "tsbtnLCCs")
        Me.tsbtnLCCs.BackgroundImage = Nothing
        Me.tsbtnLCCs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnLCCs.Name = "tsbtnLCCs"
        '
        'stTamara
        '
        Me.stTamara.AccessibleDescription = Nothing
        Me.stTamara.AccessibleName = Nothing
        resources.ApplyResources(Me.stTamara, "stTamara")
        Me.stTamara.BackgroundImage = Nothing
        Me.stTamara.Font = Nothing
        Me.stTamara.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTamara})
        Me.stTamara.Name = "stTamara"
        Me.stTamara.SizingGrip = False
        '
        'lblTamara
        '
        Me.lblTamara.AccessibleDescription = Nothing
        Me.lblTamara.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTamara, "lblTamara")
        Me.lblTamara.BackgroundImage = Nothing
        Me.lblTamara.Name = "lblTamara"
        '
        'dgvTAM
        '
        Me.dgvTAM.AccessibleDescription = Nothing
        Me.dgvTAM.AccessibleName = Nothing
        Me.dgvTAM.AllowUserToAddRows = False
        resources.ApplyResources(Me.dgvTAM, "dgvTAM")
        Me.dgvTAM.BackgroundImage = Nothing
        Me.dgvTAM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTAM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTAM.Font = Nothing
        Me.dgvTAM.MultiSelect = False
        Me.dgvTAM.Name = "dgvTAM"
        Me.dgvTAM.ReadOnly = True
        Me.dgvTAM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tsPICT
        '
        Me.tsPICT.AccessibleDescription = Nothing
        Me.tsPICT.AccessibleName = Nothing
        resources.ApplyResources(Me.tsPICT, "tsPICT")
        Me.tsPICT.BackgroundImage = Nothing
        Me.tsPICT.Font = Nothing
        Me.tsPICT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnShowAllPict, Me.tsbtnPICTFields, Me.tsbtnResizeP, Me.ToolStripSeparator1, Me.tsbtnReGenerateKeyPICT, Me.tsbtnOpenPICTFile, Me.tsbtnUndo, Me.tsbtnSettings})
        Me.tsPICT.Name = "tsPICT"
        '
        'tsbtnShowAllPict
        '
        Me.tsbtnShowAllPict.AccessibleDescription = Nothing
        Me.tsbtnShowAllPict.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnShowAllPict, "tsbtnShowAllPict")
        Me.tsbtnShowAllPict.BackgroundImage = Nothing
        Me.tsbtnShowAllPict.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShowAllPict.Image = My.Resources.Resources.transparent
        Me.tsbtnShowAllPict.Name = "tsbtnShowAllPict"
        '
        'tsbtnPICTFields
        '
        Me.tsbtnPICTFields.AccessibleDescription = Nothing
        Me.tsbtnPICTFields.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnPICTFields, "tsbtnPICTFields")
        Me.tsbtnPICTFields.BackgroundImage = Nothing
        Me.tsbtnPICTFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnPICTFields.Name = "tsbtnPICTFields"
        '
        'tsbtnResizeP
        '
        Me.tsbtnResizeP.AccessibleDescription = Nothing
        Me.tsbtnResizeP.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnResizeP, "tsbtnResizeP")
        Me.tsbtnResizeP.BackgroundImage = Nothing
        Me.tsbtnResizeP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnResizeP.Image = My.Resources.Resources.FitSize
        Me.tsbtnResizeP.Name = "tsbtnResizeP"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AccessibleDescription = Nothing
        Me.ToolStripSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsbtnReGenerateKeyPICT
        '
        Me.tsbtnReGenerateKeyPICT.AccessibleDescription = Nothing
        Me.tsbtnReGenerateKeyPICT.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnReGenerateKeyPICT, "tsbtnReGenerateKeyPICT")
        Me.tsbtnReGenerateKeyPICT.BackgroundImage = Nothing
        Me.tsbtnReGenerateKeyPICT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnReGenerateKeyPICT.Image = My.Resources.Resources.Key_Re
        Me.tsbtnReGenerateKeyPICT.Name = "tsbtnReGenerateKeyPICT"
        '
        'tsbtnOpenPICTFile
        '
        Me.tsbtnOpenPICTFile.AccessibleDescription = Nothing
        Me.tsbtnOpenPICTFile.AccessibleName = Nothing
        Me.tsbtnOpenPICTFile.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnOpenPICTFile, "tsbtnOpenPICTFile")
        Me.tsbtnOpenPICTFile.BackgroundImage = Nothing
        Me.tsbtnOpenPICTFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpenPICTFile.Image = My.Resources.Resources.read
        Me.tsbtnOpenPICTFile.Name = "tsbtnOpenPICTFile"
        '
        'tsbtnUndo
        '
        Me.tsbtnUndo.AccessibleDescription = Nothing
        Me.tsbtnUndo.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnUndo, "tsbtnUndo")
        Me.tsbtnUndo.BackgroundImage = Nothing
        Me.tsbtnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnUndo.Image = My.Resources.Resources.UndoMemo
        Me.tsbtnUndo.Name = "tsbtnUndo"
        '
        'tsbtnSettings
        '
        Me.tsbtnSettings.AccessibleDescription = Nothing
        Me.tsbtnSettings.AccessibleName = Nothing
        Me.tsbtnSettings.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnSettings, "tsbtnSettings")
        Me.tsbtnSettings.BackgroundImage = Nothing
        Me.tsbtnSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFieldSeparator, Me.tsDateFormat, Me.tsbtnColor})
        Me.tsbtnSettings.Name = "tsbtnSettings"
        '
        'tsFieldSeparator
        '
        Me.tsFieldSeparator.AccessibleDescription = Nothing
        Me.tsFieldSeparator.AccessibleName = Nothing
        Me.tsFieldSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsFieldSeparator.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("tsFieldSeparator.AutoCompleteCustomSource"), resources.GetString("tsFieldSeparator.AutoCompleteCustomSource1")})
        resources.ApplyResources(Me.tsFieldSeparator, "tsFieldSeparator")
        Me.tsFieldSeparator.Items.AddRange(New Object() {resources.GetString("tsFieldSeparator.Items"), resources.GetString("tsFieldSeparator.Items1")})
        Me.tsFieldSeparator.Name = "tsFieldSeparator"
        '
        'tsDateFormat
        '
        Me.tsDateFormat.AccessibleDescription = Nothing
        Me.tsDateFormat.AccessibleName = Nothing
        Me.tsDateFormat.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsDateFormat, "tsDateFormat")
        Me.tsDateFormat.Items.AddRange(New Object() {resources.GetString("tsDateFormat.Items"), resources.GetString("tsDateFormat.Items1")})
        Me.tsDateFormat.Name = "tsDateFormat"
        '
        'tsbtnColor
        '
        Me.tsbtnColor.AccessibleDescription = Nothing
        Me.tsbtnColor.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnColor, "tsbtnColor")
        Me.tsbtnColor.BackgroundImage = Nothing
        Me.tsbtnColor.Image = My.Resources.Resources.Colours
        Me.tsbtnColor.Name = "tsbtnColor"
        '
        'stPICT
        '
        Me.stPICT.AccessibleDescription = Nothing
        Me.stPICT.AccessibleName = Nothing
        resources.ApplyResources(Me.stPICT, "stPICT")
        Me.stPICT.BackgroundImage = Nothing
        Me.stPICT.Font = Nothing
        Me.stPICT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPICT})
        Me.stPICT.Name = "stPICT"
        Me.stPICT.SizingGrip = False
        '
        'lblPICT
        '
        Me.lblPICT.AccessibleDescription = Nothing
        Me.lblPICT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPICT, "lblPICT")
        Me.lblPICT.BackgroundImage = Nothing
        Me.lblPICT.Name = "lblPICT"
        '
        'dgvPICT
        '
        Me.dgvPICT.AccessibleDescription = Nothing
        Me.dgvPICT.AccessibleName = Nothing
        Me.dgvPICT.AllowDrop = True
        Me.dgvPICT.AllowUserToAddRows = False
        Me.dgvPICT.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.dgvPICT, "dgvPICT")
        Me.dgvPICT.BackgroundImage = Nothing
        Me.dgvPICT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPICT.Font = Nothing
        Me.dgvPICT.Name = "dgvPICT"
        '
        'SplitCOuter
        '
        Me.SplitCOuter.AccessibleDescription = Nothing
        Me.SplitCOuter.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitCOuter, "SplitCOuter")
        Me.SplitCOuter.BackgroundImage = Nothing
        Me.SplitCOuter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitCOuter.Font = Nothing
        Me.SplitCOuter.Name = "SplitCOuter"
        '
        'SplitCOuter.Panel1
        '
        Me.SplitCOuter.Panel1.AccessibleDescription = Nothing
        Me.SplitCOuter.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitCOuter.Panel1, "SplitCOuter.Panel1")
        Me.SplitCOuter.Panel1.BackgroundImage = Nothing
        Me.SplitCOuter.Panel1.Controls.Add(Me.scGridsContainer)
        Me.SplitCOuter.Panel1.Font = Nothing
        '
        'SplitCOuter.Panel2
        '
        Me.SplitCOuter.Panel2.AccessibleDescription = Nothing
        Me.SplitCOuter.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitCOuter.Panel2, "SplitCOuter.Panel2")
        Me.SplitCOuter.Panel2.BackgroundImage = Nothing
        Me.SplitCOuter.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitCOuter.Panel2.Controls.Add(Me.dgvMini)
        Me.SplitCOuter.Panel2.Font = Nothing
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = Nothing
        Me.ToolStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.ToolStrip1.Font = Nothing
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnMatch, Me.tsbtnMiniUpload})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbtnMatch
        '
        Me.tsbtnMatch.AccessibleDescription = Nothing
        Me.tsbtnMatch.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnMatch, "tsbtnMatch")
        Me.tsbtnMatch.BackgroundImage = Nothing
        Me.tsbtnMatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnMatch.Image = My.Resources.Resources.Matchlist1
        Me.tsbtnMatch.Name = "tsbtnMatch"
        '
        'tsbtnMiniUpload
        '
        Me.tsbtnMiniUpload.AccessibleDescription = Nothing
        Me.tsbtnMiniUpload.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbtnMiniUpload, "tsbtnMiniUpload")
        Me.tsbtnMiniUpload.BackgroundImage = Nothing
        Me.tsbtnMiniUpload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnMiniUpload.Image = My.Resources.Resources.execute
        Me.tsbtnMiniUpload.Name = "tsbtnMiniUpload"
        '
        'dgvMini
        '
        Me.dgvMini.AccessibleDescription = Nothing
        Me.dgvMini.AccessibleName = Nothing
        resources.ApplyResources(Me.dgvMini, "dgvMini")
        Me.dgvMini.BackgroundImage = Nothing
        Me.dgvMini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMini.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CreditCard, Me.TicketNumber, Me.Segment, Me.Passenger, Me.InvoiceNumber, Me.PK, Me.DS, Me.KS, Me.AE, Me.IK, Me.BD, Me.PR, Me.AU, Me.AK, Me.RZ})
        Me.dgvMini.Font = Nothing
        Me.dgvMini.Name = "dgvMini"
        '
        'CreditCard
        '
        resources.ApplyResources(Me.CreditCard, "CreditCard")
        Me.CreditCard.Name = "CreditCard"
        '
        'TicketNumber
        '
        resources.ApplyResources(Me.TicketNumber, "TicketNumber")
        Me.TicketNumber.Name = "TicketNumber"
        '
        'Segment
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Segment.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Segment, "Segment")
        Me.Segment.Name = "Segment"
        '
        'Passenger
        '
        resources.ApplyResources(Me.Passenger, "Passenger")
        Me.Passenger.Name = "Passenger"
        '
        'InvoiceNumber
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.InvoiceNumber.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.InvoiceNumber, "InvoiceNumber")
        Me.InvoiceNumber.Name = "InvoiceNumber"
        '
        'PK
        '
        resources.ApplyResources(Me.PK, "PK")
        Me.PK.Name = "PK"
        '
        'DS
        '
        resources.ApplyResources(Me.DS, "DS")
        Me.DS.Name = "DS"
        '
        'KS
        '
        resources.ApplyResources(Me.KS, "KS")
        Me.KS.Name = "KS"
        '
        'AE
        '
        resources.ApplyResources(Me.AE, "AE")
        Me.AE.Name = "AE"
        '
        'IK
        '
        resources.ApplyResources(Me.IK, "IK")
        Me.IK.Name = "IK"
        '
        'BD
        '
        resources.ApplyResources(Me.BD, "BD")
        Me.BD.Name = "BD"
        '
        'PR
        '
        resources.ApplyResources(Me.PR, "PR")
        Me.PR.Name = "PR"
        '
        'AU
        '
        resources.ApplyResources(Me.AU, "AU")
        Me.AU.Name = "AU"
        '
        'AK
        '
        resources.ApplyResources(Me.AK, "AK")
        Me.AK.Name = "AK"
        '
        'RZ
        '
        resources.ApplyResources(Me.RZ, "RZ")
        Me.RZ.Name = "RZ"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AccessibleDescription = Nothing
        Me.StatusStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.BackgroundImage = Nothing
        Me.StatusStrip1.Font = Nothing
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatusLabel})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'tsStatusLabel
        '
        Me.tsStatusLabel.AccessibleDescription = Nothing
        Me.tsStatusLabel.AccessibleName = Nothing
        resources.ApplyResources(Me.tsStatusLabel, "tsStatusLabel")
        Me.tsStatusLabel.BackgroundImage = Nothing
        Me.tsStatusLabel.Name = "tsStatusLabel"
        Me.tsStatusLabel.Spring = True
        '
        'f_USLCC_Matching
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.SplitCOuter)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = Nothing
        Me.Name = "f_USLCC_Matching"
        Me.scGridsContainer.Panel1.ResumeLayout(False)
        Me.scGridsContainer.Panel1.PerformLayout()
        Me.scGridsContainer.Panel2.ResumeLayout(False)
        Me.scGridsContainer.Panel2.PerformLayout()
        Me.scGridsContainer.ResumeLayout(False)
        Me.tsTamara.ResumeLayout(False)
        Me.tsTamara.PerformLayout()
        Me.stTamara.ResumeLayout(False)
        Me.stTamara.PerformLayout()
        CType(Me.dgvTAM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsPICT.ResumeLayout(False)
        Me.tsPICT.PerformLayout()
        Me.stPICT.ResumeLayout(False)
        Me.stPICT.PerformLayout()
        CType(Me.dgvPICT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitCOuter.Panel1.ResumeLayout(False)
        Me.SplitCOuter.Panel2.ResumeLayout(False)
        Me.SplitCOuter.Panel2.PerformLayout()
        Me.SplitCOuter.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvMini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents scGridsContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvTAM As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPICT As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvMini As System.Windows.Forms.DataGridView
    Friend WithEvents CreditCard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TicketNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Passenger As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitCOuter As System.Windows.Forms.SplitContainer
    Friend WithEvents stTamara As System.Windows.Forms.StatusStrip
    Friend WithEvents lblTamara As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stPICT As System.Windows.Forms.StatusStrip
    Friend WithEvents lblPICT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsTamara As System.Windows.Forms.ToolStrip
    Friend WithEvents tsPICT As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnShowAllTamara As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTamaraFields As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbtnShowAllPict As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnPICTFields As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbtnResizeT As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnResizeP As System.Windows.Forms.ToolStripButton
    Friend WithEvents clDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents tsbtnReGenerateKeyPICT As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnOpenPICTFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnMatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnMiniUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnLCCs As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSettings As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsFieldSeparator As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsDateFormat As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbtnColor As System.Windows.Forms.ToolStripButton
End Class
