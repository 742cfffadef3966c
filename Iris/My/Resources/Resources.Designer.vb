Namespace My.Resources
''' <summary>
'''   Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate e così via.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module Resources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Iris.Resources", GetType(Resources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
    '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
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

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property blank() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blank", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property casa5() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("casa5", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property controterra() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("controterra", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property controterra_nota() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("controterra_nota", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Copy", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property down() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("down", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property DspPar1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("DspPar1", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property DspPar2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("DspPar2", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Edifici() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Edifici", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property FormulaPsi() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("FormulaPsi", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property gears() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("gears", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icona_finestre() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Icona_finestre", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icona_opaco() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Icona_opaco", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Indoor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Indoor", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property info() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("info", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Intercapedine_A() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Intercapedine_A", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Intercapedine_B() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Intercapedine_B", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Intercapedine_C() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Intercapedine_C", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Intercapedine_D() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Intercapedine_D", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Icon simile a (Icona).
    '''</summary>
    Friend ReadOnly Property iris() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("iris", resourceCulture)
            Return CType(obj, System.Drawing.Icon)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property note() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("note", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property redo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("redo", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Relazione() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Relazione", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property results() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("results", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property SB0() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SB0", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property SB1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SB1", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property SB2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SB2", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Schema_IRIS6() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Schema_IRIS6", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property spessINA() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("spessINA", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property SplashIris() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SplashIris", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property terreno() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("terreno", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property undo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("undo", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property up() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("up", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property vespaio() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("vespaio", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property zenvozo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("zenvozo", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Zoom_Meno() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Zoom_Meno", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Cerca una risorsa localizzata di tipo System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Zoom_Piu() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Zoom_Piu", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
End Namespace
