Option Strict On
Option Explicit On

Imports System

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("fidyo_setup.Resources", GetType(Resources).Assembly)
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
        '''  Arapça diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property ar() As String
            Get
                Return ResourceManager.GetString("ar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Bulunan (Byte()) yerelleştirilmiş bir kaynak arar.
        '''</summary>
        Friend ReadOnly Property AxInterop_ShockwaveFlashObjects() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("AxInterop_ShockwaveFlashObjects", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Bulgarca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property bg() As String
            Get
                Return ResourceManager.GetString("bg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Çekçe diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property cs() As String
            Get
                Return ResourceManager.GetString("cs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Danca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property da() As String
            Get
                Return ResourceManager.GetString("da", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Almanca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property de() As String
            Get
                Return ResourceManager.GetString("de", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property dil() As String
            Get
                Return ResourceManager.GetString("dil", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Modern Yunanca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property el() As String
            Get
                Return ResourceManager.GetString("el", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  İngilizce (Birleşik Krallık) diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property en_gb() As String
            Get
                Return ResourceManager.GetString("en_gb", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  İngilizce (Amerika Birleşik Devletleri) diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property en_us() As String
            Get
                Return ResourceManager.GetString("en_us", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  İspanyolca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property es() As String
            Get
                Return ResourceManager.GetString("es", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Fince diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property fi() As String
            Get
                Return ResourceManager.GetString("fi", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Bulunan (Byte()) yerelleştirilmiş bir kaynak arar.
        '''</summary>
        Friend ReadOnly Property Fidyo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Fidyo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  (Kimlik simgesi) türünde yerelleştirilmiş bir kaynak arar.
        '''</summary>
        Friend ReadOnly Property fidyoikon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("fidyoikon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Fransızca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property fr() As String
            Get
                Return ResourceManager.GetString("fr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Hırvatça diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property hr() As String
            Get
                Return ResourceManager.GetString("hr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Macarca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property hu() As String
            Get
                Return ResourceManager.GetString("hu", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Bulunan (Byte()) yerelleştirilmiş bir kaynak arar.
        '''</summary>
        Friend ReadOnly Property ikonbyte() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("ikonbyte", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Bulunan (Byte()) yerelleştirilmiş bir kaynak arar.
        '''</summary>
        Friend ReadOnly Property Interop_IWshRuntimeLibrary() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Interop_IWshRuntimeLibrary", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Bulunan (Byte()) yerelleştirilmiş bir kaynak arar.
        '''</summary>
        Friend ReadOnly Property Interop_ShockwaveFlashObjects() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Interop_ShockwaveFlashObjects", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  İtalyanca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property it() As String
            Get
                Return ResourceManager.GetString("it", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Japonca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property ja() As String
            Get
                Return ResourceManager.GetString("ja", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Korece diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property ko() As String
            Get
                Return ResourceManager.GetString("ko", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Hollandaca diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property nl() As String
            Get
                Return ResourceManager.GetString("nl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Norveççe diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property no() As String
            Get
                Return ResourceManager.GetString("no", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Lehçe diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property pl() As String
            Get
                Return ResourceManager.GetString("pl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Portekizce (Brezilya) diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property pt_br() As String
            Get
                Return ResourceManager.GetString("pt_br", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Rusça diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property ru() As String
            Get
                Return ResourceManager.GetString("ru", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Slovakça diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property sk() As String
            Get
                Return ResourceManager.GetString("sk", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  İsveççe diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property sv() As String
            Get
                Return ResourceManager.GetString("sv", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Türkçe diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property tr() As String
            Get
                Return ResourceManager.GetString("tr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Basitleştirilmiş Çince diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property zh_cn() As String
            Get
                Return ResourceManager.GetString("zh_cn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Geleneksel Çince diline uyarlanmış dizeleri aramak için yenilemiş bir kaynak tipi kullanır.
        '''</summary>
        Friend ReadOnly Property zh_tw() As String
            Get
                Return ResourceManager.GetString("zh_tw", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
