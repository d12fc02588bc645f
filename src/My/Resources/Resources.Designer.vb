Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("IxroNix.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Change() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Change", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("check", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CheckNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckNew", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Colours() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Colours", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CopyIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CopyIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property createfile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("createfile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CutIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CutIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ErrMsg() As String
            Get
                Return ResourceManager.GetString("ErrMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrName() As String
            Get
                Return ResourceManager.GetString("ErrName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrPathOrFileNotExist() As String
            Get
                Return ResourceManager.GetString("ErrPathOrFileNotExist", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrQuestion() As String
            Get
                Return ResourceManager.GetString("ErrQuestion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrReadLogical() As String
            Get
                Return ResourceManager.GetString("ErrReadLogical", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrReadPhysical() As String
            Get
                Return ResourceManager.GetString("ErrReadPhysical", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ErrWrongVersion() As String
            Get
                Return ResourceManager.GetString("ErrWrongVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property escape() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("escape", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property execute() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("execute", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FitSize() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FitSize", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FunctionHelpText() As String
            Get
                Return ResourceManager.GetString("FunctionHelpText", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("green", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property icoDoc() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icoDoc", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property icoDrive() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icoDrive", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property icoFolderClose() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icoFolderClose", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property icoFolderOpen() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icoFolderOpen", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property Info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Key_Re() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Key_Re", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property M1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property M2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Matchlist() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Matchlist", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Matchlist1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Matchlist1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MsgAllMatches() As String
            Get
                Return ResourceManager.GetString("MsgAllMatches", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgAskSave() As String
            Get
                Return ResourceManager.GetString("MsgAskSave", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgCellEmpty() As String
            Get
                Return ResourceManager.GetString("MsgCellEmpty", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgChangesUndone() As String
            Get
                Return ResourceManager.GetString("MsgChangesUndone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgDelAllFiles() As String
            Get
                Return ResourceManager.GetString("MsgDelAllFiles", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFileCreationFailure() As String
            Get
                Return ResourceManager.GetString("MsgFileCreationFailure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFileCreationSuccess() As String
            Get
                Return ResourceManager.GetString("MsgFileCreationSuccess", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFilesFound() As String
            Get
                Return ResourceManager.GetString("MsgFilesFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFilesNotAllRead() As String
            Get
                Return ResourceManager.GetString("MsgFilesNotAllRead", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFilesToRead() As String
            Get
                Return ResourceManager.GetString("MsgFilesToRead", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFilterTooMany() As String
            Get
                Return ResourceManager.GetString("MsgFilterTooMany", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgFormNotCreated() As String
            Get
                Return ResourceManager.GetString("MsgFormNotCreated", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgLCCCodes() As String
            Get
                Return ResourceManager.GetString("MsgLCCCodes", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgLengthAdjusted() As String
            Get
                Return ResourceManager.GetString("MsgLengthAdjusted", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgManyItems() As String
            Get
                Return ResourceManager.GetString("MsgManyItems", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgMarksUndone() As String
            Get
                Return ResourceManager.GetString("MsgMarksUndone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgMetaFileRowCount() As String
            Get
                Return ResourceManager.GetString("MsgMetaFileRowCount", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNameInformation() As String
            Get
                Return ResourceManager.GetString("MsgNameInformation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNoDirFound() As String
            Get
                Return ResourceManager.GetString("MsgNoDirFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNoDirSelected() As String
            Get
                Return ResourceManager.GetString("MsgNoDirSelected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNoMatches() As String
            Get
                Return ResourceManager.GetString("MsgNoMatches", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNoMetaFile() As String
            Get
                Return ResourceManager.GetString("MsgNoMetaFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNotFound() As String
            Get
                Return ResourceManager.GetString("MsgNotFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgNotNumeric() As String
            Get
                Return ResourceManager.GetString("MsgNotNumeric", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgRowLengthWrong() As String
            Get
                Return ResourceManager.GetString("MsgRowLengthWrong", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgRowNotFound() As String
            Get
                Return ResourceManager.GetString("MsgRowNotFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgSearchAborted() As String
            Get
                Return ResourceManager.GetString("MsgSearchAborted", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgSearching() As String
            Get
                Return ResourceManager.GetString("MsgSearching", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgSumSelected() As String
            Get
                Return ResourceManager.GetString("MsgSumSelected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTamCheckCountNot() As String
            Get
                Return ResourceManager.GetString("MsgTamCheckCountNot", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTamCheckNoDBI() As String
            Get
                Return ResourceManager.GetString("MsgTamCheckNoDBI", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTamCheckNoReport() As String
            Get
                Return ResourceManager.GetString("MsgTamCheckNoReport", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTamCheckPIDNotFit() As String
            Get
                Return ResourceManager.GetString("MsgTamCheckPIDNotFit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTamCheckUnknown() As String
            Get
                Return ResourceManager.GetString("MsgTamCheckUnknown", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTilingFailed() As String
            Get
                Return ResourceManager.GetString("MsgTilingFailed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTooFewFields() As String
            Get
                Return ResourceManager.GetString("MsgTooFewFields", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTooManyFields() As String
            Get
                Return ResourceManager.GetString("MsgTooManyFields", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTooManyItems() As String
            Get
                Return ResourceManager.GetString("MsgTooManyItems", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgTransNoChangesAll() As String
            Get
                Return ResourceManager.GetString("MsgTransNoChangesAll", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Nocheck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Nocheck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ofdFilter() As String
            Get
                Return ResourceManager.GetString("ofdFilter", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Onefile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Onefile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property onefile2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("onefile2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property OneUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OneUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property OneUp1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OneUp1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("orange", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PasteIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PasteIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property read() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("read", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Read_Special() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Read_Special", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property read_special1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("read_special1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ResourceFileNotFound() As String
            Get
                Return ResourceManager.GetString("ResourceFileNotFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property savefile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("savefile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property savefile1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("savefile1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property searchrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("searchrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property searchrow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("searchrow2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property searchtext() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("searchtext", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property searchtext2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("searchtext2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property show() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("show", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ShowDetailPICT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ShowDetailPICT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ShowDetailPICT1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ShowDetailPICT1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ShowDetailTam() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ShowDetailTam", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ShowDetailTamara() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ShowDetailTamara", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property showlist() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("showlist", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ShutDownAndRestart() As String
            Get
                Return ResourceManager.GetString("ShutDownAndRestart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusFilterColsSearch() As String
            Get
                Return ResourceManager.GetString("StatusFilterColsSearch", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusFilterItems() As String
            Get
                Return ResourceManager.GetString("StatusFilterItems", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusFilterMsg() As String
            Get
                Return ResourceManager.GetString("StatusFilterMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusFilterRunning() As String
            Get
                Return ResourceManager.GetString("StatusFilterRunning", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusFormsList() As String
            Get
                Return ResourceManager.GetString("StatusFormsList", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusIdle() As String
            Get
                Return ResourceManager.GetString("StatusIdle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusLangSelect() As String
            Get
                Return ResourceManager.GetString("StatusLangSelect", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusMatchedRows() As String
            Get
                Return ResourceManager.GetString("StatusMatchedRows", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusMatches() As String
            Get
                Return ResourceManager.GetString("StatusMatches", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusReadFile() As String
            Get
                Return ResourceManager.GetString("StatusReadFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusRows() As String
            Get
                Return ResourceManager.GetString("StatusRows", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusRowsSelected() As String
            Get
                Return ResourceManager.GetString("StatusRowsSelected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StatusVisibleInvisible() As String
            Get
                Return ResourceManager.GetString("StatusVisibleInvisible", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Sum() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sum", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property T13SD() As String
            Get
                Return ResourceManager.GetString("T13SD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property T13SD_B() As String
            Get
                Return ResourceManager.GetString("T13SD_B", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property T13SD_N() As String
            Get
                Return ResourceManager.GetString("T13SD_N", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property T14SD() As String
            Get
                Return ResourceManager.GetString("T14SD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property transparent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("transparent", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UndoMemo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UndoMemo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
