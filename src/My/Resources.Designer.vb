Option Strict On
Option Explicit On

Namespace My.Resources
    
    ''' <summary>
    '''   A strongly-typed resource class, for looking up localized strings, etc.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        ''' <summary>
        '''   Returns the cached ResourceManager instance used by this class.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ValtaVan.Media.Collage.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        Friend ReadOnly Property AboutImage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AboutImage"), System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AllBlacks() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AllBlacks"), System.Drawing.Bitmap)
            End Get
        End Property
        
        ''' <summary>
        '''   One event a line: day, month, year (negative for BC) and text, tab-separated.
        ''' </summary>
        Friend ReadOnly Property Events() As String
            Get
                Return ResourceManager.GetString("Events")
            End Get
        End Property
        
        Friend ReadOnly Property Help() As String
            Get
                Return ResourceManager.GetString("Help")
            End Get
        End Property
        
        ''' <summary>
        '''   One quote a line: the quote and its attribution, tab-separated.
        ''' </summary>
        Friend ReadOnly Property Quotes() As String
            Get
                Return ResourceManager.GetString("Quotes")
            End Get
        End Property
        
        ''' <summary>
        '''   One word a line: word, part of speech and definition, pipe-separated.
        ''' </summary>
        Friend ReadOnly Property Words() As String
            Get
                Return ResourceManager.GetString("Words")
            End Get
        End Property
    End Module
End Namespace
