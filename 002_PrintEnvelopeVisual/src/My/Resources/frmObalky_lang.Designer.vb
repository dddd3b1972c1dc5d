Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class frmObalky_lang

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PrintEnvelopeVisual.frmObalky_lang", GetType(frmObalky_lang).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property btnPrintEnvelope() As String
            Get
                Return ResourceManager.GetString("btnPrintEnvelope", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property chkPrintLogo_Content() As String
            Get
                Return ResourceManager.GetString("chkPrintLogo_Content", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property chkRotate90() As String
            Get
                Return ResourceManager.GetString("chkRotate90", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Expander() As String
            Get
                Return ResourceManager.GetString("Expander", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ImageSelection() As String
            Get
                Return ResourceManager.GetString("ImageSelection", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lblID() As String
            Get
                Return ResourceManager.GetString("lblID", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VyberObalky() As String
            Get
                Return ResourceManager.GetString("VyberObalky", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
