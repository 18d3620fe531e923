Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Galtarix.SepSheet.Resources", GetType(Resources).Assembly)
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
        '''  Looks up the localized string strAboutContent.
        ''' </summary>
        Friend ReadOnly Property strAboutContent() As String
            Get
                Return ResourceManager.GetString("strAboutContent", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strBarcodeCaption.
        ''' </summary>
        Friend ReadOnly Property strBarcodeCaption() As String
            Get
                Return ResourceManager.GetString("strBarcodeCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strCode128.
        ''' </summary>
        Friend ReadOnly Property strCode128() As String
            Get
                Return ResourceManager.GetString("strCode128", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strForHelpPressF1.
        ''' </summary>
        Friend ReadOnly Property strForHelpPressF1() As String
            Get
                Return ResourceManager.GetString("strForHelpPressF1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strInvalidFormTypeName.
        ''' </summary>
        Friend ReadOnly Property strInvalidFormTypeName() As String
            Get
                Return ResourceManager.GetString("strInvalidFormTypeName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strLandscapeFeed.
        ''' </summary>
        Friend ReadOnly Property strLandscapeFeed() As String
            Get
                Return ResourceManager.GetString("strLandscapeFeed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strNewDocumentFollows.
        ''' </summary>
        Friend ReadOnly Property strNewDocumentFollows() As String
            Get
                Return ResourceManager.GetString("strNewDocumentFollows", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strNone.
        ''' </summary>
        Friend ReadOnly Property strNone() As String
            Get
                Return ResourceManager.GetString("strNone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strPortraitFeed.
        ''' </summary>
        Friend ReadOnly Property strPortraitFeed() As String
            Get
                Return ResourceManager.GetString("strPortraitFeed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strPreviewPageIsBlank.
        ''' </summary>
        Friend ReadOnly Property strPreviewPageIsBlank() As String
            Get
                Return ResourceManager.GetString("strPreviewPageIsBlank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strPrintedOn.
        ''' </summary>
        Friend ReadOnly Property strPrintedOn() As String
            Get
                Return ResourceManager.GetString("strPrintedOn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strSeparatorSheetDescription.
        ''' </summary>
        Friend ReadOnly Property strSeparatorSheetDescription() As String
            Get
                Return ResourceManager.GetString("strSeparatorSheetDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strSpecifySeparatorSheetType.
        ''' </summary>
        Friend ReadOnly Property strSpecifySeparatorSheetType() As String
            Get
                Return ResourceManager.GetString("strSpecifySeparatorSheetType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strUnhandledException.
        ''' </summary>
        Friend ReadOnly Property strUnhandledException() As String
            Get
                Return ResourceManager.GetString("strUnhandledException", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up the localized string strWarnPrinterDpi.
        ''' </summary>
        Friend ReadOnly Property strWarnPrinterDpi() As String
            Get
                Return ResourceManager.GetString("strWarnPrinterDpi", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
