Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LandaLin.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _continue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_continue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_rt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_rt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_clipboard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_clipboard", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_email() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_email", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_help", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_print", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_save_as() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_save_as", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_save_as_excell() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_save_as_excell", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_save_as_html() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_save_as_html", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_save_as_txt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_save_as_txt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property i_btn_trash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i_btn_trash", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_add", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_add_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_add_delete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_add_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_add_list", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_log_cleart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_log_cleart", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_report", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_reset", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_scan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_scan", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_scan_shad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_scan_shad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_search", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_setup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_setup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_setup_shad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_setup_shad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_sysck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_sysck", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_sysck_shad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_sysck_shad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_test() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_test", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_btn_test_shad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_btn_test_shad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_button_arrow_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_button_arrow_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_button_arrow_down_list_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_button_arrow_down_list_add", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_button_arrow_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_button_arrow_left", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_button_arrow_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_button_arrow_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_clear_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_clear_list", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_download() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_download", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_filter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_filter", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_list", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_menu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_menu", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_menu_seperator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_menu_seperator", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_process() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_process", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_process_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_process_stop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_split() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_split", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_tab() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_tab", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_tab_130() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_tab_130", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_tab_50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_tab_50", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_tab_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_tab_60", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_tab_70() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_tab_70", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it5_tab_80() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("it5_tab_80", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
