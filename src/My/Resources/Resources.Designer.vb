Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TalvaTix.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Sobrescribe la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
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
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _15_159867_jamon_png_jamon_serrano_png_transparent_png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("15-159867_jamon-png-jamon-serrano-png-transparent-png", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _1617491705_Bocadillo_Lomo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1617491705-Bocadillo Lomo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_chococlack_24_unidades_helados_nestle_1_1588() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-chococlack-24-unidades-helados-nestle-1-1588", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_colajet_24_unidades_helados_nestle_1_1587() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-colajet-24-unidades-helados-nestle-1-1587", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_cookie_cono_chocolate_16_unidades_helados_nestle_1_5655() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-cookie-cono-chocolate-16-unidades-helados-nestle-1-5655", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_cookie_cono_vainilla_y_caramelo_16_unidades_helados_nestle_1_5656() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-cookie-cono-vainilla-y-caramelo-16-unidades-helados-nestle-1-5656" _
                    , resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_doble_chocolate_16_unidades_helados_nestle_1_4015() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-doble-chocolate-16-unidades-helados-nestle-1-4015", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_doble_vainilla_16_unidades_helados_nestle_1_1583() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-doble-vainilla-16-unidades-helados-nestle-1-1583", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_fresa_y_nata_16_unidades_helados_nestle_1_1584() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-fresa-y-nata-16-unidades-helados-nestle-1-1584", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_kit_kat_vainilla_y_chocolate_16_unidades_helados_nestle_1_4063() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-kit-kat-vainilla-y-chocolate-16-unidades-helados-nestle-1-4063", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_extreme_nata_nata_16_unidades_helados_nestle_1_5107() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-extreme-nata-nata-16-unidades-helados-nestle-1-5107", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_maxibon_cookie_24_unidades_helados_nestle_1_1576() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-maxibon-cookie-24-unidades-helados-nestle-1-1576", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_maxibon_jungly_24_unidades_helados_nestle_1_5653() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-maxibon-jungly-24-unidades-helados-nestle-1-5653", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_maxibon_nata_24_unidades_helados_nestle_1_1575() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-maxibon-nata-24-unidades-helados-nestle-1-1575", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_maxibon_pops_crunch_12_unidades_helados_nestle_1_1582() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-maxibon-pops-crunch-12-unidades-helados-nestle-1-1582", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_maxibon_waffle_blonde_caramel_24_unidades_helados_nestle_1_5106() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-maxibon-waffle-blonde-caramel-24-unidades-helados-nestle-1-5106", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_milka_bombon_vainilla_y_chocolate_20_unidades_helados_nestle_1_5108() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-milka-bombon-vainilla-y-chocolate-20-unidades-helados-nestle-1-5108", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_milka_cono_20_unidades_helados_nestle_1_4457() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-milka-cono-20-unidades-helados-nestle-1-4457", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_nuii_almendrado_blanco_vainilla_de_java_20_unidades_helados_nestle_1_1573() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-nuii-almendrado-blanco-vainilla-de-java-20-unidades-helados-nestle-1-1573" _
                    , resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_nuii_almendrado_vainilla_de_java_20_unidades_helados_nestle_1_4195() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-nuii-almendrado-vainilla-de-java-20-unidades-helados-nestle-1-4195", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_nuii_caramelo_y_nueces_de_macadamia_australianas_20_unidades_helados_nestle_2_5654() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-nuii-caramelo-y-nueces-de-macadamia-australianas-20-unidades-helados-nestle-" &
                        "2-5654", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_nuii_chocolate_negro_y_arandanos_nordicos_20_unidades_helados_nestle_1_4196() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-nuii-chocolate-negro-y-arandanos-nordicos-20-unidades-helados-nestle-1-419" &
                        "6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_nuii_mascarpone_y_arandanos_rojos_escandinavos_20_unidades_helados_nestle_1_1568() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-nuii-mascarpone-y-arandanos-rojos-escandinavos-20-unidades-helados-nestle-1" &
                        "-1568", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_nuii_nata_chocolate_negro_y_almendras_de_california_20_unidades_helados_nestle_1_1572() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-nuii-nata-chocolate-negro-y-almendras-de-california-20-unidades-helados-nes" &
                        "tle-1-1572", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_oreo_bombon_20_unidades_helados_nestle_1_3537() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-oreo-bombon-20-unidades-helados-nestle-1-3537", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_oreo_milka_stick_sandwich_24_unidades_helados_nestle_1_5109() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-oreo-milka-stick-sandwich-24-unidades-helados-nestle-1-5109", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_oreo_sandwich_24_unidades_helados_nestle_1_3536() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-oreo-sandwich-24-unidades-helados-nestle-1-3536", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_cool_fresa_24_unidades_helados_nestle_1_1596() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-cool-fresa-24-unidades-helados-nestle-1-1596", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_cool_lima_limon_24_unidades_helados_nestle_1_1595() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-cool-lima-limon-24-unidades-helados-nestle-1-1595", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_fantasmikos_18_unidades_helados_nestle_1_1599() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-fantasmikos-18-unidades-helados-nestle-1-1599", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_frutti_20_unidades_helados_nestle_1_4459() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-frutti-20-unidades-helados-nestle-1-4459", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_mikolapiz_20_unidades_helados_nestle_1_1592() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-mikolapiz-20-unidades-helados-nestle-1-1592", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_ocean_adventure_36_unidades_helados_nestle_1_5657() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-ocean-adventure-36-unidades-helados-nestle-1-5657", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_sandia_36_unidades_helados_nestle_1_2263() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-sandia-36-unidades-helados-nestle-1-2263", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_pirulo_tropical_20_unidades_helados_nestle_1_1598() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-pirulo-tropical-20-unidades-helados-nestle-1-1598", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_sandwich_nata_24_unidades_helados_nestle_1_1589() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-sandwich-nata-24-unidades-helados-nestle-1-1589", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_smarties_push_up_20_unidades_helados_nestle_1_1593() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-smarties-push-up-20-unidades-helados-nestle-1-1593", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _800_toblerone_bombon_20_unidades_helados_nestle_1_3538() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("800-toblerone-bombon-20-unidades-helados-nestle-1-3538", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Agua_Perrier_33_cl_5sentidos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Agua-Perrier-33-cl-5sentidos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Agua1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Agua1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aquarius() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aquarius", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aquarius2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aquarius2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aquariusnaranja() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aquariusnaranja", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Ballantines() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ballantines", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property barcelo_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("barcelo_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property beefeater() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("beefeater", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property betanialetras() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("betanialetras", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property billete10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("billete10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property billete20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("billete20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Billete5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Billete5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property billete50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("billete50", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Bocadillo_Chorizo_0036_scaled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bocadillo_Chorizo_0036-scaled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Bocadillo_de_Queso() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bocadillo-de-Queso", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bocadillo_de_salchichon_1588876536() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bocadillo-de-salchichon-1588876536", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bocadillo_lomo_queso2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bocadillo-lomo-queso2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bocata_jamon_tomate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bocata-jamon tomate", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bocatalata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bocatalata", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property borrar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("borrar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property borrar1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("borrar1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property brugal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brugal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cafe_solo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cafe solo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Castellana_etiqueta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Castellana-etiqueta", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cerveza() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cerveza", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cerveza_limon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cerveza_limon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cerveza_mini() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cerveza mini", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cerveza_sin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cerveza sin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property chupa_chups() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chupa-chups", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CHUPITO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CHUPITO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Coca_Cola_lata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Coca-Cola-lata", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Coca_Zero_Zero() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Coca_Zero_Zero", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cocacolazero_lata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cocacolazero_lata", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property codorniu_benjamin_pack_3_unidades_200_ml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("codorniu-benjamin-pack-3-unidades-200-ml", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property copa_manzanilla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copa manzanilla", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CopaTintoVerano() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CopaTintoVerano", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EnBlanco() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnBlanco", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fanta_2017_logo_colors__1_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fanta_2017_logo_colors (1)", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fanta_2017_logo_colors_limon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fanta_2017_logo_colors limon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Fantanaranja_lata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fantanaranja_lata", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property feria2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("feria2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fini_cinema_mix() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fini-cinema-mix", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Fini_Filled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fini Filled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fini_galaxy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fini-galaxy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fini_jelly_berries() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fini-jelly-berries", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fini_little_mix() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fini-little-mix", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fini_party_mix() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fini-party-mix", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property jamon_serrano_1588876554() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jamon-serrano-1588876554", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Johnnie_walker() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Johnnie walker", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property kisspng_latte_art_white_coffee_drink_5af9b1f8648879_3674356615263134644118() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kisspng-latte-art-white-coffee-drink-5af9b1f8648879.3674356615263134644118", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property kisspng_wine_glass_bottle_red_wine_wine_accessory_5cc6e429402d87_6342737715565384092629__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kisspng-wine-glass-bottle-red-wine-wine-accessory-5cc6e429402d87.6342737715565384" &
                        "092629 (2)", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Larios_logo01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Larios_logo01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_cola_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo cola 2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_cola_zero() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo cola zero", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logosprite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logosprite", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Lomo_bocadillo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lomo bocadillo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loncheado_de_chorizo_iberico_800x800() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("loncheado-de-chorizo-iberico-800x800", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loncheados_lomo_iberico_bellota() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("loncheados-lomo-iberico-bellota", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property manzanilla_botella() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("manzanilla_botella", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mas", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property menos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property menos1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menos1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa4o() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa4o", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa6o() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa6o", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa6V() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa6V", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa6Vo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa6Vo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa8o() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa8o", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa8V() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa8V", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Mesa8Vo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mesa8Vo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monedas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monedas", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monedas2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monedas2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monster_energy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monster energy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property monster_energy_ultra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monster energy ultra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property nestea_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nestea_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NESTEALATA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NESTEALATA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pngwing_com() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pngwing.com", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property poleo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("poleo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property quesocurado_plato01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quesocurado_plato01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rebujito01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rebujito01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property risi_gusanitos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risi-gusanitos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property risi_onduladas_jamon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risi onduladas jamon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property risi_palomitas_30_bolsas_de_35g() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risi-palomitas-30-bolsas-de-35g", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property risi_patatas_familiar_sour_cream_onion() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risi-patatas-familiar-sour-cream-onion", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property risi_patatas_sal_al_punto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risi-patatas-sal-al-punto", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property risi_patatas_toscana() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("risi-patatas-toscana", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property royal_bliss_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("royal bliss 2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property salchichon_iberico_de_1_loncheado() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salchichon-iberico-de-1-loncheado", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property seagrams() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("seagrams", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smirnoff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smirnoff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SOLAN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SOLAN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property submarcas_osborne_o_veterano() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("submarcas_osborne_o.veterano", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property taburete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("taburete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tabureteo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tabureteo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tarjeta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tarjeta", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property te() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("te", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TonicaLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TonicaLogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vino_blanco_botella() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vino blanco botella", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vinoblanco_copa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vinoblanco_copa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vinotinto_botella() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vinotinto_botella", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vinotinto_copa01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vinotinto_copa01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property white_label() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("white label", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property white_label1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("white label1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property white_label2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("white label2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
