Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public Class texty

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Order.texty", GetType(texty).Assembly)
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
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property about_licence_full() As String
            Get
                Return ResourceManager.GetString("about_licence_full", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property about_licence_lite() As String
            Get
                Return ResourceManager.GetString("about_licence_lite", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property city_empty() As String
            Get
                Return ResourceManager.GetString("city_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_empty() As String
            Get
                Return ResourceManager.GetString("email_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property it_not_reg_file() As String
            Get
                Return ResourceManager.GetString("it_not_reg_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property message_empty() As String
            Get
                Return ResourceManager.GetString("message_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property name_empty() As String
            Get
                Return ResourceManager.GetString("name_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nedostupny_soubor_url() As String
            Get
                Return ResourceManager.GetString("nedostupny_soubor_url", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property open_order_in_browser() As String
            Get
                Return ResourceManager.GetString("open_order_in_browser", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_empty() As String
            Get
                Return ResourceManager.GetString("phone_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property select_lic_file_dialog() As String
            Get
                Return ResourceManager.GetString("select_lic_file_dialog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property skip_this_ad() As String
            Get
                Return ResourceManager.GetString("skip_this_ad", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property street_empty() As String
            Get
                Return ResourceManager.GetString("street_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surname_empty() As String
            Get
                Return ResourceManager.GetString("surname_empty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property zip_empty() As String
            Get
                Return ResourceManager.GetString("zip_empty", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
