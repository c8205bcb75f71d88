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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CyteVik.Resources", GetType(Resources).Assembly)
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
        '''  Looks up a localized string similar to .
        '''</summary>
        Friend ReadOnly Property AppName() As String
            Get
                Return ResourceManager.GetString("AppName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No more than 2 items can be checked..
        '''</summary>
        Friend ReadOnly Property CheckBoxSelectCountOver2() As String
            Get
                Return ResourceManager.GetString("CheckBoxSelectCountOver2", resourceCulture)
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

        '''<summary>
        '''  Looks up a localized string similar to The download could not be started..
        '''</summary>
        Friend ReadOnly Property DownloadnInitError() As String
            Get
                Return ResourceManager.GetString("DownloadnInitError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Value.
        '''</summary>
        Friend ReadOnly Property EventTitleValue() As String
            Get
                Return ResourceManager.GetString("EventTitleValue", resourceCulture)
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
        Friend ReadOnly Property grip_mark2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grip_mark2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SUM.
        '''</summary>
        Friend ReadOnly Property MarkSum() As String
            Get
                Return ResourceManager.GetString("MarkSum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to All.
        '''</summary>
        Friend ReadOnly Property NodeAll() As String
            Get
                Return ResourceManager.GetString("NodeAll", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to : this value type is not supported..
        '''</summary>
        Friend ReadOnly Property ObjectSetError() As String
            Get
                Return ResourceManager.GetString("ObjectSetError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Print.
        '''</summary>
        Friend ReadOnly Property Print() As String
            Get
                Return ResourceManager.GetString("Print", resourceCulture)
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
        '''  Looks up a localized string similar to  already exists. Overwrite it?.
        '''</summary>
        Friend ReadOnly Property UpdateConfirm() As String
            Get
                Return ResourceManager.GetString("UpdateConfirm", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
