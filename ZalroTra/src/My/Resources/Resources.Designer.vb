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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ZalroTra.Resources", GetType(Resources).Assembly)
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
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property add32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property allcheck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("allcheck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property alluncheck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("alluncheck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property applicationmonitor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("applicationmonitor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property applicationresizefull() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("applicationresizefull", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property applicationsplitvertical() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("applicationsplitvertical", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property applicationtable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("applicationtable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AppName() As String
            Get
                Return ResourceManager.GetString("AppName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property clipGraph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clipGraph", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property clipTable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clipTable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property clipTable1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clipTable1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Flick() As String
            Get
                Return ResourceManager.GetString("Color_Flick", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Flick_BG() As String
            Get
                Return ResourceManager.GetString("Color_Flick_BG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Flick_V1_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Flick_V1_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Flick_V2_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Flick_V2_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Flick_V3_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Flick_V3_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Freq() As String
            Get
                Return ResourceManager.GetString("Color_Freq", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Freq_BG() As String
            Get
                Return ResourceManager.GetString("Color_Freq_BG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm() As String
            Get
                Return ResourceManager.GetString("Color_Harm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm_BG() As String
            Get
                Return ResourceManager.GetString("Color_Harm_BG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm_V1_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Harm_V1_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm_V2_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Harm_V2_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm_V3_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Harm_V3_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm2_BG() As String
            Get
                Return ResourceManager.GetString("Color_Harm2_BG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Harm2_Grid() As String
            Get
                Return ResourceManager.GetString("Color_Harm2_Grid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Volt() As String
            Get
                Return ResourceManager.GetString("Color_Volt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Volt_BG() As String
            Get
                Return ResourceManager.GetString("Color_Volt_BG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Volt_V1_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Volt_V1_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Volt_V2_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Volt_V2_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Volt_V3_Trend() As String
            Get
                Return ResourceManager.GetString("Color_Volt_V3_Trend", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Vunb() As String
            Get
                Return ResourceManager.GetString("Color_Vunb", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Vunb_BG() As String
            Get
                Return ResourceManager.GetString("Color_Vunb_BG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Zero_Y1() As String
            Get
                Return ResourceManager.GetString("Color_Zero_Y1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Color_Zero_Y2() As String
            Get
                Return ResourceManager.GetString("Color_Zero_Y2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CONST_HARMONIC_NAME_Adeg() As String
            Get
                Return ResourceManager.GetString("CONST_HARMONIC_NAME_Adeg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CONST_HARMONIC_NAME_Arms() As String
            Get
                Return ResourceManager.GetString("CONST_HARMONIC_NAME_Arms", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CONST_HARMONIC_NAME_P() As String
            Get
                Return ResourceManager.GetString("CONST_HARMONIC_NAME_P", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CONST_HARMONIC_NAME_VAdeg() As String
            Get
                Return ResourceManager.GetString("CONST_HARMONIC_NAME_VAdeg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CONST_HARMONIC_NAME_Vdeg() As String
            Get
                Return ResourceManager.GetString("CONST_HARMONIC_NAME_Vdeg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CONST_HARMONIC_NAME_Vrms() As String
            Get
                Return ResourceManager.GetString("CONST_HARMONIC_NAME_Vrms", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstFileID() As String
            Get
                Return ResourceManager.GetString("ConstFileID", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstFolderFenvilor() As String
            Get
                Return ResourceManager.GetString("ConstFolderFenvilor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstFolderWinV2() As String
            Get
                Return ResourceManager.GetString("ConstFolderWinV2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstHMFile() As String
            Get
                Return ResourceManager.GetString("ConstHMFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstMeasureExt() As String
            Get
                Return ResourceManager.GetString("ConstMeasureExt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstMeterFolder() As String
            Get
                Return ResourceManager.GetString("ConstMeterFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ConstMeterName() As String
            Get
                Return ResourceManager.GetString("ConstMeterName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property control() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("control", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property controlstopsquare() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("controlstopsquare", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CsvSaveError() As String
            Get
                Return ResourceManager.GetString("CsvSaveError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CsvSaveNormalEnd() As String
            Get
                Return ResourceManager.GetString("CsvSaveNormalEnd", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DataAdd() As String
            Get
                Return ResourceManager.GetString("DataAdd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property database() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property databases() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("databases", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DataEdit() As String
            Get
                Return ResourceManager.GetString("DataEdit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DataFileCopyError() As String
            Get
                Return ResourceManager.GetString("DataFileCopyError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property defcheck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("defcheck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property delete32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DeleteCacheMsg() As String
            Get
                Return ResourceManager.GetString("DeleteCacheMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DeleteCacheNgMsg() As String
            Get
                Return ResourceManager.GetString("DeleteCacheNgMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DeleteCacheOkMsg() As String
            Get
                Return ResourceManager.GetString("DeleteCacheOkMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DeleteCacheSizeMsg() As String
            Get
                Return ResourceManager.GetString("DeleteCacheSizeMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DeleteFile() As String
            Get
                Return ResourceManager.GetString("DeleteFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DemandMeasureCycleNoneError() As String
            Get
                Return ResourceManager.GetString("DemandMeasureCycleNoneError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DemandWarningCycleNoneError() As String
            Get
                Return ResourceManager.GetString("DemandWarningCycleNoneError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property detect32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("detect32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property download() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("download", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property download32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("download32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property download32mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("download32mono", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property download96mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("download96mono", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property editcancel32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("editcancel32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EditMark() As String
            Get
                Return ResourceManager.GetString("EditMark", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property en_config() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_config", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property en_details() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_details", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property en_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("en_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EnvCsvExtList() As String
            Get
                Return ResourceManager.GetString("EnvCsvExtList", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EnvFolderError() As String
            Get
                Return ResourceManager.GetString("EnvFolderError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EnvFolderErrorExit() As String
            Get
                Return ResourceManager.GetString("EnvFolderErrorExit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EnvIniExtList() As String
            Get
                Return ResourceManager.GetString("EnvIniExtList", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EnvInitializeMsg() As String
            Get
                Return ResourceManager.GetString("EnvInitializeMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EnvLoadError() As String
            Get
                Return ResourceManager.GetString("EnvLoadError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EnvSaveError() As String
            Get
                Return ResourceManager.GetString("EnvSaveError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Err_Alert() As String
            Get
                Return ResourceManager.GetString("Err_Alert", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Err_Error() As String
            Get
                Return ResourceManager.GetString("Err_Error", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Err_NotImage() As String
            Get
                Return ResourceManager.GetString("Err_NotImage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Err_NotOneFile() As String
            Get
                Return ResourceManager.GetString("Err_NotOneFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EventStatus() As String
            Get
                Return ResourceManager.GetString("EventStatus", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EventTitleValue() As String
            Get
                Return ResourceManager.GetString("EventTitleValue", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EventTitleWave() As String
            Get
                Return ResourceManager.GetString("EventTitleWave", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EventType() As String
            Get
                Return ResourceManager.GetString("EventType", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EventUnits() As String
            Get
                Return ResourceManager.GetString("EventUnits", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExecuteCancel() As String
            Get
                Return ResourceManager.GetString("ExecuteCancel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property export() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("export", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property export32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("export32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ExtEvtName() As String
            Get
                Return ResourceManager.GetString("ExtEvtName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExtInhName() As String
            Get
                Return ResourceManager.GetString("ExtInhName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExtIniName() As String
            Get
                Return ResourceManager.GetString("ExtIniName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExtInpName() As String
            Get
                Return ResourceManager.GetString("ExtInpName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExtName() As String
            Get
                Return ResourceManager.GetString("ExtName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExtSupName() As String
            Get
                Return ResourceManager.GetString("ExtSupName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExtSupsName() As String
            Get
                Return ResourceManager.GetString("ExtSupsName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FileDeleteError() As String
            Get
                Return ResourceManager.GetString("FileDeleteError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FileHeadError() As String
            Get
                Return ResourceManager.GetString("FileHeadError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FileNameError() As String
            Get
                Return ResourceManager.GetString("FileNameError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FileNotExistError() As String
            Get
                Return ResourceManager.GetString("FileNotExistError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FileSaveMsg() As String
            Get
                Return ResourceManager.GetString("FileSaveMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FileUpdateMsg() As String
            Get
                Return ResourceManager.GetString("FileUpdateMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FlScName() As String
            Get
                Return ResourceManager.GetString("FlScName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FolderNotExistError() As String
            Get
                Return ResourceManager.GetString("FolderNotExistError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property folderopendoc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folderopendoc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Frm_FSPRCONF() As String
            Get
                Return ResourceManager.GetString("Frm_FSPRCONF", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FullScaleError() As String
            Get
                Return ResourceManager.GetString("FullScaleError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FunctionExecWarning() As String
            Get
                Return ResourceManager.GetString("FunctionExecWarning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graph_max() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graph_max", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graph_min() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graph_min", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graphEdit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graphEdit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graphEdit32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graphEdit32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graphEdit32mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graphEdit32mono", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graphEdit96mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graphEdit96mono", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GraphToMaxSizeError() As String
            Get
                Return ResourceManager.GetString("GraphToMaxSizeError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grip_mark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grip_mark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grip_mark2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grip_mark2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HarmCreating() As String
            Get
                Return ResourceManager.GetString("HarmCreating", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IfCmdError() As String
            Get
                Return ResourceManager.GetString("IfCmdError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IfCmdNormalEnd() As String
            Get
                Return ResourceManager.GetString("IfCmdNormalEnd", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ImgExtList() As String
            Get
                Return ResourceManager.GetString("ImgExtList", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property import32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property IngClosing() As String
            Get
                Return ResourceManager.GetString("IngClosing", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IngComp() As String
            Get
                Return ResourceManager.GetString("IngComp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IngOutPut() As String
            Get
                Return ResourceManager.GetString("IngOutPut", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property InputMsg() As String
            Get
                Return ResourceManager.GetString("InputMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property IsValidEN() As String
            Get
                Return ResourceManager.GetString("IsValidEN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Jissu() As String
            Get
                Return ResourceManager.GetString("Jissu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FenvilorExtList() As String
            Get
                Return ResourceManager.GetString("FenvilorExtList", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lightning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LstPage() As String
            Get
                Return ResourceManager.GetString("LstPage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property LstTitle() As String
            Get
                Return ResourceManager.GetString("LstTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MachineIntervalNoneError() As String
            Get
                Return ResourceManager.GetString("MachineIntervalNoneError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MakeCopyFileNgMsg() As String
            Get
                Return ResourceManager.GetString("MakeCopyFileNgMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MakeCopyFileOkMsg() As String
            Get
                Return ResourceManager.GetString("MakeCopyFileOkMsg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property menu32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MergeIntervalError() As String
            Get
                Return ResourceManager.GetString("MergeIntervalError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MergeIntervalWarning() As String
            Get
                Return ResourceManager.GetString("MergeIntervalWarning", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MergeMsg() As String
            Get
                Return ResourceManager.GetString("MergeMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MergeStartTime_IntervalWarning() As String
            Get
                Return ResourceManager.GetString("MergeStartTime_IntervalWarning", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MergeStartTimeWarning() As String
            Get
                Return ResourceManager.GetString("MergeStartTimeWarning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monitor3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monitor3d32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor3d32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monitor3d32mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor3d32mono", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monitor3d96mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor3d96mono", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MonitorNone() As String
            Get
                Return ResourceManager.GetString("MonitorNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MonitorPathError() As String
            Get
                Return ResourceManager.GetString("MonitorPathError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NaviMsgAnalize() As String
            Get
                Return ResourceManager.GetString("NaviMsgAnalize", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NaviMsgDownload() As String
            Get
                Return ResourceManager.GetString("NaviMsgDownload", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NaviMsgSetup() As String
            Get
                Return ResourceManager.GetString("NaviMsgSetup", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NoName() As String
            Get
                Return ResourceManager.GetString("NoName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OutputEventItemNoneError() As String
            Get
                Return ResourceManager.GetString("OutputEventItemNoneError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OutputHarmonicItemNoneError() As String
            Get
                Return ResourceManager.GetString("OutputHarmonicItemNoneError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OutputItemNoneError() As String
            Get
                Return ResourceManager.GetString("OutputItemNoneError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PageBackLarge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageBackLarge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PageBackSmall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageBackSmall", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PageForwardLarge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageForwardLarge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PageForwardSmall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageForwardSmall", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PcDataPathError() As String
            Get
                Return ResourceManager.GetString("PcDataPathError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PDF_Out() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PDF_Out", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PdfExtList() As String
            Get
                Return ResourceManager.GetString("PdfExtList", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PdfOut() As String
            Get
                Return ResourceManager.GetString("PdfOut", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PntOilFontSize() As String
            Get
                Return ResourceManager.GetString("PntOilFontSize", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetLoadError() As String
            Get
                Return ResourceManager.GetString("PresetLoadError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetPathError() As String
            Get
                Return ResourceManager.GetString("PresetPathError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetRangeError() As String
            Get
                Return ResourceManager.GetString("PresetRangeError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetSaveError() As String
            Get
                Return ResourceManager.GetString("PresetSaveError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetSaveMsg() As String
            Get
                Return ResourceManager.GetString("PresetSaveMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetSelError() As String
            Get
                Return ResourceManager.GetString("PresetSelError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PresetValError() As String
            Get
                Return ResourceManager.GetString("PresetValError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Print() As String
            Get
                Return ResourceManager.GetString("Print", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property printGraph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printGraph", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property printGraph1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printGraph1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PrintPageMaxOver() As String
            Get
                Return ResourceManager.GetString("PrintPageMaxOver", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property printTable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printTable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property printTable1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printTable1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PrtFontSize() As String
            Get
                Return ResourceManager.GetString("PrtFontSize", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PrtFontType() As String
            Get
                Return ResourceManager.GetString("PrtFontType", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PrtLoadError() As String
            Get
                Return ResourceManager.GetString("PrtLoadError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("refresh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property refresh32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("refresh32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportParameterExt() As String
            Get
                Return ResourceManager.GetString("ReportParameterExt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ReportSkipError() As String
            Get
                Return ResourceManager.GetString("ReportSkipError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reset", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property reset32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reset32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RowSelectMsg() As String
            Get
                Return ResourceManager.GetString("RowSelectMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RunModeFile() As String
            Get
                Return ResourceManager.GetString("RunModeFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RunModeMonitor() As String
            Get
                Return ResourceManager.GetString("RunModeMonitor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RunModeSync() As String
            Get
                Return ResourceManager.GetString("RunModeSync", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property runSyncStart1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("runSyncStart1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property runSyncStart32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("runSyncStart32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property runSyncStop1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("runSyncStop1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property runSyncStop32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("runSyncStop32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property select_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("select_off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property select_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("select_on", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectFile() As String
            Get
                Return ResourceManager.GetString("SelectFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SelectFolder() As String
            Get
                Return ResourceManager.GetString("SelectFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SerialSelectNone() As String
            Get
                Return ResourceManager.GetString("SerialSelectNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SerialSelectOver() As String
            Get
                Return ResourceManager.GetString("SerialSelectOver", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SettingInitializeMsg() As String
            Get
                Return ResourceManager.GetString("SettingInitializeMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Shisu1() As String
            Get
                Return ResourceManager.GetString("Shisu1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Shisu2() As String
            Get
                Return ResourceManager.GetString("Shisu2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ShiSu3() As String
            Get
                Return ResourceManager.GetString("ShiSu3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Caution() As String
            Get
                Return ResourceManager.GetString("Str_Caution", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Chart_Title_Volt1() As String
            Get
                Return ResourceManager.GetString("Str_Chart_Title_Volt1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Check_NG() As String
            Get
                Return ResourceManager.GetString("Str_Check_NG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Check_OK() As String
            Get
                Return ResourceManager.GetString("Str_Check_OK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Col_Header_1() As String
            Get
                Return ResourceManager.GetString("Str_Col_Header_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Col_Header_2() As String
            Get
                Return ResourceManager.GetString("Str_Col_Header_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Confirm() As String
            Get
                Return ResourceManager.GetString("Str_Confirm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Date() As String
            Get
                Return ResourceManager.GetString("Str_Date", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_DateRange() As String
            Get
                Return ResourceManager.GetString("Str_DateRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Dsp_DipValTitle() As String
            Get
                Return ResourceManager.GetString("Str_Dsp_DipValTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Dsp_IntValTitle() As String
            Get
                Return ResourceManager.GetString("Str_Dsp_IntValTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Dsp_Standard() As String
            Get
                Return ResourceManager.GetString("Str_Dsp_Standard", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Event_GridHeader_Denatu() As String
            Get
                Return ResourceManager.GetString("Str_Event_GridHeader_Denatu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Event_GridHeader_Kikan() As String
            Get
                Return ResourceManager.GetString("Str_Event_GridHeader_Kikan", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Event_MAX_Percent() As String
            Get
                Return ResourceManager.GetString("Str_Event_MAX_Percent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Event_MAX_V() As String
            Get
                Return ResourceManager.GetString("Str_Event_MAX_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Event_MIN_Percent() As String
            Get
                Return ResourceManager.GetString("Str_Event_MIN_Percent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Event_MIN_V() As String
            Get
                Return ResourceManager.GetString("Str_Event_MIN_V", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_GridHeader_Ganyu() As String
            Get
                Return ResourceManager.GetString("Str_GridHeader_Ganyu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_GridHeader_Jisu() As String
            Get
                Return ResourceManager.GetString("Str_GridHeader_Jisu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Harm2_Ganyu_MAX() As String
            Get
                Return ResourceManager.GetString("Str_Harm2_Ganyu_MAX", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_HourRange() As String
            Get
                Return ResourceManager.GetString("Str_HourRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_MAX() As String
            Get
                Return ResourceManager.GetString("Str_MAX", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_MIN() As String
            Get
                Return ResourceManager.GetString("Str_MIN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Minutes() As String
            Get
                Return ResourceManager.GetString("Str_Minutes", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_MinutesRange() As String
            Get
                Return ResourceManager.GetString("Str_MinutesRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_NG() As String
            Get
                Return ResourceManager.GetString("Str_NG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_NG1() As String
            Get
                Return ResourceManager.GetString("Str_NG1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_NG2() As String
            Get
                Return ResourceManager.GetString("Str_NG2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Normal() As String
            Get
                Return ResourceManager.GetString("Str_Normal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_OK() As String
            Get
                Return ResourceManager.GetString("Str_OK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Param_Period_Par() As String
            Get
                Return ResourceManager.GetString("Str_Param_Period_Par", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Param_Range_1() As String
            Get
                Return ResourceManager.GetString("Str_Param_Range_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Param_Range_2() As String
            Get
                Return ResourceManager.GetString("Str_Param_Range_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Param_Range_3() As String
            Get
                Return ResourceManager.GetString("Str_Param_Range_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Param_Range_4() As String
            Get
                Return ResourceManager.GetString("Str_Param_Range_4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Req() As String
            Get
                Return ResourceManager.GetString("Str_Req", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Res() As String
            Get
                Return ResourceManager.GetString("Str_Res", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_ResultMark_Over() As String
            Get
                Return ResourceManager.GetString("Str_ResultMark_Over", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_ResultMark_Under() As String
            Get
                Return ResourceManager.GetString("Str_ResultMark_Under", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_AVG_Percent() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_AVG_Percent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Flick_1() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Flick_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Flick_2() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Flick_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Flick_3() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Flick_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Freq_1() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Freq_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Freq_2() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Freq_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Freq_3() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Freq_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_GoodKikan() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_GoodKikan", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_GoodSuu() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_GoodSuu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_MAX_Percent() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_MAX_Percent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_MIN_Percent() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_MIN_Percent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Sample() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Sample", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Volt_1() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Volt_1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Volt_2() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Volt_2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Row_Header_Volt_3() As String
            Get
                Return ResourceManager.GetString("Str_Row_Header_Volt_3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Sec() As String
            Get
                Return ResourceManager.GetString("Str_Sec", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_SecRange() As String
            Get
                Return ResourceManager.GetString("Str_SecRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Youkyukikan_Flick() As String
            Get
                Return ResourceManager.GetString("Str_Youkyukikan_Flick", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Youkyukikan_Freq() As String
            Get
                Return ResourceManager.GetString("Str_Youkyukikan_Freq", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Youkyukikan_Harm() As String
            Get
                Return ResourceManager.GetString("Str_Youkyukikan_Harm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Youkyukikan_Volt() As String
            Get
                Return ResourceManager.GetString("Str_Youkyukikan_Volt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Str_Youkyukikan_Vunb() As String
            Get
                Return ResourceManager.GetString("Str_Youkyukikan_Vunb", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sub_graph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sub_graph", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sub_graph_close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sub_graph_close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sub_graph_sort() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sub_graph_sort", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SyncExecWarning() As String
            Get
                Return ResourceManager.GetString("SyncExecWarning", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncFileWriteError() As String
            Get
                Return ResourceManager.GetString("SyncFileWriteError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncInitializeError() As String
            Get
                Return ResourceManager.GetString("SyncInitializeError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncNone() As String
            Get
                Return ResourceManager.GetString("SyncNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncPathError() As String
            Get
                Return ResourceManager.GetString("SyncPathError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncStartError() As String
            Get
                Return ResourceManager.GetString("SyncStartError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncStopError() As String
            Get
                Return ResourceManager.GetString("SyncStopError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SyncStopNone() As String
            Get
                Return ResourceManager.GetString("SyncStopNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SystemLimitError() As String
            Get
                Return ResourceManager.GetString("SystemLimitError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TermError() As String
            Get
                Return ResourceManager.GetString("TermError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TestName() As String
            Get
                Return ResourceManager.GetString("TestName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleAccEnergy() As String
            Get
                Return ResourceManager.GetString("TitleAccEnergy", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleActivePow() As String
            Get
                Return ResourceManager.GetString("TitleActivePow", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleAllTerm() As String
            Get
                Return ResourceManager.GetString("TitleAllTerm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleAnalysisTerm() As String
            Get
                Return ResourceManager.GetString("TitleAnalysisTerm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleApparentPow() As String
            Get
                Return ResourceManager.GetString("TitleApparentPow", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleAvg() As String
            Get
                Return ResourceManager.GetString("TitleAvg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleAvgVal() As String
            Get
                Return ResourceManager.GetString("TitleAvgVal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleChannelPara() As String
            Get
                Return ResourceManager.GetString("TitleChannelPara", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleCo2() As String
            Get
                Return ResourceManager.GetString("TitleCo2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleCost() As String
            Get
                Return ResourceManager.GetString("TitleCost", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleCount() As String
            Get
                Return ResourceManager.GetString("TitleCount", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleCurr() As String
            Get
                Return ResourceManager.GetString("TitleCurr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleDays() As String
            Get
                Return ResourceManager.GetString("TitleDays", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleDaytime() As String
            Get
                Return ResourceManager.GetString("TitleDaytime", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleDischarge() As String
            Get
                Return ResourceManager.GetString("TitleDischarge", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleEndDate() As String
            Get
                Return ResourceManager.GetString("TitleEndDate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleHour() As String
            Get
                Return ResourceManager.GetString("TitleHour", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMax() As String
            Get
                Return ResourceManager.GetString("TitleMax", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMaxVal() As String
            Get
                Return ResourceManager.GetString("TitleMaxVal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMaxValTime() As String
            Get
                Return ResourceManager.GetString("TitleMaxValTime", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMin() As String
            Get
                Return ResourceManager.GetString("TitleMin", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMinute() As String
            Get
                Return ResourceManager.GetString("TitleMinute", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMinVal() As String
            Get
                Return ResourceManager.GetString("TitleMinVal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMinValTime() As String
            Get
                Return ResourceManager.GetString("TitleMinValTime", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleMonth() As String
            Get
                Return ResourceManager.GetString("TitleMonth", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleNight() As String
            Get
                Return ResourceManager.GetString("TitleNight", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleNightTime() As String
            Get
                Return ResourceManager.GetString("TitleNightTime", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleOil() As String
            Get
                Return ResourceManager.GetString("TitleOil", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleOilCo2() As String
            Get
                Return ResourceManager.GetString("TitleOilCo2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitlePower() As String
            Get
                Return ResourceManager.GetString("TitlePower", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitlePowerFactor() As String
            Get
                Return ResourceManager.GetString("TitlePowerFactor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitlePowerQuantity() As String
            Get
                Return ResourceManager.GetString("TitlePowerQuantity", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleReactivePow() As String
            Get
                Return ResourceManager.GetString("TitleReactivePow", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleSaveFileTypeAll() As String
            Get
                Return ResourceManager.GetString("TitleSaveFileTypeAll", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleSaveFileTypeCsv() As String
            Get
                Return ResourceManager.GetString("TitleSaveFileTypeCsv", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleSaveFileTypeCsvComma() As String
            Get
                Return ResourceManager.GetString("TitleSaveFileTypeCsvComma", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleSaveFileTypeCsvSemi() As String
            Get
                Return ResourceManager.GetString("TitleSaveFileTypeCsvSemi", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleSecond() As String
            Get
                Return ResourceManager.GetString("TitleSecond", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleStartDate() As String
            Get
                Return ResourceManager.GetString("TitleStartDate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleTotal() As String
            Get
                Return ResourceManager.GetString("TitleTotal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleUnitPrice() As String
            Get
                Return ResourceManager.GetString("TitleUnitPrice", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TitleVolt() As String
            Get
                Return ResourceManager.GetString("TitleVolt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toggle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toggle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toggle_expand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toggle_expand", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toggle_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toggle_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toggle_small_expand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toggle_small_expand", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UpdateConfirm() As String
            Get
                Return ResourceManager.GetString("UpdateConfirm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property upload() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("upload", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdayFri() As String
            Get
                Return ResourceManager.GetString("WeekdayFri", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdayMon() As String
            Get
                Return ResourceManager.GetString("WeekdayMon", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdaySat() As String
            Get
                Return ResourceManager.GetString("WeekdaySat", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdaySun() As String
            Get
                Return ResourceManager.GetString("WeekdaySun", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdayThu() As String
            Get
                Return ResourceManager.GetString("WeekdayThu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdayTue() As String
            Get
                Return ResourceManager.GetString("WeekdayTue", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekdayWed() As String
            Get
                Return ResourceManager.GetString("WeekdayWed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property WeekEndSetError() As String
            Get
                Return ResourceManager.GetString("WeekEndSetError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_1P2Wx1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_1P2Wx1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_1P2Wx2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_1P2Wx2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_1P2Wx3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_1P2Wx3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_1P2Wx4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_1P2Wx4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_1P3Wx1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_1P3Wx1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_1P3Wx2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_1P3Wx2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_3P3W3A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_3P3W3A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_3P3Wx1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_3P3Wx1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_3P3Wx2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_3P3Wx2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_3P4Wx1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_3P4Wx1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wiring_4A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wiring_4A", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property インポート2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("インポート2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 合算3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("合算3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
