<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f_Main))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbtnShowList = New System.Windows.Forms.ToolStripButton()
        Me.tsExtras = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsComboLanguage = New System.Windows.Forms.ToolStripComboBox()
        Me.tsAdmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsComboEncoding = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbtnSpecialSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnColorDlg = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnWindows = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbtnTile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnClearSelection = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGoToRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSearch = New System.Windows.Forms.ToolStripButton()
        Me.tstxtSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tslSearch = New System.Windows.Forms.ToolStripLabel()
        Me.tsSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslblFunctionKeyExplanation = New System.Windows.Forms.ToolStripLabel()
        Me.ssStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsSelection = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMenuCheck = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmChangeValue = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTamara = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCSV1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCSV2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnSaveAsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHideShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMatchReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFixCNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnMetaFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnChangeGridColorSingle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnSumUpValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnCardsInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnDisableCorrections = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnUS_LCC_Matching = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnColor = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsGreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsOrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnShowSelectionToggle = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbtnResize = New System.Windows.Forms.ToolStripButton()
        Me.tsFilesList = New System.Windows.Forms.ToolStrip()
        Me.tsbtnRead = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnOpenFileEx = New System.Windows.Forms.ToolStripButton()
        Me.cdlg = New System.Windows.Forms.ColorDialog()
        Me.tsMain.SuspendLayout
        Me.ssStatusStrip.SuspendLayout
        Me.tsSelection.SuspendLayout
        Me.tsFilesList.SuspendLayout
        Me.SuspendLayout
        '
        'tsMain
        '
        resources.ApplyResources(Me.tsMain, "tsMain")
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnShowList, Me.tsExtras, Me.tsbtnWindows, Me.ToolStripSeparator2, Me.tsbtnClearSelection, Me.tsbtnGoToRow, Me.tsbtnSearch, Me.tstxtSearch, Me.tslSearch, Me.tsSeparator3, Me.tslblFunctionKeyExplanation})
        Me.tsMain.Name = "tsMain"
        '
        'tsbtnShowList
        '
        Me.tsbtnShowList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShowList.Image = Global.IxroNix.My.Resources.Resources.show
        resources.ApplyResources(Me.tsbtnShowList, "tsbtnShowList")
        Me.tsbtnShowList.Name = "tsbtnShowList"
        '
        'tsExtras
        '
        Me.tsExtras.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsExtras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsExtras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsComboLanguage, Me.tsAdmin, Me.tsComboEncoding, Me.tsbtnSpecialSearch, Me.tsbtnColorDlg, Me.tsbtnSettings})
        resources.ApplyResources(Me.tsExtras, "tsExtras")
        Me.tsExtras.Name = "tsExtras"
        '
        'tsComboLanguage
        '
        Me.tsComboLanguage.Items.AddRange(New Object() {resources.GetString("tsComboLanguage.Items"), resources.GetString("tsComboLanguage.Items1"), resources.GetString("tsComboLanguage.Items2"), resources.GetString("tsComboLanguage.Items3"), resources.GetString("tsComboLanguage.Items4")})
        Me.tsComboLanguage.Name = "tsComboLanguage"
        resources.ApplyResources(Me.tsComboLanguage, "tsComboLanguage")
        '
        'tsAdmin
        '
        Me.tsAdmin.Name = "tsAdmin"
        resources.ApplyResources(Me.tsAdmin, "tsAdmin")
        '
        'tsComboEncoding
        '
        resources.ApplyResources(Me.tsComboEncoding, "tsComboEncoding")
        Me.tsComboEncoding.Items.AddRange(New Object() {resources.GetString("tsComboEncoding.Items"), resources.GetString("tsComboEncoding.Items1"), resources.GetString("tsComboEncoding.Items2"), resources.GetString("tsComboEncoding.Items3"), resources.GetString("tsComboEncoding.Items4")})
        Me.tsComboEncoding.Name = "tsComboEncoding"
        '
        'tsbtnSpecialSearch
        '
        Me.tsbtnSpecialSearch.Name = "tsbtnSpecialSearch"
        resources.ApplyResources(Me.tsbtnSpecialSearch, "tsbtnSpecialSearch")
        '
        'tsbtnColorDlg
        '
        Me.tsbtnColorDlg.Name = "tsbtnColorDlg"
        resources.ApplyResources(Me.tsbtnColorDlg, "tsbtnColorDlg")
        '
        'tsbtnSettings
        '
        Me.tsbtnSettings.Name = "tsbtnSettings"
        resources.ApplyResources(Me.tsbtnSettings, "tsbtnSettings")
        '
        'tsbtnWindows
        '
        Me.tsbtnWindows.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnWindows.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTile})
        resources.ApplyResources(Me.tsbtnWindows, "tsbtnWindows")
        Me.tsbtnWindows.Name = "tsbtnWindows"
        '
        'tsbtnTile
        '
        Me.tsbtnTile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCascade, Me.tsbtnHorizontal, Me.tsbtnVertical})
        Me.tsbtnTile.Name = "tsbtnTile"
        resources.ApplyResources(Me.tsbtnTile, "tsbtnTile")
        '
        'tsbtnCascade
        '
        Me.tsbtnCascade.Name = "tsbtnCascade"
        resources.ApplyResources(Me.tsbtnCascade, "tsbtnCascade")
        '
        'tsbtnHorizontal
        '
        Me.tsbtnHorizontal.Name = "tsbtnHorizontal"
        resources.ApplyResources(Me.tsbtnHorizontal, "tsbtnHorizontal")
        '
        'tsbtnVertical
        '
        Me.tsbtnVertical.Name = "tsbtnVertical"
        resources.ApplyResources(Me.tsbtnVertical, "tsbtnVertical")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsbtnClearSelection
        '
        Me.tsbtnClearSelection.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClearSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbtnClearSelection, "tsbtnClearSelection")
        Me.tsbtnClearSelection.Name = "tsbtnClearSelection"
        '
        'tsbtnGoToRow
        '
        Me.tsbtnGoToRow.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnGoToRow.BackColor = System.Drawing.Color.Transparent
        Me.tsbtnGoToRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnGoToRow.Image = Global.IxroNix.My.Resources.Resources.searchrow2
        resources.ApplyResources(Me.tsbtnGoToRow, "tsbtnGoToRow")
        Me.tsbtnGoToRow.Name = "tsbtnGoToRow"
        '
        'tsbtnSearch
        '
        Me.tsbtnSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnSearch.BackColor = System.Drawing.Color.Transparent
        Me.tsbtnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSearch.Image = Global.IxroNix.My.Resources.Resources.searchtext2
        resources.ApplyResources(Me.tsbtnSearch, "tsbtnSearch")
        Me.tsbtnSearch.Name = "tsbtnSearch"
        '
        'tstxtSearch
        '
        Me.tstxtSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstxtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.tstxtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstxtSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tstxtSearch, "tstxtSearch")
        Me.tstxtSearch.Name = "tstxtSearch"
        '
        'tslSearch
        '
        Me.tslSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslSearch.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tslSearch, "tslSearch")
        Me.tslSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslSearch.Name = "tslSearch"
        '
        'tsSeparator3
        '
        Me.tsSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSeparator3.Name = "tsSeparator3"
        resources.ApplyResources(Me.tsSeparator3, "tsSeparator3")
        '
        'tslblFunctionKeyExplanation
        '
        Me.tslblFunctionKeyExplanation.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslblFunctionKeyExplanation.Name = "tslblFunctionKeyExplanation"
        resources.ApplyResources(Me.tslblFunctionKeyExplanation, "tslblFunctionKeyExplanation")
        '
        'ssStatusStrip
        '
        Me.ssStatusStrip.BackColor = System.Drawing.SystemColors.Control
        Me.ssStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatus})
        resources.ApplyResources(Me.ssStatusStrip, "ssStatusStrip")
        Me.ssStatusStrip.Name = "ssStatusStrip"
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        resources.ApplyResources(Me.tsStatus, "tsStatus")
        '
        'tsSelection
        '
        resources.ApplyResources(Me.tsSelection, "tsSelection")
        Me.tsSelection.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsSelection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.tsMenuCheck, Me.ToolStripSeparator4, Me.tsbtnColor, Me.tsbtnShowSelectionToggle, Me.tsbtnResize})
        Me.tsSelection.Name = "tsSelection"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tsMenuCheck
        '
        Me.tsMenuCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsMenuCheck.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmChangeValue, Me.tsmCheck, Me.tsmSaveAs, Me.tsmHideShow, Me.tsmMatchReport, Me.tsmFixCNo, Me.tsbtnMetaFile, Me.tsbtnChangeGridColorSingle, Me.tsbtnSumUpValues, Me.tsbtnCardsInfo, Me.tsbtnDisableCorrections, Me.tsbtnUS_LCC_Matching})
        resources.ApplyResources(Me.tsMenuCheck, "tsMenuCheck")
        Me.tsMenuCheck.Name = "tsMenuCheck"
        '
        'tsmChangeValue
        '
        Me.tsmChangeValue.Image = Global.IxroNix.My.Resources.Resources.Change
        Me.tsmChangeValue.Name = "tsmChangeValue"
        resources.ApplyResources(Me.tsmChangeValue, "tsmChangeValue")
        '
        'tsmCheck
        '
        Me.tsmCheck.Image = Global.IxroNix.My.Resources.Resources.CheckNew
        Me.tsmCheck.Name = "tsmCheck"
        resources.ApplyResources(Me.tsmCheck, "tsmCheck")
        '
        'tsmSaveAs
        '
        Me.tsmSaveAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTamara, Me.tsmCSV1, Me.tsmCSV2, Me.tsbtnSaveAsExcel})
        Me.tsmSaveAs.Image = Global.IxroNix.My.Resources.Resources.savefile1
        Me.tsmSaveAs.Name = "tsmSaveAs"
        resources.ApplyResources(Me.tsmSaveAs, "tsmSaveAs")
        '
        'tsmTamara
        '
        Me.tsmTamara.Name = "tsmTamara"
        resources.ApplyResources(Me.tsmTamara, "tsmTamara")
        '
        'tsmCSV1
        '
        Me.tsmCSV1.Name = "tsmCSV1"
        resources.ApplyResources(Me.tsmCSV1, "tsmCSV1")
        '
        'tsmCSV2
        '
        Me.tsmCSV2.Name = "tsmCSV2"
        resources.ApplyResources(Me.tsmCSV2, "tsmCSV2")
        '
        'tsbtnSaveAsExcel
        '
        Me.tsbtnSaveAsExcel.Name = "tsbtnSaveAsExcel"
        resources.ApplyResources(Me.tsbtnSaveAsExcel, "tsbtnSaveAsExcel")
        '
        'tsmHideShow
        '
        Me.tsmHideShow.Image = Global.IxroNix.My.Resources.Resources.transparent
        Me.tsmHideShow.Name = "tsmHideShow"
        resources.ApplyResources(Me.tsmHideShow, "tsmHideShow")
        '
        'tsmMatchReport
        '
        Me.tsmMatchReport.Name = "tsmMatchReport"
        resources.ApplyResources(Me.tsmMatchReport, "tsmMatchReport")
        '
        'tsmFixCNo
        '
        Me.tsmFixCNo.Name = "tsmFixCNo"
        resources.ApplyResources(Me.tsmFixCNo, "tsmFixCNo")
        '
        'tsbtnMetaFile
        '
        Me.tsbtnMetaFile.Name = "tsbtnMetaFile"
        resources.ApplyResources(Me.tsbtnMetaFile, "tsbtnMetaFile")
        '
        'tsbtnChangeGridColorSingle
        '
        Me.tsbtnChangeGridColorSingle.Image = Global.IxroNix.My.Resources.Resources.Colours
        Me.tsbtnChangeGridColorSingle.Name = "tsbtnChangeGridColorSingle"
        resources.ApplyResources(Me.tsbtnChangeGridColorSingle, "tsbtnChangeGridColorSingle")
        '
        'tsbtnSumUpValues
        '
        Me.tsbtnSumUpValues.Image = Global.IxroNix.My.Resources.Resources.Sum
        Me.tsbtnSumUpValues.Name = "tsbtnSumUpValues"
        resources.ApplyResources(Me.tsbtnSumUpValues, "tsbtnSumUpValues")
        '
        'tsbtnCardsInfo
        '
        Me.tsbtnCardsInfo.Image = Global.IxroNix.My.Resources.Resources.Info
        Me.tsbtnCardsInfo.Name = "tsbtnCardsInfo"
        resources.ApplyResources(Me.tsbtnCardsInfo, "tsbtnCardsInfo")
        '
        'tsbtnDisableCorrections
        '
        Me.tsbtnDisableCorrections.Name = "tsbtnDisableCorrections"
        resources.ApplyResources(Me.tsbtnDisableCorrections, "tsbtnDisableCorrections")
        '
        'tsbtnUS_LCC_Matching
        '
        Me.tsbtnUS_LCC_Matching.Name = "tsbtnUS_LCC_Matching"
        resources.ApplyResources(Me.tsbtnUS_LCC_Matching, "tsbtnUS_LCC_Matching")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsbtnColor
        '
        Me.tsbtnColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsGreen, Me.tsBlue, Me.tsOrange})
        Me.tsbtnColor.Image = Global.IxroNix.My.Resources.Resources.green
        resources.ApplyResources(Me.tsbtnColor, "tsbtnColor")
        Me.tsbtnColor.Name = "tsbtnColor"
        '
        'tsGreen
        '
        Me.tsGreen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsGreen.Image = Global.IxroNix.My.Resources.Resources.green
        Me.tsGreen.Name = "tsGreen"
        resources.ApplyResources(Me.tsGreen, "tsGreen")
        '
        'tsBlue
        '
        Me.tsBlue.Image = Global.IxroNix.My.Resources.Resources.blue
        Me.tsBlue.Name = "tsBlue"
        resources.ApplyResources(Me.tsBlue, "tsBlue")
        '
        'tsOrange
        '
        Me.tsOrange.Image = Global.IxroNix.My.Resources.Resources.orange
        Me.tsOrange.Name = "tsOrange"
        resources.ApplyResources(Me.tsOrange, "tsOrange")
        '
        'tsbtnShowSelectionToggle
        '
        resources.ApplyResources(Me.tsbtnShowSelectionToggle, "tsbtnShowSelectionToggle")
        Me.tsbtnShowSelectionToggle.Items.AddRange(New Object() {resources.GetString("tsbtnShowSelectionToggle.Items"), resources.GetString("tsbtnShowSelectionToggle.Items1")})
        Me.tsbtnShowSelectionToggle.Name = "tsbtnShowSelectionToggle"
        '
        'tsbtnResize
        '
        Me.tsbtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnResize.Image = Global.IxroNix.My.Resources.Resources.FitSize
        resources.ApplyResources(Me.tsbtnResize, "tsbtnResize")
        Me.tsbtnResize.Name = "tsbtnResize"
        '
        'tsFilesList
        '
        Me.tsFilesList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnRead, Me.tsbtnDelete, Me.tsbtnCancel, Me.ToolStripSeparator5, Me.tsbtnOpenFileEx})
        resources.ApplyResources(Me.tsFilesList, "tsFilesList")
        Me.tsFilesList.Name = "tsFilesList"
        '
        'tsbtnRead
        '
        Me.tsbtnRead.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnRead.Image = Global.IxroNix.My.Resources.Resources.read
        resources.ApplyResources(Me.tsbtnRead, "tsbtnRead")
        Me.tsbtnRead.Name = "tsbtnRead"
        '
        'tsbtnDelete
        '
        Me.tsbtnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnDelete.Image = Global.IxroNix.My.Resources.Resources.delete
        resources.ApplyResources(Me.tsbtnDelete, "tsbtnDelete")
        Me.tsbtnDelete.Name = "tsbtnDelete"
        '
        'tsbtnCancel
        '
        Me.tsbtnCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCancel.Image = Global.IxroNix.My.Resources.Resources.escape
        resources.ApplyResources(Me.tsbtnCancel, "tsbtnCancel")
        Me.tsbtnCancel.Name = "tsbtnCancel"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'tsbtnOpenFileEx
        '
        Me.tsbtnOpenFileEx.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpenFileEx.Image = Global.IxroNix.My.Resources.Resources.read_special1
        resources.ApplyResources(Me.tsbtnOpenFileEx, "tsbtnOpenFileEx")
        Me.tsbtnOpenFileEx.Name = "tsbtnOpenFileEx"
        '
        'f_Main
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.tsSelection)
        Me.Controls.Add(Me.tsFilesList)
        Me.Controls.Add(Me.ssStatusStrip)
        Me.Controls.Add(Me.tsMain)
        Me.DoubleBuffered = True
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "f_Main"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout
        Me.ssStatusStrip.ResumeLayout(False)
        Me.ssStatusStrip.PerformLayout
        Me.tsSelection.ResumeLayout(False)
        Me.tsSelection.PerformLayout
        Me.tsFilesList.ResumeLayout(False)
        Me.tsFilesList.PerformLayout
        Me.ResumeLayout(False)
        Me.PerformLayout

    End Sub
    Friend WithEvents tstxtSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbtnWindows As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsSelection As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnShowSelectionToggle As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbtnColor As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsOrange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnShowList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbtnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGoToRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFilesList As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnRead As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMenuCheck As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmChangeValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTamara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCSV1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCSV2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnClearSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnSaveAsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHideShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMatchReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsExtras As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsComboLanguage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsComboEncoding As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsmFixCNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslblFunctionKeyExplanation As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnSpecialSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnMetaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnColorDlg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cdlg As System.Windows.Forms.ColorDialog
    Friend WithEvents tsbtnChangeGridColorSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnSumUpValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnCardsInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnOpenFileEx As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDisableCorrections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnUS_LCC_Matching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnResize As System.Windows.Forms.ToolStripButton

End Class
