Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("RTDChannelEditor.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property PrimaryPropertyName() As String
            Get
                Return ResourceManager.GetString("PrimaryPropertyName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MsgImportFailed() As String
            Get
                Return ResourceManager.GetString("MsgImportFailed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MainApplTitle() As String
            Get
                Return ResourceManager.GetString("MainApplTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVColNum() As String
            Get
                Return ResourceManager.GetString("CSVColNum", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVColChName() As String
            Get
                Return ResourceManager.GetString("CSVColChName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVColChNum() As String
            Get
                Return ResourceManager.GetString("CSVColChNum", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVColChFrequency() As String
            Get
                Return ResourceManager.GetString("CSVColChFrequency", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVColChVideoPID() As String
            Get
                Return ResourceManager.GetString("CSVColChVideoPID", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVColAudioPID() As String
            Get
                Return ResourceManager.GetString("CSVColAudioPID", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVDelimitation() As String
            Get
                Return ResourceManager.GetString("CSVDelimitation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PrimaryPropertyNotFoundError() As String
            Get
                Return ResourceManager.GetString("PrimaryPropertyNotFoundError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ArgumEx_SignatureArray() As String
            Get
                Return ResourceManager.GetString("ArgumEx_SignatureArray", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ArgumEx_SignatureArray2() As String
            Get
                Return ResourceManager.GetString("ArgumEx_SignatureArray2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ArgumEx_SignaturaArraySmall() As String
            Get
                Return ResourceManager.GetString("ArgumEx_SignaturaArraySmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ToStringSignString() As String
            Get
                Return ResourceManager.GetString("ToStringSignString", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExportResult() As String
            Get
                Return ResourceManager.GetString("ExportResult", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Copy_Done() As String
            Get
                Return ResourceManager.GetString("Copy_Done", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExpTxtTitleDialog() As String
            Get
                Return ResourceManager.GetString("ExpTxtTitleDialog", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CSVFilterStr() As String
            Get
                Return ResourceManager.GetString("CSVFilterStr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ExpTxtFileName() As String
            Get
                Return ResourceManager.GetString("ExpTxtFileName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TimeFormatDialog() As String
            Get
                Return ResourceManager.GetString("TimeFormatDialog", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TxtExtension() As String
            Get
                Return ResourceManager.GetString("TxtExtension", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ApplicationTitle() As String
            Get
                Return ResourceManager.GetString("ApplicationTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DeleteImage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteImage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MoveDownImage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MoveDownImage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MoveUpImage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MoveUpImage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
