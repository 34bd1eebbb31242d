Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ElsaNo.Emergency.DrareRen.AddOnPacker.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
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
        Friend ReadOnly Property Label_ApplicationName() As String
            Get
                Return ResourceManager.GetString("Label_ApplicationName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_Empty() As String
            Get
                Return ResourceManager.GetString("Label_Empty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_SEP() As String
            Get
                Return ResourceManager.GetString("Label_SEP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_OpenFileFilter() As String
            Get
                Return ResourceManager.GetString("Label_OpenFileFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_OpenAddOn() As String
            Get
                Return ResourceManager.GetString("Label_OpenAddOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_SaveAddOn() As String
            Get
                Return ResourceManager.GetString("Label_SaveAddOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_AddOnSaved() As String
            Get
                Return ResourceManager.GetString("Label_AddOnSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_SuccessAddOnModified() As String
            Get
                Return ResourceManager.GetString("Label_SuccessAddOnModified", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_FailedModifyAddOn() As String
            Get
                Return ResourceManager.GetString("Label_FailedModifyAddOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_ProcessingAddonFailed() As String
            Get
                Return ResourceManager.GetString("Label_ProcessingAddonFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_SomeMapFilesNotFound() As String
            Get
                Return ResourceManager.GetString("Label_SomeMapFilesNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_SomeConfigFilesNotFound() As String
            Get
                Return ResourceManager.GetString("Label_SomeConfigFilesNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_SomeMapAndConfigFilesNotFound() As String
            Get
                Return ResourceManager.GetString("Label_SomeMapAndConfigFilesNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_XML_Attribut_AddOn_Title() As String
            Get
                Return ResourceManager.GetString("Label_XML_Attribut_AddOn_Title", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_XML_Attribut_AddOn_Author() As String
            Get
                Return ResourceManager.GetString("Label_XML_Attribut_AddOn_Author", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_XML_Attribut_AddOn_Version() As String
            Get
                Return ResourceManager.GetString("Label_XML_Attribut_AddOn_Version", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_XML_Attribut_AddOn_Web() As String
            Get
                Return ResourceManager.GetString("Label_XML_Attribut_AddOn_Web", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_XML_Attribut_AddOn_Description() As String
            Get
                Return ResourceManager.GetString("Label_XML_Attribut_AddOn_Description", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Label_XML_Attribut_AddOn_File() As String
            Get
                Return ResourceManager.GetString("Label_XML_Attribut_AddOn_File", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_AddOnIncorrect() As String
            Get
                Return ResourceManager.GetString("Error_AddOnIncorrect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_AddOnCorrupt() As String
            Get
                Return ResourceManager.GetString("Error_AddOnCorrupt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Error_AddOnSaving() As String
            Get
                Return ResourceManager.GetString("Error_AddOnSaving", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Link_OnlineHelp() As String
            Get
                Return ResourceManager.GetString("Link_OnlineHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Link_LicenseInformation() As String
            Get
                Return ResourceManager.GetString("Link_LicenseInformation", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
