Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class MobileLang
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BradeDex.MobileLang", GetType(MobileLang).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Atrás.
        '''</summary>
        Friend Shared ReadOnly Property AppBackFormBtn() As String
            Get
                Return ResourceManager.GetString("AppBackFormBtn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a ZenKo.
        '''</summary>
        Friend Shared ReadOnly Property AppName() As String
            Get
                Return ResourceManager.GetString("AppName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Clientes.
        '''</summary>
        Friend Shared ReadOnly Property SyncFrmPeopleLbl() As String
            Get
                Return ResourceManager.GetString("SyncFrmPeopleLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Productos.
        '''</summary>
        Friend Shared ReadOnly Property SyncFrmProductsLbl() As String
            Get
                Return ResourceManager.GetString("SyncFrmProductsLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Stock Actual.
        '''</summary>
        Friend Shared ReadOnly Property SyncFrmStockCurrentLbl() As String
            Get
                Return ResourceManager.GetString("SyncFrmStockCurrentLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Impuestos.
        '''</summary>
        Friend Shared ReadOnly Property SyncFrmTaxesLbl() As String
            Get
                Return ResourceManager.GetString("SyncFrmTaxesLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Sincronización.
        '''</summary>
        Friend Shared ReadOnly Property SyncFrmTitleLbl() As String
            Get
                Return ResourceManager.GetString("SyncFrmTitleLbl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Busca una cadena traducida similar a Su usuario no es el usuario disponible en el SPCommerce, avise al administrador.
        '''</summary>
        Friend Shared ReadOnly Property WRONG_USER() As String
            Get
                Return ResourceManager.GetString("WRONG_USER", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
