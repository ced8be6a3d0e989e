Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PROCESA_LLUVIA___AME.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property ame() As String
            Get
                Return ResourceManager.GetString("ame", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ameTerminado() As String
            Get
                Return ResourceManager.GetString("ameTerminado", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property archInexistente() As String
            Get
                Return ResourceManager.GetString("archInexistente", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ArchivoAyuda() As String
            Get
                Return ResourceManager.GetString("ArchivoAyuda", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cancelado() As String
            Get
                Return ResourceManager.GetString("cancelado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Capra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Capra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ejecucionInterrumpida() As String
            Get
                Return ResourceManager.GetString("ejecucionInterrumpida", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property errorDesconocido() As String
            Get
                Return ResourceManager.GetString("errorDesconocido", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property faltaArchivo() As String
            Get
                Return ResourceManager.GetString("faltaArchivo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property generador() As String
            Get
                Return ResourceManager.GetString("generador", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property padf() As String
            Get
                Return ResourceManager.GetString("padf", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property procesando() As String
            Get
                Return ResourceManager.GetString("procesando", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property shape() As String
            Get
                Return ResourceManager.GetString("shape", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property shpNoSoportado() As String
            Get
                Return ResourceManager.GetString("shpNoSoportado", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property simulaciones() As String
            Get
                Return ResourceManager.GetString("simulaciones", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property terminado() As String
            Get
                Return ResourceManager.GetString("terminado", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property texto() As String
            Get
                Return ResourceManager.GetString("texto", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tiempoRestante() As String
            Get
                Return ResourceManager.GetString("tiempoRestante", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tormentasTR() As String
            Get
                Return ResourceManager.GetString("tormentasTR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TRtext() As String
            Get
                Return ResourceManager.GetString("TRtext", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property version() As String
            Get
                Return ResourceManager.GetString("version", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property xml() As String
            Get
                Return ResourceManager.GetString("xml", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
