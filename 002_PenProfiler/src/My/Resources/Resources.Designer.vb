Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PenProfiler.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recursos fuertemente tipados.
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

        Friend ReadOnly Property France() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("France", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Germany() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Germany", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Italy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Italy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Spain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spain", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UnitedKingdom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnitedKingdom", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cloMode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloMode", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findProduct_DE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("findProduct_DE", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findProduct_EN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("findProduct_EN", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findProduct_ES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("findProduct_ES", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findProduct_FR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("findProduct_FR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findProduct_IT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("findProduct_IT", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property importConf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("importConf", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property importConf_FileApri_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("importConf_FileApri_new", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property london1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("london1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_arrow_down_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_arrow_down_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_arrow_up_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_arrow_up_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_arrow_up_round2_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_arrow_up_round2_disabled", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_down_arrow_toolbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_down_arrow_toolbar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_down_label_toolbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_down_label_toolbar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_label_down_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_label_down_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_label_up_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_label_up_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_label_up_round2_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_label_up_round2_disabled", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_labelchecked_up_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_labelchecked_up_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_labelright_down_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_labelright_down_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_labelright_up_round2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_labelright_up_round2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_labelright_up_round2_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_labelright_up_round2_disabled", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_X", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_X_click() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_X_click", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_X_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_X_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_help", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_help_clicked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_help_clicked", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_help_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_help_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_minimize() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_minimize", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_minimize_clicked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_minimize_clicked", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_small_button_minimize_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_small_button_minimize_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_up_arrow_toolbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_up_arrow_toolbar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_up_label_toolbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_up_label_toolbar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_usb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_usb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_usb_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_usb_disabled", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanorex_usb_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quanorex_usb_hover", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ralroTix_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ralroTix_logo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ralroTix_logo_nobar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ralroTix_logo_nobar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rome1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rome1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property selectProductCode_DE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("selectProductCode_DE", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property selectProductCode_EN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("selectProductCode_EN", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property selectProductCode_ES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("selectProductCode_ES", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property selectProductCode_FR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("selectProductCode_FR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property selectProductCode_IT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("selectProductCode_IT", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property standardMode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("standardMode", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property streetware_website() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("streetware_website", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("usb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usbDisabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("usbDisabled", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
