<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_TamaShow14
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_TamaShow14))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SConVertical = New System.Windows.Forms.SplitContainer()
        Me.lstDetail = New System.Windows.Forms.DataGridView()
        Me.Row_Number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.D_RECORD_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CARD_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EXPIRY_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DOCUMENT_NUMBER_FORMAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DOCUMENT_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PURCHASE_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRAVELLER_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_SERIAL_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_CURRENCY_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_SIGN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRANSACTION_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_NON_TAXABLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_TAXABLE_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_1_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_1_PERCENTAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_1_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_TAXABLE_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_2_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_2_PERCENTAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_2_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NET_AMOUNT_TAXABLE_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_3_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_3_PERCENTAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VAT_3_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OTHER_TAX_AMOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.APPROVAL_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_CITY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_ZIP_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_STATE_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_IATA_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_INVOICE_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_ORDER_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERCHANT_CUSTOMER_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AGENCY_DOSSIER_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AGENCY_DELIVERY_NOTE_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.POINT_OF_SALE_INFORMATION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SERVICE_DESCRIPTION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.USAGE_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstServiceDescription = New System.Windows.Forms.DataGridView()
        Me.DSType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FldValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SConHorizontal = New System.Windows.Forms.SplitContainer()
        Me.lstError = New System.Windows.Forms.DataGridView()
        Me.ERow_Counter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ERROR_INDICATOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ERROR_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ERROR_MESSAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstHeader = New System.Windows.Forms.DataGridView()
        Me.HROW_COUNTER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RECORD_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FILE_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PARTNER_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PROCESSING_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VERSION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RELEASE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COUNTRY_CODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ACQUIRER_PREFIX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ACQUIRER_PROCESSING_PAGE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CREDIT_CARD_IND = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FILE_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstTrailer = New System.Windows.Forms.DataGridView()
        Me.Row_Counter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRECORD_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TFILE_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RECORD_COUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ssTAM = New System.Windows.Forms.StatusStrip()
        Me.tsFilter = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tslStatusProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SConVertical.Panel1.SuspendLayout()
        Me.SConVertical.Panel2.SuspendLayout()
        Me.SConVertical.SuspendLayout()
        CType(Me.lstDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstServiceDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SConHorizontal.Panel1.SuspendLayout()
        Me.SConHorizontal.Panel2.SuspendLayout()
        Me.SConHorizontal.SuspendLayout()
        CType(Me.lstError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstTrailer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssTAM.SuspendLayout()
        Me.SuspendLayout()
        '
        'SConVertical
        '
        Me.SConVertical.BackColor = System.Drawing.SystemColors.Control
        Me.SConVertical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SConVertical, "SConVertical")
        Me.SConVertical.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SConVertical.Name = "SConVertical"
        '
        'SConVertical.Panel1
        '
        Me.SConVertical.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SConVertical.Panel1.Controls.Add(Me.lstDetail)
        '
        'SConVertical.Panel2
        '
        Me.SConVertical.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SConVertical.Panel2.Controls.Add(Me.lstServiceDescription)
        '
        'lstDetail
        '
        Me.lstDetail.AllowDrop = True
        Me.lstDetail.AllowUserToAddRows = False
        Me.lstDetail.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lstDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.lstDetail, "lstDetail")
        Me.lstDetail.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.lstDetail.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstDetail.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.lstDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Row_Number, Me.D_RECORD_TYPE, Me.TRANSACTION_TYPE, Me.CARD_NUMBER, Me.EXPIRY_DATE, Me.DOCUMENT_NUMBER_FORMAT, Me.DOCUMENT_NUMBER, Me.PURCHASE_DATE, Me.TRAVELLER_NAME, Me.TRANSACTION_SERIAL_NUMBER, Me.TRANSACTION_CURRENCY_CODE, Me.TRANSACTION_SIGN, Me.TRANSACTION_AMOUNT, Me.NET_AMOUNT_NON_TAXABLE, Me.NET_AMOUNT_TAXABLE_1, Me.VAT_1_AMOUNT, Me.VAT_1_PERCENTAGE, Me.VAT_1_IND, Me.NET_AMOUNT_TAXABLE_2, Me.VAT_2_AMOUNT, Me.VAT_2_PERCENTAGE, Me.VAT_2_IND, Me.NET_AMOUNT_TAXABLE_3, Me.VAT_3_AMOUNT, Me.VAT_3_PERCENTAGE, Me.VAT_3_IND, Me.OTHER_TAX_AMOUNT, Me.APPROVAL_CODE, Me.MERCHANT_NAME, Me.MERCHANT_CITY, Me.MERCHANT_ZIP_CODE, Me.MERCHANT_STATE_CODE, Me.MERCHANT_IATA_NUMBER, Me.MERCHANT_INVOICE_NUMBER, Me.MERCHANT_ORDER_NUMBER, Me.MERCHANT_CUSTOMER_NUMBER, Me.AGENCY_DOSSIER_NUMBER, Me.AGENCY_DELIVERY_NOTE_NUMBER, Me.DBI_PK, Me.DBI_DS, Me.DBI_KS, Me.DBI_AE, Me.DBI_IK, Me.DBI_BD, Me.DBI_PR, Me.DBI_AU, Me.DBI_AK, Me.DBI_RZ, Me.POINT_OF_SALE_INFORMATION, Me.SERVICE_DESCRIPTION, Me.USAGE_CODE})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstDetail.DefaultCellStyle = DataGridViewCellStyle17
        Me.lstDetail.GridColor = System.Drawing.SystemColors.Control
        Me.lstDetail.Name = "lstDetail"
        Me.lstDetail.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.lstDetail.RowTemplate.Height = 18
        Me.lstDetail.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Row_Number
        '
        Me.Row_Number.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Row_Number.DefaultCellStyle = DataGridViewCellStyle2
        Me.Row_Number.Frozen = True
        resources.ApplyResources(Me.Row_Number, "Row_Number")
        Me.Row_Number.MaxInputLength = 5
        Me.Row_Number.Name = "Row_Number"
        Me.Row_Number.ReadOnly = True
        Me.Row_Number.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'D_RECORD_TYPE
        '
        Me.D_RECORD_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.D_RECORD_TYPE, "D_RECORD_TYPE")
        Me.D_RECORD_TYPE.MaxInputLength = 1
        Me.D_RECORD_TYPE.Name = "D_RECORD_TYPE"
        '
        'TRANSACTION_TYPE
        '
        Me.TRANSACTION_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRANSACTION_TYPE, "TRANSACTION_TYPE")
        Me.TRANSACTION_TYPE.MaxInputLength = 1
        Me.TRANSACTION_TYPE.Name = "TRANSACTION_TYPE"
        '
        'CARD_NUMBER
        '
        Me.CARD_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.CARD_NUMBER, "CARD_NUMBER")
        Me.CARD_NUMBER.MaxInputLength = 19
        Me.CARD_NUMBER.Name = "CARD_NUMBER"
        '
        'EXPIRY_DATE
        '
        Me.EXPIRY_DATE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.EXPIRY_DATE, "EXPIRY_DATE")
        Me.EXPIRY_DATE.MaxInputLength = 4
        Me.EXPIRY_DATE.Name = "EXPIRY_DATE"
        '
        'DOCUMENT_NUMBER_FORMAT
        '
        Me.DOCUMENT_NUMBER_FORMAT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DOCUMENT_NUMBER_FORMAT, "DOCUMENT_NUMBER_FORMAT")
        Me.DOCUMENT_NUMBER_FORMAT.MaxInputLength = 1
        Me.DOCUMENT_NUMBER_FORMAT.Name = "DOCUMENT_NUMBER_FORMAT"
        '
        'DOCUMENT_NUMBER
        '
        Me.DOCUMENT_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DOCUMENT_NUMBER, "DOCUMENT_NUMBER")
        Me.DOCUMENT_NUMBER.MaxInputLength = 30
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
        'TRANSACTION_SERIAL_NUMBER
        '
        Me.TRANSACTION_SERIAL_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRANSACTION_SERIAL_NUMBER, "TRANSACTION_SERIAL_NUMBER")
        Me.TRANSACTION_SERIAL_NUMBER.MaxInputLength = 32
        Me.TRANSACTION_SERIAL_NUMBER.Name = "TRANSACTION_SERIAL_NUMBER"
        '
        'TRANSACTION_CURRENCY_CODE
        '
        Me.TRANSACTION_CURRENCY_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRANSACTION_CURRENCY_CODE, "TRANSACTION_CURRENCY_CODE")
        Me.TRANSACTION_CURRENCY_CODE.MaxInputLength = 3
        Me.TRANSACTION_CURRENCY_CODE.Name = "TRANSACTION_CURRENCY_CODE"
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
        'NET_AMOUNT_NON_TAXABLE
        '
        Me.NET_AMOUNT_NON_TAXABLE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.NET_AMOUNT_NON_TAXABLE, "NET_AMOUNT_NON_TAXABLE")
        Me.NET_AMOUNT_NON_TAXABLE.MaxInputLength = 15
        Me.NET_AMOUNT_NON_TAXABLE.Name = "NET_AMOUNT_NON_TAXABLE"
        '
        'NET_AMOUNT_TAXABLE_1
        '
        Me.NET_AMOUNT_TAXABLE_1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.NET_AMOUNT_TAXABLE_1, "NET_AMOUNT_TAXABLE_1")
        Me.NET_AMOUNT_TAXABLE_1.MaxInputLength = 15
        Me.NET_AMOUNT_TAXABLE_1.Name = "NET_AMOUNT_TAXABLE_1"
        '
        'VAT_1_AMOUNT
        '
        Me.VAT_1_AMOUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_1_AMOUNT, "VAT_1_AMOUNT")
        Me.VAT_1_AMOUNT.MaxInputLength = 9
        Me.VAT_1_AMOUNT.Name = "VAT_1_AMOUNT"
        '
        'VAT_1_PERCENTAGE
        '
        Me.VAT_1_PERCENTAGE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_1_PERCENTAGE, "VAT_1_PERCENTAGE")
        Me.VAT_1_PERCENTAGE.MaxInputLength = 5
        Me.VAT_1_PERCENTAGE.Name = "VAT_1_PERCENTAGE"
        '
        'VAT_1_IND
        '
        Me.VAT_1_IND.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_1_IND, "VAT_1_IND")
        Me.VAT_1_IND.MaxInputLength = 1
        Me.VAT_1_IND.Name = "VAT_1_IND"
        '
        'NET_AMOUNT_TAXABLE_2
        '
        Me.NET_AMOUNT_TAXABLE_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.NET_AMOUNT_TAXABLE_2, "NET_AMOUNT_TAXABLE_2")
        Me.NET_AMOUNT_TAXABLE_2.MaxInputLength = 15
        Me.NET_AMOUNT_TAXABLE_2.Name = "NET_AMOUNT_TAXABLE_2"
        '
        'VAT_2_AMOUNT
        '
        Me.VAT_2_AMOUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_2_AMOUNT, "VAT_2_AMOUNT")
        Me.VAT_2_AMOUNT.MaxInputLength = 9
        Me.VAT_2_AMOUNT.Name = "VAT_2_AMOUNT"
        '
        'VAT_2_PERCENTAGE
        '
        Me.VAT_2_PERCENTAGE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_2_PERCENTAGE, "VAT_2_PERCENTAGE")
        Me.VAT_2_PERCENTAGE.MaxInputLength = 5
        Me.VAT_2_PERCENTAGE.Name = "VAT_2_PERCENTAGE"
        '
        'VAT_2_IND
        '
        Me.VAT_2_IND.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_2_IND, "VAT_2_IND")
        Me.VAT_2_IND.MaxInputLength = 1
        Me.VAT_2_IND.Name = "VAT_2_IND"
        '
        'NET_AMOUNT_TAXABLE_3
        '
        Me.NET_AMOUNT_TAXABLE_3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.NET_AMOUNT_TAXABLE_3, "NET_AMOUNT_TAXABLE_3")
        Me.NET_AMOUNT_TAXABLE_3.MaxInputLength = 15
        Me.NET_AMOUNT_TAXABLE_3.Name = "NET_AMOUNT_TAXABLE_3"
        '
        'VAT_3_AMOUNT
        '
        Me.VAT_3_AMOUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_3_AMOUNT, "VAT_3_AMOUNT")
        Me.VAT_3_AMOUNT.MaxInputLength = 9
        Me.VAT_3_AMOUNT.Name = "VAT_3_AMOUNT"
        '
        'VAT_3_PERCENTAGE
        '
        Me.VAT_3_PERCENTAGE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_3_PERCENTAGE, "VAT_3_PERCENTAGE")
        Me.VAT_3_PERCENTAGE.MaxInputLength = 5
        Me.VAT_3_PERCENTAGE.Name = "VAT_3_PERCENTAGE"
        '
        'VAT_3_IND
        '
        Me.VAT_3_IND.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VAT_3_IND, "VAT_3_IND")
        Me.VAT_3_IND.MaxInputLength = 1
        Me.VAT_3_IND.Name = "VAT_3_IND"
        '
        'OTHER_TAX_AMOUNT
        '
        Me.OTHER_TAX_AMOUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.OTHER_TAX_AMOUNT, "OTHER_TAX_AMOUNT")
        Me.OTHER_TAX_AMOUNT.MaxInputLength = 9
        Me.OTHER_TAX_AMOUNT.Name = "OTHER_TAX_AMOUNT"
        '
        'APPROVAL_CODE
        '
        Me.APPROVAL_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.APPROVAL_CODE, "APPROVAL_CODE")
        Me.APPROVAL_CODE.MaxInputLength = 6
        Me.APPROVAL_CODE.Name = "APPROVAL_CODE"
        '
        'MERCHANT_NAME
        '
        Me.MERCHANT_NAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_NAME, "MERCHANT_NAME")
        Me.MERCHANT_NAME.MaxInputLength = 22
        Me.MERCHANT_NAME.Name = "MERCHANT_NAME"
        '
        'MERCHANT_CITY
        '
        Me.MERCHANT_CITY.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_CITY, "MERCHANT_CITY")
        Me.MERCHANT_CITY.MaxInputLength = 13
        Me.MERCHANT_CITY.Name = "MERCHANT_CITY"
        '
        'MERCHANT_ZIP_CODE
        '
        Me.MERCHANT_ZIP_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_ZIP_CODE, "MERCHANT_ZIP_CODE")
        Me.MERCHANT_ZIP_CODE.MaxInputLength = 5
        Me.MERCHANT_ZIP_CODE.Name = "MERCHANT_ZIP_CODE"
        '
        'MERCHANT_STATE_CODE
        '
        Me.MERCHANT_STATE_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_STATE_CODE, "MERCHANT_STATE_CODE")
        Me.MERCHANT_STATE_CODE.MaxInputLength = 3
        Me.MERCHANT_STATE_CODE.Name = "MERCHANT_STATE_CODE"
        '
        'MERCHANT_IATA_NUMBER
        '
        Me.MERCHANT_IATA_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_IATA_NUMBER, "MERCHANT_IATA_NUMBER")
        Me.MERCHANT_IATA_NUMBER.MaxInputLength = 8
        Me.MERCHANT_IATA_NUMBER.Name = "MERCHANT_IATA_NUMBER"
        '
        'MERCHANT_INVOICE_NUMBER
        '
        Me.MERCHANT_INVOICE_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_INVOICE_NUMBER, "MERCHANT_INVOICE_NUMBER")
        Me.MERCHANT_INVOICE_NUMBER.MaxInputLength = 17
        Me.MERCHANT_INVOICE_NUMBER.Name = "MERCHANT_INVOICE_NUMBER"
        '
        'MERCHANT_ORDER_NUMBER
        '
        Me.MERCHANT_ORDER_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_ORDER_NUMBER, "MERCHANT_ORDER_NUMBER")
        Me.MERCHANT_ORDER_NUMBER.MaxInputLength = 17
        Me.MERCHANT_ORDER_NUMBER.Name = "MERCHANT_ORDER_NUMBER"
        '
        'MERCHANT_CUSTOMER_NUMBER
        '
        Me.MERCHANT_CUSTOMER_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.MERCHANT_CUSTOMER_NUMBER, "MERCHANT_CUSTOMER_NUMBER")
        Me.MERCHANT_CUSTOMER_NUMBER.MaxInputLength = 17
        Me.MERCHANT_CUSTOMER_NUMBER.Name = "MERCHANT_CUSTOMER_NUMBER"
        '
        'AGENCY_DOSSIER_NUMBER
        '
        Me.AGENCY_DOSSIER_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.AGENCY_DOSSIER_NUMBER, "AGENCY_DOSSIER_NUMBER")
        Me.AGENCY_DOSSIER_NUMBER.MaxInputLength = 20
        Me.AGENCY_DOSSIER_NUMBER.Name = "AGENCY_DOSSIER_NUMBER"
        '
        'AGENCY_DELIVERY_NOTE_NUMBER
        '
        Me.AGENCY_DELIVERY_NOTE_NUMBER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.AGENCY_DELIVERY_NOTE_NUMBER, "AGENCY_DELIVERY_NOTE_NUMBER")
        Me.AGENCY_DELIVERY_NOTE_NUMBER.MaxInputLength = 20
        Me.AGENCY_DELIVERY_NOTE_NUMBER.Name = "AGENCY_DELIVERY_NOTE_NUMBER"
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
        Me.DBI_BD.MaxInputLength = 10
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
        'POINT_OF_SALE_INFORMATION
        '
        Me.POINT_OF_SALE_INFORMATION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.POINT_OF_SALE_INFORMATION, "POINT_OF_SALE_INFORMATION")
        Me.POINT_OF_SALE_INFORMATION.MaxInputLength = 9
        Me.POINT_OF_SALE_INFORMATION.Name = "POINT_OF_SALE_INFORMATION"
        '
        'SERVICE_DESCRIPTION
        '
        Me.SERVICE_DESCRIPTION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.SERVICE_DESCRIPTION, "SERVICE_DESCRIPTION")
        Me.SERVICE_DESCRIPTION.MaxInputLength = 270
        Me.SERVICE_DESCRIPTION.Name = "SERVICE_DESCRIPTION"
        '
        'USAGE_CODE
        '
        Me.USAGE_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.USAGE_CODE, "USAGE_CODE")
        Me.USAGE_CODE.MaxInputLength = 1
        Me.USAGE_CODE.Name = "USAGE_CODE"
        '
        'lstServiceDescription
        '
        Me.lstServiceDescription.AllowUserToAddRows = False
        Me.lstServiceDescription.AllowUserToDeleteRows = False
        Me.lstServiceDescription.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lstServiceDescription.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.lstServiceDescription.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstServiceDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstServiceDescription.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstServiceDescription.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.lstServiceDescription, "lstServiceDescription")
        Me.lstServiceDescription.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.lstServiceDescription.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DSType, Me.ord, Me.FldName, Me.FldSize, Me.FldType, Me.FldNo, Me.FldValue})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstServiceDescription.DefaultCellStyle = DataGridViewCellStyle5
        Me.lstServiceDescription.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.lstServiceDescription.GridColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lstServiceDescription.Name = "lstServiceDescription"
        Me.lstServiceDescription.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstServiceDescription.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.lstServiceDescription.RowHeadersVisible = False
        Me.lstServiceDescription.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.lstServiceDescription.RowTemplate.Height = 18
        '
        'DSType
        '
        Me.DSType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DSType.Frozen = True
        resources.ApplyResources(Me.DSType, "DSType")
        Me.DSType.Name = "DSType"
        Me.DSType.ReadOnly = True
        Me.DSType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DSType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ord
        '
        Me.ord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ord.Frozen = True
        resources.ApplyResources(Me.ord, "ord")
        Me.ord.Name = "ord"
        Me.ord.ReadOnly = True
        Me.ord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FldName
        '
        Me.FldName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.FldName.DefaultCellStyle = DataGridViewCellStyle3
        Me.FldName.Frozen = True
        resources.ApplyResources(Me.FldName, "FldName")
        Me.FldName.MaxInputLength = 32
        Me.FldName.Name = "FldName"
        Me.FldName.ReadOnly = True
        Me.FldName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FldSize
        '
        Me.FldSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FldSize.Frozen = True
        resources.ApplyResources(Me.FldSize, "FldSize")
        Me.FldSize.Name = "FldSize"
        Me.FldSize.ReadOnly = True
        Me.FldSize.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FldType
        '
        Me.FldType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FldType.Frozen = True
        resources.ApplyResources(Me.FldType, "FldType")
        Me.FldType.MaxInputLength = 20
        Me.FldType.Name = "FldType"
        Me.FldType.ReadOnly = True
        Me.FldType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'FldNo
        '
        Me.FldNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        Me.FldNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.FldNo.Frozen = True
        resources.ApplyResources(Me.FldNo, "FldNo")
        Me.FldNo.MaxInputLength = 20
        Me.FldNo.Name = "FldNo"
        Me.FldNo.ReadOnly = True
        Me.FldNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FldNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FldValue
        '
        Me.FldValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FldValue.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.FldValue, "FldValue")
        Me.FldValue.MaxInputLength = 32
        Me.FldValue.Name = "FldValue"
        Me.FldValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SConHorizontal
        '
        resources.ApplyResources(Me.SConHorizontal, "SConHorizontal")
        Me.SConHorizontal.BackColor = System.Drawing.SystemColors.Control
        Me.SConHorizontal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SConHorizontal.Name = "SConHorizontal"
        '
        'SConHorizontal.Panel1
        '
        Me.SConHorizontal.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SConHorizontal.Panel1.Controls.Add(Me.SConVertical)
        '
        'SConHorizontal.Panel2
        '
        Me.SConHorizontal.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SConHorizontal.Panel2.Controls.Add(Me.lstError)
        '
        'lstError
        '
        Me.lstError.AllowUserToAddRows = False
        Me.lstError.AllowUserToDeleteRows = False
        Me.lstError.AllowUserToResizeColumns = False
        Me.lstError.AllowUserToResizeRows = False
        Me.lstError.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstError.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstError.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.lstError, "lstError")
        Me.lstError.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.lstError.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ERow_Counter, Me.ERROR_INDICATOR, Me.ERROR_NUMBER, Me.ERROR_MESSAGE})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstError.DefaultCellStyle = DataGridViewCellStyle9
        Me.lstError.Name = "lstError"
        Me.lstError.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstError.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.lstError.RowHeadersVisible = False
        Me.lstError.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        ' Mono draws no cell text in rows of 16 pixels with its fonts.
        Me.lstError.RowTemplate.Height = 18
        Me.lstError.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstError.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ERow_Counter
        '
        resources.ApplyResources(Me.ERow_Counter, "ERow_Counter")
        Me.ERow_Counter.Name = "ERow_Counter"
        Me.ERow_Counter.ReadOnly = True
        '
        'ERROR_INDICATOR
        '
        resources.ApplyResources(Me.ERROR_INDICATOR, "ERROR_INDICATOR")
        Me.ERROR_INDICATOR.MaxInputLength = 8
        Me.ERROR_INDICATOR.Name = "ERROR_INDICATOR"
        Me.ERROR_INDICATOR.ReadOnly = True
        '
        'ERROR_NUMBER
        '
        resources.ApplyResources(Me.ERROR_NUMBER, "ERROR_NUMBER")
        Me.ERROR_NUMBER.MaxInputLength = 7
        Me.ERROR_NUMBER.Name = "ERROR_NUMBER"
        Me.ERROR_NUMBER.ReadOnly = True
        '
        'ERROR_MESSAGE
        '
        Me.ERROR_MESSAGE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ERROR_MESSAGE, "ERROR_MESSAGE")
        Me.ERROR_MESSAGE.MaxInputLength = 200
        Me.ERROR_MESSAGE.Name = "ERROR_MESSAGE"
        Me.ERROR_MESSAGE.ReadOnly = True
        '
        'lstHeader
        '
        Me.lstHeader.AllowUserToAddRows = False
        Me.lstHeader.AllowUserToDeleteRows = False
        Me.lstHeader.AllowUserToOrderColumns = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.lstHeader, "lstHeader")
        Me.lstHeader.BackgroundColor = System.Drawing.SystemColors.Window
        Me.lstHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lstHeader.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.lstHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HROW_COUNTER, Me.RECORD_TYPE, Me.FILE_TYPE, Me.PARTNER_ID, Me.PROCESSING_DATE, Me.VERSION, Me.RELEASE, Me.COUNTRY_CODE, Me.ACQUIRER_PREFIX, Me.ACQUIRER_PROCESSING_PAGE, Me.CREDIT_CARD_IND, Me.FILE_ID})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstHeader.DefaultCellStyle = DataGridViewCellStyle15
        Me.lstHeader.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.lstHeader.GridColor = System.Drawing.SystemColors.Control
        Me.lstHeader.MinimumSize = New System.Drawing.Size(20, 20)
        Me.lstHeader.Name = "lstHeader"
        Me.lstHeader.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstHeader.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.lstHeader.RowHeadersVisible = False
        Me.lstHeader.RowTemplate.Height = 18
        Me.lstHeader.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'HROW_COUNTER
        '
        Me.HROW_COUNTER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HROW_COUNTER.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.HROW_COUNTER, "HROW_COUNTER")
        Me.HROW_COUNTER.MaxInputLength = 5
        Me.HROW_COUNTER.Name = "HROW_COUNTER"
        '
        'RECORD_TYPE
        '
        Me.RECORD_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.RECORD_TYPE, "RECORD_TYPE")
        Me.RECORD_TYPE.MaxInputLength = 1
        Me.RECORD_TYPE.Name = "RECORD_TYPE"
        '
        'FILE_TYPE
        '
        Me.FILE_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.FILE_TYPE, "FILE_TYPE")
        Me.FILE_TYPE.MaxInputLength = 1
        Me.FILE_TYPE.Name = "FILE_TYPE"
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
        'VERSION
        '
        Me.VERSION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.VERSION, "VERSION")
        Me.VERSION.MaxInputLength = 6
        Me.VERSION.Name = "VERSION"
        '
        'RELEASE
        '
        Me.RELEASE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.RELEASE, "RELEASE")
        Me.RELEASE.MaxInputLength = 4
        Me.RELEASE.Name = "RELEASE"
        '
        'COUNTRY_CODE
        '
        Me.COUNTRY_CODE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.COUNTRY_CODE, "COUNTRY_CODE")
        Me.COUNTRY_CODE.MaxInputLength = 3
        Me.COUNTRY_CODE.Name = "COUNTRY_CODE"
        '
        'ACQUIRER_PREFIX
        '
        Me.ACQUIRER_PREFIX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.ACQUIRER_PREFIX, "ACQUIRER_PREFIX")
        Me.ACQUIRER_PREFIX.MaxInputLength = 4
        Me.ACQUIRER_PREFIX.Name = "ACQUIRER_PREFIX"
        '
        'ACQUIRER_PROCESSING_PAGE
        '
        Me.ACQUIRER_PROCESSING_PAGE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.ACQUIRER_PROCESSING_PAGE, "ACQUIRER_PROCESSING_PAGE")
        Me.ACQUIRER_PROCESSING_PAGE.MaxInputLength = 3
        Me.ACQUIRER_PROCESSING_PAGE.Name = "ACQUIRER_PROCESSING_PAGE"
        '
        'CREDIT_CARD_IND
        '
        Me.CREDIT_CARD_IND.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.CREDIT_CARD_IND, "CREDIT_CARD_IND")
        Me.CREDIT_CARD_IND.MaxInputLength = 2
        Me.CREDIT_CARD_IND.Name = "CREDIT_CARD_IND"
        '
        'FILE_ID
        '
        Me.FILE_ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.FILE_ID, "FILE_ID")
        Me.FILE_ID.MaxInputLength = 30
        Me.FILE_ID.Name = "FILE_ID"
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
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstTrailer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.lstTrailer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.lstTrailer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Row_Counter, Me.TRECORD_TYPE, Me.TFILE_TYPE, Me.RECORD_COUNT})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstTrailer.DefaultCellStyle = DataGridViewCellStyle22
        Me.lstTrailer.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.lstTrailer.GridColor = System.Drawing.SystemColors.ControlLightLight
        Me.lstTrailer.Name = "lstTrailer"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstTrailer.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.lstTrailer.RowHeadersVisible = False
        Me.lstTrailer.RowTemplate.Height = 18
        '
        'Row_Counter
        '
        resources.ApplyResources(Me.Row_Counter, "Row_Counter")
        Me.Row_Counter.MaxInputLength = 1
        Me.Row_Counter.Name = "Row_Counter"
        '
        'TRECORD_TYPE
        '
        Me.TRECORD_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TRECORD_TYPE, "TRECORD_TYPE")
        Me.TRECORD_TYPE.MaxInputLength = 1
        Me.TRECORD_TYPE.Name = "TRECORD_TYPE"
        '
        'TFILE_TYPE
        '
        Me.TFILE_TYPE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.TFILE_TYPE, "TFILE_TYPE")
        Me.TFILE_TYPE.MaxInputLength = 1
        Me.TFILE_TYPE.Name = "TFILE_TYPE"
        '
        'RECORD_COUNT
        '
        Me.RECORD_COUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.RECORD_COUNT, "RECORD_COUNT")
        Me.RECORD_COUNT.MaxInputLength = 5
        Me.RECORD_COUNT.Name = "RECORD_COUNT"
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
        'f_TamaShow14
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SConHorizontal)
        Me.Controls.Add(Me.ssTAM)
        Me.Controls.Add(Me.lstTrailer)
        Me.Controls.Add(Me.lstHeader)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "f_TamaShow14"
        Me.ShowInTaskbar = False
        Me.Tag = "  "
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.SConVertical.Panel1.ResumeLayout(False)
        Me.SConVertical.Panel2.ResumeLayout(False)
        Me.SConVertical.ResumeLayout(False)
        CType(Me.lstDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstServiceDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SConHorizontal.Panel1.ResumeLayout(False)
        Me.SConHorizontal.Panel2.ResumeLayout(False)
        Me.SConHorizontal.ResumeLayout(False)
        CType(Me.lstError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstTrailer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssTAM.ResumeLayout(False)
        Me.ssTAM.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstDetail As System.Windows.Forms.DataGridView
    Friend WithEvents lstError As System.Windows.Forms.DataGridView
    Friend WithEvents lstHeader As System.Windows.Forms.DataGridView
    Friend WithEvents lstTrailer As System.Windows.Forms.DataGridView
    Friend WithEvents ssTAM As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SConVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents lstServiceDescription As System.Windows.Forms.DataGridView
    Friend WithEvents FieldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SConHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents tsFilter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tslStatusProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Row_Number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents D_RECORD_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CARD_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EXPIRY_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DOCUMENT_NUMBER_FORMAT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DOCUMENT_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PURCHASE_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRAVELLER_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_SERIAL_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_CURRENCY_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_SIGN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRANSACTION_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_NON_TAXABLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_TAXABLE_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_1_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_1_PERCENTAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_1_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_TAXABLE_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_2_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_2_PERCENTAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_2_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NET_AMOUNT_TAXABLE_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_3_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_3_PERCENTAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VAT_3_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OTHER_TAX_AMOUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents APPROVAL_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_CITY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_ZIP_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_STATE_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_IATA_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_INVOICE_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_ORDER_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MERCHANT_CUSTOMER_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AGENCY_DOSSIER_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AGENCY_DELIVERY_NOTE_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents POINT_OF_SALE_INFORMATION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SERVICE_DESCRIPTION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents USAGE_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DSType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FldValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ERow_Counter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ERROR_INDICATOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ERROR_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ERROR_MESSAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Row_Counter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRECORD_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TFILE_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RECORD_COUNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HROW_COUNTER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RECORD_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FILE_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PARTNER_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PROCESSING_DATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VERSION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RELEASE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COUNTRY_CODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ACQUIRER_PREFIX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ACQUIRER_PROCESSING_PAGE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CREDIT_CARD_IND As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FILE_ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
