Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class TRCStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LocalizationResource.TRCStrings", GetType(TRCStrings).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property _STR_CANNOT_REMOVE_DEFAULT_MATERIALS() As String
            Get
                Return ResourceManager.GetString("_STR_CANNOT_REMOVE_DEFAULT_MATERIALS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_ADDED() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_ADDED", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_ALUMINIUM() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_ALUMINIUM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_BRONZE() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_BRONZE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_COPPER() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_COPPER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_GOLD() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_GOLD", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_LEAD() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_LEAD", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_NAME_ALREADY_EXISTS() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_NAME_ALREADY_EXISTS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_NICKEL() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_NICKEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_SILVER() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_SILVER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_TIN() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_TIN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_TITANIUM() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_TITANIUM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_MATERIAL_UNKNOWN() As String
            Get
                Return ResourceManager.GetString("_STR_MATERIAL_UNKNOWN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_PARAMETER_INVALID() As String
            Get
                Return ResourceManager.GetString("_STR_PARAMETER_INVALID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _STR_RESISTIVITY_VALUE_INVALID() As String
            Get
                Return ResourceManager.GetString("_STR_RESISTIVITY_VALUE_INVALID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property STR_ERROR_READING_CONFIG_FILE() As String
            Get
                Return ResourceManager.GetString("STR_ERROR_READING_CONFIG_FILE", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
