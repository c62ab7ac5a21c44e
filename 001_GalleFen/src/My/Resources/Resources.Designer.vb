Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate e così via.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GalleFen.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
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
        
        Friend ReadOnly Property _01_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_01_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _02_index() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_02_index", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _03_lemm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_03_lemm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _04_dictio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_04_dictio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _05_key() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_05_key", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_new", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property aero_working_xl() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("aero_working_xl", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property bar_chart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bar_chart", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bar_chart1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bar_chart1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BMP_COLORSCALE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BMP_COLORSCALE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BMP_GRAYSCALE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BMP_GRAYSCALE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BMP_SELCOLOR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BMP_SELCOLOR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property busy_il() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("busy_il", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property china_flag32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("china_flag32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChooseColor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChooseColor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property collapse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collapse", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cross_rm() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("cross_rm", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property demo_list() As String
            Get
                Return ResourceManager.GetString("demo_list", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property dendro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dendro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property dendro_circ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dendro_circ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property dendro_class() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dendro_class", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property dendro_stand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dendro_stand", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DisplayInColor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DisplayInColor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property document_save_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document-save-5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property edit_add_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit_add_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property edit_add_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit_add_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EditBrightContrast() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EditBrightContrast", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property enlarge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("enlarge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_cn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_cn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property flag_cn1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_cn1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_de() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_de", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_es() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_es", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_fr() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_fr", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_gb() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_gb", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_it() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_it", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_lat() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_lat", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_lat2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_lat2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property flag_pt() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_pt", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property footer_bchart() As String
            Get
                Return ResourceManager.GetString("footer_bchart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_cctreemap() As String
            Get
                Return ResourceManager.GetString("footer_cctreemap", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_coocco() As String
            Get
                Return ResourceManager.GetString("footer_coocco", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_dencirc() As String
            Get
                Return ResourceManager.GetString("footer_dencirc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_dendro() As String
            Get
                Return ResourceManager.GetString("footer_dendro", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_dendroN() As String
            Get
                Return ResourceManager.GetString("footer_dendroN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_denrad() As String
            Get
                Return ResourceManager.GetString("footer_denrad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_indent() As String
            Get
                Return ResourceManager.GetString("footer_indent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_maxidendro() As String
            Get
                Return ResourceManager.GetString("footer_maxidendro", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_maxiword() As String
            Get
                Return ResourceManager.GetString("footer_maxiword", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_maxseq() As String
            Get
                Return ResourceManager.GetString("footer_maxseq", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_mmaxiword() As String
            Get
                Return ResourceManager.GetString("footer_mmaxiword", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_netclu() As String
            Get
                Return ResourceManager.GetString("footer_netclu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_netnew() As String
            Get
                Return ResourceManager.GetString("footer_netnew", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_network() As String
            Get
                Return ResourceManager.GetString("footer_network", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_nwcloud() As String
            Get
                Return ResourceManager.GetString("footer_nwcloud", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_sunburst() As String
            Get
                Return ResourceManager.GetString("footer_sunburst", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_treemap() As String
            Get
                Return ResourceManager.GetString("footer_treemap", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_wcloud() As String
            Get
                Return ResourceManager.GetString("footer_wcloud", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property footer_wordcloud() As String
            Get
                Return ResourceManager.GetString("footer_wordcloud", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property form_blu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("form_blu", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property form_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("form_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property header_bchart() As String
            Get
                Return ResourceManager.GetString("header_bchart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_cctreemap() As String
            Get
                Return ResourceManager.GetString("header_cctreemap", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_coocco() As String
            Get
                Return ResourceManager.GetString("header_coocco", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_dencirc() As String
            Get
                Return ResourceManager.GetString("header_dencirc", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_dendro() As String
            Get
                Return ResourceManager.GetString("header_dendro", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_dendroN() As String
            Get
                Return ResourceManager.GetString("header_dendroN", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_denrad() As String
            Get
                Return ResourceManager.GetString("header_denrad", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_indent() As String
            Get
                Return ResourceManager.GetString("header_indent", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_maxidendro() As String
            Get
                Return ResourceManager.GetString("header_maxidendro", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_netclu() As String
            Get
                Return ResourceManager.GetString("header_netclu", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_netnew() As String
            Get
                Return ResourceManager.GetString("header_netnew", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_network() As String
            Get
                Return ResourceManager.GetString("header_network", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_network2() As String
            Get
                Return ResourceManager.GetString("header_network2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_nwcloud() As String
            Get
                Return ResourceManager.GetString("header_nwcloud", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_sunburst() As String
            Get
                Return ResourceManager.GetString("header_sunburst", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_treemap() As String
            Get
                Return ResourceManager.GetString("header_treemap", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_wcloud() As String
            Get
                Return ResourceManager.GetString("header_wcloud", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property header_wordcloud() As String
            Get
                Return ResourceManager.GetString("header_wordcloud", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property help_about_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help_about_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property help_about_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help_about_30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Image1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Image1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property indented_tree() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indented_tree", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property indented_tree2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indented_tree2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property isto_topic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("isto_topic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property japan_flag32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("japan_flag32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property less() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("less", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property lightbulb55() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightbulb55", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property map_3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("map_3d", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mds() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mds", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property media_playback_start_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("media_playback_start_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("more", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property msilhouette() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("msilhouette", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mycheck48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mycheck48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property netclust() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("netclust", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property netcolor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("netcolor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property network() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("network", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newmds() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newmds", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newpca() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newpca", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newpca2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newpca2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property office_chart_bar2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("office_chart_bar2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ok48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ok48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_bianco() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_bianco", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_dx_celeste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_dx_celeste", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_grigio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_grigio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_sx_celeste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_sx_celeste", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pan_top_celeste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pan_top_celeste", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("play", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property puls() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("puls", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property red_cir1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_cir1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property setbleu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setbleu", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property square_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property square_blue32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_blue32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property square_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_green", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property square_green32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_green32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property square_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property square_red32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_red32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property status_orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("status_orange", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property status_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("status_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property summary() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("summary", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property summary2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("summary2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sunburst() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sunburst", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property tab_occo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tab_occo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property text_html() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_html", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property tree_map() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tree_map", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UrduDiz() As String
            Get
                Return ResourceManager.GetString("UrduDiz", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UrduWords() As String
            Get
                Return ResourceManager.GetString("UrduWords", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property user_new_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("user_new_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property wait_i() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("wait_i", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property wizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wizard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property wordcloud() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wordcloud", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zoom_in_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom_in_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zoom_in4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom_in4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zoom_out_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom_out_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zoom_out4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom_out4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
