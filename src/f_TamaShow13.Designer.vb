<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_TamaShow13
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
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_TamaShow13))
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lstDetail = New System.Windows.Forms.DataGridView()
        Me.lstError = New System.Windows.Forms.DataGridView()
        Me.ERow_Counter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorIndicator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstHeader = New System.Windows.Forms.DataGridView()
        Me.HRow_Counter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RECORD_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PARTNER_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PROCESSING_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FILE_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VERSION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COUNTRY_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ACQUIRER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcPage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CREDIT_CARD_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstTrailer = New System.Windows.Forms.DataGridView()
        Me.ROW_COUNTER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRecordtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Recordcount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ssTAM = New System.Windows.Forms.StatusStrip()
        Me.tsFilter = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tslStatusProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SConVertical = New System.Windows.Forms.SplitContainer()
        Me.lstServiceDescription = New System.Windows.Forms.DataGridView()
        Me.DSType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SConHorizontal = New System.Windows.Forms.SplitContainer()
        Me.N_Row_Number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Recordtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransactionType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cardnumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Expiry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ticketprefix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DOCUMENT_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PURCHASE_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRAVELLER_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_SIGN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrencyCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ApprovalCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Taxes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DomIndicator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IATACode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DepartureDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SERVICE_DESCRIPTION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_PK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_DS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_KS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_AE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_IK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_BD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_PR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_AU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_AK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBI_RZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.INVOICE_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Conj1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Conj2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Segment12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MatchingCriteria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tourcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FareBasis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AgencyInvoiceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransactionCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UsageCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_NON_VATABLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_VATABLE_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_1_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_1_PERCENTAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_1_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_VATABLE_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_2_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_2_PERCENTAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_2_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filler = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.lstDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstTrailer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssTAM.SuspendLayout()
        Me.SConVertical.Panel1.SuspendLayout()
        Me.SConVertical.Panel2.SuspendLayout()
        Me.SConVertical.SuspendLayout()
        CType(Me.lstServiceDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SConHorizontal.Panel1.SuspendLayout()
        Me.SConHorizontal.Panel2.SuspendLayout()
        Me.SConHorizontal.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDetail
        '
        Me.lstDetail.AllowDrop = True
        Me.lstDetail.AllowUserToAddRows = False
        Me.lstDetail.AllowUserToDeleteRows = False
        DataGridViewCellStyle64.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lstDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle64
        resources.ApplyResources(Me.lstDetail, "lstDetail")
        Me.lstDetail.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.lstDetail.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstDetail.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.NullValue = "#nothing#"
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.lstDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.N_Row_Number, Me.Recordtype, Me.TransactionType, Me.Cardnumber, Me.Expiry, Me.Ticketprefix, Me.DOCUMENT_NUMBER, Me.PURCHASE_DATE, Me.TRAVELLER_NAME, Me.TRANSACTION_SIGN, Me.TRANSACTION_AMOUNT, Me.CurrencyCode, Me.ApprovalCode, Me.Taxes, Me.DomIndicator, Me.IATACode, Me.DepartureDate, Me.SERVICE_DESCRIPTION, Me.DBI_PK, Me.DBI_DS, Me.DBI_KS, Me.DBI_AE, Me.DBI_IK, Me.DBI_BD, Me.DBI_PR, Me.DBI_AU, Me.DBI_AK, Me.DBI_RZ, Me.INVOICE_NUMBER, Me.OrderNo, Me.CustomerNo, Me.Conj1, Me.Segment5, Me.Segment6, Me.Segment7, Me.Segment8, Me.Conj2, Me.Segment9, Me.Segment10, Me.Segment11, Me.Segment12, Me.MatchingCriteria, Me.Tourcode, Me.FareBasis, Me.AgencyInvoiceNumber, Me.TransactionCode, Me.UsageCode, Me.MERCHANT_NAME, Me.NET_AMOUNT_NON_VATABLE, Me.NET_AMOUNT_VATABLE_1, Me.VAT_1_AMOUNT, Me.VAT_1_PERCENTAGE, Me.VAT_1_IND, Me.NET_AMOUNT_VATABLE_2, Me.VAT_2_AMOUNT, Me.VAT_2_PERCENTAGE, Me.VAT_2_IND, Me.Filler})
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstDetail.DefaultCellStyle = DataGridViewCellStyle45
        Me.lstDetail.GridColor = System.Drawing.SystemColors.Control
        Me.lstDetail.Name = "lstDetail"
        Me.lstDetail.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.lstDetail.RowTemplate.Height = 18
        Me.lstDetail.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'lstError
        '
        Me.lstError.AllowUserToAddRows = False
        Me.lstError.AllowUserToDeleteRows = False
        Me.lstError.AllowUserToResizeColumns = False
        Me.lstError.AllowUserToResizeRows = False
        Me.lstError.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstError.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstError.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(Me.lstError, "lstError")
        Me.lstError.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.lstError.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ERow_Counter, Me.ErrorIndicator, Me.ErrorNumber, Me.ErrorMessage})
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstError.DefaultCellStyle = DataGridViewCellStyle48
        Me.lstError.MinimumSize = New System.Drawing.Size(480, 80)
        Me.lstError.MultiSelect = False
        Me.lstError.Name = "lstError"
        Me.lstError.ReadOnly = True
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstError.RowHeadersDefaultCellStyle = DataGridViewCellStyle49
        Me.lstError.RowHeadersVisible = False
        Me.lstError.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.lstError.RowTemplate.Height = 18
        Me.lstError.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstError.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.lstError.StandardTab = True
        '
        'ERow_Counter
        '
        Me.ERow_Counter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.ERow_Counter, "ERow_Counter")
        Me.ERow_Counter.MaxInputLength = 4
        Me.ERow_Counter.Name = "ERow_Counter"
        Me.ERow_Counter.ReadOnly = True
        '
        'ErrorIndicator
        '
        Me.ErrorIndicator.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        resources.ApplyResources(Me.ErrorIndicator, "ErrorIndicator")
        Me.ErrorIndicator.MaxInputLength = 8
        Me.ErrorIndicator.Name = "ErrorIndicator"
        Me.ErrorIndicator.ReadOnly = True
        '
        'ErrorNumber
        '
        Me.ErrorNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        resources.ApplyResources(Me.ErrorNumber, "ErrorNumber")
        Me.ErrorNumber.MaxInputLength = 7
        Me.ErrorNumber.Name = "ErrorNumber"
        Me.ErrorNumber.ReadOnly = True
        '
        'ErrorMessage
        '
        Me.ErrorMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ErrorMessage, "ErrorMessage")
        Me.ErrorMessage.MaxInputLength = 200
        Me.ErrorMessage.Name = "ErrorMessage"
        Me.ErrorMessage.ReadOnly = True
        '
        'lstHeader
        '
        Me.lstHeader.AllowUserToAddRows = False
        Me.lstHeader.AllowUserToDeleteRows = False
        Me.lstHeader.AllowUserToOrderColumns = True
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.lstHeader, "lstHeader")
        Me.lstHeader.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lstHeader.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.lstHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HRow_Counter, Me.RECORD_TYPE, Me.PARTNER_ID, Me.PROCESSING_DATE, Me.FILE_TYPE, Me.VERSION, Me.COUNTRY_CODE, Me.ACQUIRER, Me.ProcPage, Me.CREDIT_CARD_IND})
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstHeader.DefaultCellStyle = DataGridViewCellStyle43
        Me.lstHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.lstHeader.GridColor = System.Drawing.SystemColors.Control
        Me.lstHeader.MinimumSize = New System.Drawing.Size(20, 20)
        Me.lstHeader.Name = "lstHeader"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.lstHeader.RowHeadersVisible = False
        Me.lstHeader.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.lstHeader.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstHeader.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.RowTemplate.Height = 18
        Me.lstHeader.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'HRow_Counter
        '
        Me.HRow_Counter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.HRow_Counter, "HRow_Counter")
        Me.HRow_Counter.MaxInputLength = 4
        Me.HRow_Counter.Name = "HRow_Counter"
        '
        'RECORD_TYPE
        '
        resources.ApplyResources(Me.RECORD_TYPE, "RECORD_TYPE")
        Me.RECORD_TYPE.MaxInputLength = 1
        Me.RECORD_TYPE.Name = "RECORD_TYPE"
        '
        'PARTNER_ID
        '
        Me.PARTNER_ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.PARTNER_ID, "PARTNER_ID")
        Me.PARTNER_ID.MaxInputLength = 12
        Me.PARTNER_ID.Name = "PARTNER_ID"
        '
        'PROCESSING_DATE
        '
        Me.PROCESSING_DATE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.PROCESSING_DATE, "PROCESSING_DATE")
        Me.PROCESSING_DATE.MaxInputLength = 8
        Me.PROCESSING_DATE.Name = "PROCESSING_DATE"
        '
        'FILE_TYPE
        '
        Me.FILE_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.FILE_TYPE, "FILE_TYPE")
        Me.FILE_TYPE.MaxInputLength = 1
        Me.FILE_TYPE.Name = "FILE_TYPE"
        '
        'VERSION
        '
        Me.VERSION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VERSION, "VERSION")
        Me.VERSION.MaxInputLength = 6
        Me.VERSION.Name = "VERSION"
        '
        'COUNTRY_CODE
        '
        Me.COUNTRY_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.COUNTRY_CODE, "COUNTRY_CODE")
        Me.COUNTRY_CODE.MaxInputLength = 3
        Me.COUNTRY_CODE.Name = "COUNTRY_CODE"
        '
        'ACQUIRER
        '
        resources.ApplyResources(Me.ACQUIRER, "ACQUIRER")
        Me.ACQUIRER.MaxInputLength = 4
        Me.ACQUIRER.Name = "ACQUIRER"
        '
        'ProcPage
        '
        resources.ApplyResources(Me.ProcPage, "ProcPage")
        Me.ProcPage.MaxInputLength = 3
        Me.ProcPage.Name = "ProcPage"
        '
        'CREDIT_CARD_IND
        '
        Me.CREDIT_CARD_IND.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.CREDIT_CARD_IND, "CREDIT_CARD_IND")
        Me.CREDIT_CARD_IND.MaxInputLength = 2
        Me.CREDIT_CARD_IND.Name = "CREDIT_CARD_IND"
        '
        'lstTrailer
        '
        Me.lstTrailer.AllowUserToAddRows = False
        Me.lstTrailer.AllowUserToDeleteRows = False
        Me.lstTrailer.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.lstTrailer, "lstTrailer")
        Me.lstTrailer.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstTrailer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lstTrailer.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstTrailer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.lstTrailer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.lstTrailer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ROW_COUNTER, Me.TRecordtype, Me.Recordcount})
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstTrailer.DefaultCellStyle = DataGridViewCellStyle62
        Me.lstTrailer.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.lstTrailer.GridColor = System.Drawing.SystemColors.ControlLightLight
        Me.lstTrailer.Name = "lstTrailer"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstTrailer.RowHeadersDefaultCellStyle = DataGridViewCellStyle63
        Me.lstTrailer.RowHeadersVisible = False
        Me.lstTrailer.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.lstTrailer.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTrailer.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstTrailer.RowTemplate.Height = 18
        '
        'ROW_COUNTER
        '
        resources.ApplyResources(Me.ROW_COUNTER, "ROW_COUNTER")
        Me.ROW_COUNTER.MaxInputLength = 1
        Me.ROW_COUNTER.Name = "ROW_COUNTER"
        '
        'TRecordtype
        '
        Me.TRecordtype.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRecordtype, "TRecordtype")
        Me.TRecordtype.MaxInputLength = 1
        Me.TRecordtype.Name = "TRecordtype"
        '
        'Recordcount
        '
        Me.Recordcount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Recordcount, "Recordcount")
        Me.Recordcount.MaxInputLength = 5
        Me.Recordcount.Name = "Recordcount"
        '
        'ssTAM
        '
        Me.ssTAM.BackColor = System.Drawing.SystemColors.Control
        Me.ssTAM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFilter, Me.tslStatusProgress, Me.tslStatus})
        resources.ApplyResources(Me.ssTAM, "ssTAM")
        Me.ssTAM.Name = "ssTAM"
        '
        'tsFilter
        '
        Me.tsFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsFilter.Image = My.Resources.Resources.transparent
        resources.ApplyResources(Me.tsFilter, "tsFilter")
        Me.tsFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.tsFilter.Name = "tsFilter"
        '
        'tslStatusProgress
        '
        Me.tslStatusProgress.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tslStatusProgress.ForeColor = System.Drawing.Color.ForestGreen
        Me.tslStatusProgress.Name = "tslStatusProgress"
        resources.ApplyResources(Me.tslStatusProgress, "tslStatusProgress")
        '
        'tslStatus
        '
        Me.tslStatus.Name = "tslStatus"
        resources.ApplyResources(Me.tslStatus, "tslStatus")
        '
        'SConVertical
        '
        Me.SConVertical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SConVertical, "SConVertical")
        Me.SConVertical.Name = "SConVertical"
        '
        'SConVertical.Panel1
        '
        Me.SConVertical.Panel1.Controls.Add(Me.lstDetail)
        '
        'SConVertical.Panel2
        '
        Me.SConVertical.Panel2.Controls.Add(Me.lstServiceDescription)
        '
        'lstServiceDescription
        '
        Me.lstServiceDescription.AllowUserToAddRows = False
        Me.lstServiceDescription.AllowUserToDeleteRows = False
        Me.lstServiceDescription.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lstServiceDescription.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.lstServiceDescription.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstServiceDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstServiceDescription.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstServiceDescription.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.lstServiceDescription, "lstServiceDescription")
        Me.lstServiceDescription.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.lstServiceDescription.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DSType, Me.ord, Me.FldName, Me.FldSize, Me.FldType, Me.FldNo, Me.FldValue})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstServiceDescription.DefaultCellStyle = DataGridViewCellStyle9
        Me.lstServiceDescription.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.lstServiceDescription.GridColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lstServiceDescription.Name = "lstServiceDescription"
        Me.lstServiceDescription.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstServiceDescription.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.lstServiceDescription.RowHeadersVisible = False
        Me.lstServiceDescription.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        '
        'DSType
        '
        resources.ApplyResources(Me.DSType, "DSType")
        Me.DSType.Name = "DSType"
        Me.DSType.ReadOnly = True
        Me.DSType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DSType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ord
        '
        resources.ApplyResources(Me.ord, "ord")
        Me.ord.Name = "ord"
        Me.ord.ReadOnly = True
        Me.ord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FldName
        '
        resources.ApplyResources(Me.FldName, "FldName")
        Me.FldName.MaxInputLength = 32
        Me.FldName.Name = "FldName"
        Me.FldName.ReadOnly = True
        Me.FldName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FldSize
        '
        resources.ApplyResources(Me.FldSize, "FldSize")
        Me.FldSize.Name = "FldSize"
        Me.FldSize.ReadOnly = True
        Me.FldSize.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FldType
        '
        resources.ApplyResources(Me.FldType, "FldType")
        Me.FldType.MaxInputLength = 20
        Me.FldType.Name = "FldType"
        Me.FldType.ReadOnly = True
        Me.FldType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FldNo
        '
        Me.FldNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        Me.FldNo.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.FldNo, "FldNo")
        Me.FldNo.Name = "FldNo"
        Me.FldNo.ReadOnly = True
        Me.FldNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FldNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FldValue
        '
        Me.FldValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FldValue.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.FldValue, "FldValue")
        Me.FldValue.MaxInputLength = 31
        Me.FldValue.Name = "FldValue"
        Me.FldValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SConHorizontal
        '
        resources.ApplyResources(Me.SConHorizontal, "SConHorizontal")
        Me.SConHorizontal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SConHorizontal.Name = "SConHorizontal"
        '
        'SConHorizontal.Panel1
        '
        Me.SConHorizontal.Panel1.Controls.Add(Me.SConVertical)
        '
        'SConHorizontal.Panel2
        '
        Me.SConHorizontal.Panel2.Controls.Add(Me.lstError)
        '
        'N_Row_Number
        '
        Me.N_Row_Number.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        Me.N_Row_Number.DefaultCellStyle = DataGridViewCellStyle1
        Me.N_Row_Number.Frozen = True
        resources.ApplyResources(Me.N_Row_Number, "N_Row_Number")
        Me.N_Row_Number.MaxInputLength = 5
        Me.N_Row_Number.Name = "N_Row_Number"
        Me.N_Row_Number.ReadOnly = True
        '
        'Recordtype
        '
        Me.Recordtype.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Recordtype, "Recordtype")
        Me.Recordtype.MaxInputLength = 1
        Me.Recordtype.Name = "Recordtype"
        Me.Recordtype.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'TransactionType
        '
        Me.TransactionType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TransactionType, "TransactionType")
        Me.TransactionType.MaxInputLength = 1
        Me.TransactionType.Name = "TransactionType"
        Me.TransactionType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Cardnumber
        '
        Me.Cardnumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Cardnumber, "Cardnumber")
        Me.Cardnumber.MaxInputLength = 19
        Me.Cardnumber.Name = "Cardnumber"
        '
        'Expiry
        '
        Me.Expiry.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Expiry, "Expiry")
        Me.Expiry.MaxInputLength = 4
        Me.Expiry.Name = "Expiry"
        '
        'Ticketprefix
        '
        Me.Ticketprefix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Ticketprefix, "Ticketprefix")
        Me.Ticketprefix.MaxInputLength = 3
        Me.Ticketprefix.Name = "Ticketprefix"
        '
        'DOCUMENT_NUMBER
        '
        Me.DOCUMENT_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DOCUMENT_NUMBER, "DOCUMENT_NUMBER")
        Me.DOCUMENT_NUMBER.MaxInputLength = 10
        Me.DOCUMENT_NUMBER.Name = "DOCUMENT_NUMBER"
        '
        'PURCHASE_DATE
        '
        Me.PURCHASE_DATE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.PURCHASE_DATE, "PURCHASE_DATE")
        Me.PURCHASE_DATE.MaxInputLength = 8
        Me.PURCHASE_DATE.Name = "PURCHASE_DATE"
        '
        'TRAVELLER_NAME
        '
        Me.TRAVELLER_NAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRAVELLER_NAME, "TRAVELLER_NAME")
        Me.TRAVELLER_NAME.MaxInputLength = 30
        Me.TRAVELLER_NAME.Name = "TRAVELLER_NAME"
        '
        'TRANSACTION_SIGN
        '
        Me.TRANSACTION_SIGN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRANSACTION_SIGN, "TRANSACTION_SIGN")
        Me.TRANSACTION_SIGN.MaxInputLength = 1
        Me.TRANSACTION_SIGN.Name = "TRANSACTION_SIGN"
        '
        'TRANSACTION_AMOUNT
        '
        Me.TRANSACTION_AMOUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRANSACTION_AMOUNT, "TRANSACTION_AMOUNT")
        Me.TRANSACTION_AMOUNT.MaxInputLength = 15
        Me.TRANSACTION_AMOUNT.Name = "TRANSACTION_AMOUNT"
        '
        'CurrencyCode
        '
        Me.CurrencyCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.CurrencyCode, "CurrencyCode")
        Me.CurrencyCode.MaxInputLength = 3
        Me.CurrencyCode.Name = "CurrencyCode"
        '
        'ApprovalCode
        '
        Me.ApprovalCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.ApprovalCode, "ApprovalCode")
        Me.ApprovalCode.MaxInputLength = 6
        Me.ApprovalCode.Name = "ApprovalCode"
        '
        'Taxes
        '
        Me.Taxes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Taxes, "Taxes")
        Me.Taxes.MaxInputLength = 9
        Me.Taxes.Name = "Taxes"
        '
        'DomIndicator
        '
        Me.DomIndicator.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DomIndicator, "DomIndicator")
        Me.DomIndicator.MaxInputLength = 1
        Me.DomIndicator.Name = "DomIndicator"
        '
        'IATACode
        '
        Me.IATACode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.IATACode, "IATACode")
        Me.IATACode.MaxInputLength = 8
        Me.IATACode.Name = "IATACode"
        '
        'DepartureDate
        '
        Me.DepartureDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DepartureDate, "DepartureDate")
        Me.DepartureDate.MaxInputLength = 8
        Me.DepartureDate.Name = "DepartureDate"
        '
        'SERVICE_DESCRIPTION
        '
        Me.SERVICE_DESCRIPTION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.SERVICE_DESCRIPTION, "SERVICE_DESCRIPTION")
        Me.SERVICE_DESCRIPTION.MaxInputLength = 31
        Me.SERVICE_DESCRIPTION.Name = "SERVICE_DESCRIPTION"
        '
        'DBI_PK
        '
        Me.DBI_PK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_PK, "DBI_PK")
        Me.DBI_PK.MaxInputLength = 17
        Me.DBI_PK.Name = "DBI_PK"
        '
        'DBI_DS
        '
        Me.DBI_DS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_DS, "DBI_DS")
        Me.DBI_DS.MaxInputLength = 17
        Me.DBI_DS.Name = "DBI_DS"
        '
        'DBI_KS
        '
        Me.DBI_KS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_KS, "DBI_KS")
        Me.DBI_KS.MaxInputLength = 17
        Me.DBI_KS.Name = "DBI_KS"
        '
        'DBI_AE
        '
        Me.DBI_AE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_AE, "DBI_AE")
        Me.DBI_AE.MaxInputLength = 17
        Me.DBI_AE.Name = "DBI_AE"
        '
        'DBI_IK
        '
        Me.DBI_IK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_IK, "DBI_IK")
        Me.DBI_IK.MaxInputLength = 17
        Me.DBI_IK.Name = "DBI_IK"
        '
        'DBI_BD
        '
        Me.DBI_BD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_BD, "DBI_BD")
        Me.DBI_BD.MaxInputLength = 7
        Me.DBI_BD.Name = "DBI_BD"
        '
        'DBI_PR
        '
        Me.DBI_PR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_PR, "DBI_PR")
        Me.DBI_PR.MaxInputLength = 17
        Me.DBI_PR.Name = "DBI_PR"
        '
        'DBI_AU
        '
        Me.DBI_AU.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_AU, "DBI_AU")
        Me.DBI_AU.MaxInputLength = 17
        Me.DBI_AU.Name = "DBI_AU"
        '
        'DBI_AK
        '
        Me.DBI_AK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_AK, "DBI_AK")
        Me.DBI_AK.MaxInputLength = 17
        Me.DBI_AK.Name = "DBI_AK"
        '
        'DBI_RZ
        '
        Me.DBI_RZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DBI_RZ, "DBI_RZ")
        Me.DBI_RZ.MaxInputLength = 17
        Me.DBI_RZ.Name = "DBI_RZ"
        '
        'INVOICE_NUMBER
        '
        Me.INVOICE_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.INVOICE_NUMBER, "INVOICE_NUMBER")
        Me.INVOICE_NUMBER.MaxInputLength = 15
        Me.INVOICE_NUMBER.Name = "INVOICE_NUMBER"
        '
        'OrderNo
        '
        Me.OrderNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.OrderNo, "OrderNo")
        Me.OrderNo.MaxInputLength = 17
        Me.OrderNo.Name = "OrderNo"
        '
        'CustomerNo
        '
        Me.CustomerNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.CustomerNo, "CustomerNo")
        Me.CustomerNo.MaxInputLength = 17
        Me.CustomerNo.Name = "CustomerNo"
        '
        'Conj1
        '
        Me.Conj1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Conj1, "Conj1")
        Me.Conj1.MaxInputLength = 13
        Me.Conj1.Name = "Conj1"
        '
        'Segment5
        '
        Me.Segment5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment5, "Segment5")
        Me.Segment5.MaxInputLength = 7
        Me.Segment5.Name = "Segment5"
        '
        'Segment6
        '
        Me.Segment6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment6, "Segment6")
        Me.Segment6.MaxInputLength = 7
        Me.Segment6.Name = "Segment6"
        '
        'Segment7
        '
        Me.Segment7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment7, "Segment7")
        Me.Segment7.MaxInputLength = 7
        Me.Segment7.Name = "Segment7"
        '
        'Segment8
        '
        Me.Segment8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment8, "Segment8")
        Me.Segment8.MaxInputLength = 7
        Me.Segment8.Name = "Segment8"
        '
        'Conj2
        '
        Me.Conj2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Conj2, "Conj2")
        Me.Conj2.MaxInputLength = 13
        Me.Conj2.Name = "Conj2"
        '
        'Segment9
        '
        Me.Segment9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment9, "Segment9")
        Me.Segment9.MaxInputLength = 7
        Me.Segment9.Name = "Segment9"
        '
        'Segment10
        '
        Me.Segment10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment10, "Segment10")
        Me.Segment10.MaxInputLength = 7
        Me.Segment10.Name = "Segment10"
        '
        'Segment11
        '
        Me.Segment11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment11, "Segment11")
        Me.Segment11.MaxInputLength = 7
        Me.Segment11.Name = "Segment11"
        '
        'Segment12
        '
        Me.Segment12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Segment12, "Segment12")
        Me.Segment12.MaxInputLength = 7
        Me.Segment12.Name = "Segment12"
        '
        'MatchingCriteria
        '
        Me.MatchingCriteria.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MatchingCriteria, "MatchingCriteria")
        Me.MatchingCriteria.MaxInputLength = 17
        Me.MatchingCriteria.Name = "MatchingCriteria"
        '
        'Tourcode
        '
        Me.Tourcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Tourcode, "Tourcode")
        Me.Tourcode.MaxInputLength = 15
        Me.Tourcode.Name = "Tourcode"
        '
        'FareBasis
        '
        Me.FareBasis.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.FareBasis, "FareBasis")
        Me.FareBasis.MaxInputLength = 15
        Me.FareBasis.Name = "FareBasis"
        '
        'AgencyInvoiceNumber
        '
        Me.AgencyInvoiceNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.AgencyInvoiceNumber, "AgencyInvoiceNumber")
        Me.AgencyInvoiceNumber.MaxInputLength = 20
        Me.AgencyInvoiceNumber.Name = "AgencyInvoiceNumber"
        '
        'TransactionCode
        '
        Me.TransactionCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TransactionCode, "TransactionCode")
        Me.TransactionCode.MaxInputLength = 32
        Me.TransactionCode.Name = "TransactionCode"
        '
        'UsageCode
        '
        Me.UsageCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.UsageCode, "UsageCode")
        Me.UsageCode.MaxInputLength = 1
        Me.UsageCode.Name = "UsageCode"
        '
        'MERCHANT_NAME
        '
        resources.ApplyResources(Me.MERCHANT_NAME, "MERCHANT_NAME")
        Me.MERCHANT_NAME.MaxInputLength = 22
        Me.MERCHANT_NAME.Name = "MERCHANT_NAME"
        '
        'NET_AMOUNT_NON_VATABLE
        '
        resources.ApplyResources(Me.NET_AMOUNT_NON_VATABLE, "NET_AMOUNT_NON_VATABLE")
        Me.NET_AMOUNT_NON_VATABLE.MaxInputLength = 15
        Me.NET_AMOUNT_NON_VATABLE.Name = "NET_AMOUNT_NON_VATABLE"
        '
        'NET_AMOUNT_VATABLE_1
        '
        resources.ApplyResources(Me.NET_AMOUNT_VATABLE_1, "NET_AMOUNT_VATABLE_1")
        Me.NET_AMOUNT_VATABLE_1.MaxInputLength = 15
        Me.NET_AMOUNT_VATABLE_1.Name = "NET_AMOUNT_VATABLE_1"
        '
        'VAT_1_AMOUNT
        '
        resources.ApplyResources(Me.VAT_1_AMOUNT, "VAT_1_AMOUNT")
        Me.VAT_1_AMOUNT.MaxInputLength = 9
        Me.VAT_1_AMOUNT.Name = "VAT_1_AMOUNT"
        '
        'VAT_1_PERCENTAGE
        '
        resources.ApplyResources(Me.VAT_1_PERCENTAGE, "VAT_1_PERCENTAGE")
        Me.VAT_1_PERCENTAGE.MaxInputLength = 5
        Me.VAT_1_PERCENTAGE.Name = "VAT_1_PERCENTAGE"
        '
        'VAT_1_IND
        '
        resources.ApplyResources(Me.VAT_1_IND, "VAT_1_IND")
        Me.VAT_1_IND.MaxInputLength = 1
        Me.VAT_1_IND.Name = "VAT_1_IND"
        '
        'NET_AMOUNT_VATABLE_2
        '
        resources.ApplyResources(Me.NET_AMOUNT_VATABLE_2, "NET_AMOUNT_VATABLE_2")
        Me.NET_AMOUNT_VATABLE_2.MaxInputLength = 15
        Me.NET_AMOUNT_VATABLE_2.Name = "NET_AMOUNT_VATABLE_2"
        '
        'VAT_2_AMOUNT
        '
        resources.ApplyResources(Me.VAT_2_AMOUNT, "VAT_2_AMOUNT")
        Me.VAT_2_AMOUNT.MaxInputLength = 9
        Me.VAT_2_AMOUNT.Name = "VAT_2_AMOUNT"
        '
        'VAT_2_PERCENTAGE
        '
        resources.ApplyResources(Me.VAT_2_PERCENTAGE, "VAT_2_PERCENTAGE")
        Me.VAT_2_PERCENTAGE.MaxInputLength = 5
        Me.VAT_2_PERCENTAGE.Name = "VAT_2_PERCENTAGE"
        '
        'VAT_2_IND
        '
        resources.ApplyResources(Me.VAT_2_IND, "VAT_2_IND")
        Me.VAT_2_IND.MaxInputLength = 1
        Me.VAT_2_IND.Name = "VAT_2_IND"
        '
        'Filler
        '
        Me.Filler.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.Filler, "Filler")
        Me.Filler.MaxInputLength = 29
        Me.Filler.Name = "Filler"
        '
        'f_TamaShow13
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ssTAM)
        Me.Controls.Add(Me.lstTrailer)
        Me.Controls.Add(Me.lstHeader)
        Me.Controls.Add(Me.SConHorizontal)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "f_TamaShow13"
        Me.ShowInTaskbar = False
        Me.Tag = " "
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.lstDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstTrailer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssTAM.ResumeLayout(False)
        Me.ssTAM.PerformLayout()
        Me.SConVertical.Panel1.ResumeLayout(False)
        Me.SConVertical.Panel2.ResumeLayout(False)
        Me.SConVertical.ResumeLayout(False)
        CType(Me.lstServiceDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SConHorizontal.Panel1.ResumeLayout(False)
        Me.SConHorizontal.Panel2.ResumeLayout(False)
        Me.SConHorizontal.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstDetail As System.Windows.Forms.DataGridView
    Friend WithEvents lstError As System.Windows.Forms.DataGridView
    Friend WithEvents lstHeader As System.Windows.Forms.DataGridView
    Friend WithEvents lstTrailer As System.Windows.Forms.DataGridView
    Friend WithEvents ssTAM As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsFilter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tslStatusProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents HRow_Counter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RECORD_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PARTNER_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PROCESSING_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FILE_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VERSION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COUNTRY_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ACQUIRER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProcPage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CREDIT_CARD_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ERow_Counter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorIndicator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ROW_COUNTER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRecordtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Recordcount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SConVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents lstServiceDescription As System.Windows.Forms.DataGridView
    Friend WithEvents SConHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents DSType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N_Row_Number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Recordtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransactionType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cardnumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Expiry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ticketprefix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DOCUMENT_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PURCHASE_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRAVELLER_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_SIGN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrencyCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ApprovalCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Taxes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DomIndicator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IATACode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DepartureDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SERVICE_DESCRIPTION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_PK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_DS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_KS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_AE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_IK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_BD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_PR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_AU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_AK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBI_RZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents INVOICE_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Conj1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Conj2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Segment12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MatchingCriteria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tourcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FareBasis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AgencyInvoiceNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransactionCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UsageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_NON_VATABLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_VATABLE_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_1_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_1_PERCENTAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_1_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_VATABLE_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_2_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_2_PERCENTAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_2_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filler As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
