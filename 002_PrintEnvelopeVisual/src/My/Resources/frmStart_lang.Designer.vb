Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class frmStart_lang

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PrintEnvelopeVisual.frmStart_lang", GetType(frmStart_lang).Assembly)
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
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnEnvelopes() As String
            Get
                Return ResourceManager.GetString("btnEnvelopes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEnvelopes_Font() As Global.System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEnvelopes.Font", resourceCulture)
                Return CType(obj,Global.System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEnvelopes_Location() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEnvelopes.Location", resourceCulture)
                Return CType(obj,Global.System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEnvelopes_Size() As Global.System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEnvelopes.Size", resourceCulture)
                Return CType(obj,Global.System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized integer.
        '''</summary>
        Public Shared ReadOnly Property btnEnvelopes_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEnvelopes.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnLabels() As String
            Get
                Return ResourceManager.GetString("btnLabels", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnLabels_Font() As Global.System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("btnLabels.Font", resourceCulture)
                Return CType(obj,Global.System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnLabels_Location() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnLabels.Location", resourceCulture)
                Return CType(obj,Global.System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnLabels_Size() As Global.System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnLabels.Size", resourceCulture)
                Return CType(obj,Global.System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized integer.
        '''</summary>
        Public Shared ReadOnly Property btnLabels_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnLabels.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnMessage() As String
            Get
                Return ResourceManager.GetString("btnMessage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnMessage_Font() As Global.System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("btnMessage.Font", resourceCulture)
                Return CType(obj,Global.System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnMessage_Location() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnMessage.Location", resourceCulture)
                Return CType(obj,Global.System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnMessage_Size() As Global.System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnMessage.Size", resourceCulture)
                Return CType(obj,Global.System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized integer.
        '''</summary>
        Public Shared ReadOnly Property btnMessage_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnMessage.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnSetting() As String
            Get
                Return ResourceManager.GetString("btnSetting", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property gbOptions() As String
            Get
                Return ResourceManager.GetString("gbOptions", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbOptions_Location() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("gbOptions.Location", resourceCulture)
                Return CType(obj,Global.System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbOptions_Size() As Global.System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("gbOptions.Size", resourceCulture)
                Return CType(obj,Global.System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized integer.
        '''</summary>
        Public Shared ReadOnly Property gbOptions_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("gbOptions.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
