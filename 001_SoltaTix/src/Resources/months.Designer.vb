Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class months

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SoltaTix.months", GetType(months).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property April() As String
            Get
                Return ResourceManager.GetString("April", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property August() As String
            Get
                Return ResourceManager.GetString("August", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property December() As String
            Get
                Return ResourceManager.GetString("December", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property February() As String
            Get
                Return ResourceManager.GetString("February", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property January() As String
            Get
                Return ResourceManager.GetString("January", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property July() As String
            Get
                Return ResourceManager.GetString("July", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property June() As String
            Get
                Return ResourceManager.GetString("June", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property March() As String
            Get
                Return ResourceManager.GetString("March", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property May() As String
            Get
                Return ResourceManager.GetString("May", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property November() As String
            Get
                Return ResourceManager.GetString("November", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property October() As String
            Get
                Return ResourceManager.GetString("October", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property September() As String
            Get
                Return ResourceManager.GetString("September", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
