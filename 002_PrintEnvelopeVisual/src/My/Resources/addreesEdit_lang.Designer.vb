Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class addreesEdit_lang
        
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
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PrintEnvelopeVisual.addreesEdit_lang", GetType(addreesEdit_lang).Assembly)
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
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnAddAddress() As String
            Get
                Return ResourceManager.GetString("btnAddAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddAddress_Enabled() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddAddress.Enabled", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddAddress_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddAddress.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddAddress_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddAddress.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddAddress_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddAddress.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnAddGroup() As String
            Get
                Return ResourceManager.GetString("btnAddGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddGroup_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddGroup.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddGroup_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddGroup.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddGroup_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddGroup.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnAddressBrowser() As String
            Get
                Return ResourceManager.GetString("btnAddressBrowser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddressBrowser_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddressBrowser.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddressBrowser_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddressBrowser.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnAddressBrowser_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnAddressBrowser.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnAddressSearch_TextBlock() As String
            Get
                Return ResourceManager.GetString("btnAddressSearch_TextBlock", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnAddressSearch_toolTip() As String
            Get
                Return ResourceManager.GetString("btnAddressSearch_toolTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteAddress() As String
            Get
                Return ResourceManager.GetString("btnDeleteAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteAddress_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnDeleteAddress.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteAddress_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnDeleteAddress.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteAddress_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnDeleteAddress.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteGroup() As String
            Get
                Return ResourceManager.GetString("btnDeleteGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteGroup_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnDeleteGroup.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteGroup_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnDeleteGroup.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnDeleteGroup_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnDeleteGroup.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnEditAddress() As String
            Get
                Return ResourceManager.GetString("btnEditAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEditAddress_Enabled() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEditAddress.Enabled", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEditAddress_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEditAddress.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEditAddress_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEditAddress.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnEditAddress_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnEditAddress.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnExport() As String
            Get
                Return ResourceManager.GetString("btnExport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnExport_Enabled() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("btnExport.Enabled", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnExport_ImeMode() As System.Windows.Forms.ImeMode
            Get
                Dim obj As Object = ResourceManager.GetObject("btnExport.ImeMode", resourceCulture)
                Return CType(obj,System.Windows.Forms.ImeMode)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnExport_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnExport.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnExport_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnExport.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnExport_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnExport.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnExport_ToolTip() As String
            Get
                Return ResourceManager.GetString("btnExport_ToolTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnImport() As String
            Get
                Return ResourceManager.GetString("btnImport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnImport_Enabled() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("btnImport.Enabled", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnImport_ImeMode() As System.Windows.Forms.ImeMode
            Get
                Dim obj As Object = ResourceManager.GetObject("btnImport.ImeMode", resourceCulture)
                Return CType(obj,System.Windows.Forms.ImeMode)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnImport_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnImport.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnImport_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnImport.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnImport_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnImport.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnImport_ToolTip() As String
            Get
                Return ResourceManager.GetString("btnImport_ToolTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btnRenameGroup() As String
            Get
                Return ResourceManager.GetString("btnRenameGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnRenameGroup_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btnRenameGroup.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnRenameGroup_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btnRenameGroup.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property btnRenameGroup_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btnRenameGroup.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property gbAddressView() As String
            Get
                Return ResourceManager.GetString("gbAddressView", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbAddressView_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("gbAddressView.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbAddressView_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("gbAddressView.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbAddressView_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("gbAddressView.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsAddress() As String
            Get
                Return ResourceManager.GetString("gbCommandsAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsAddress_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("gbCommandsAddress.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsAddress_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("gbCommandsAddress.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsAddress_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("gbCommandsAddress.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsGroup() As String
            Get
                Return ResourceManager.GetString("gbCommandsGroup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsGroup_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("gbCommandsGroup.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsGroup_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("gbCommandsGroup.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property gbCommandsGroup_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("gbCommandsGroup.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property ImageList1_ImageStream() As System.Windows.Forms.ImageListStreamer
            Get
                Dim obj As Object = ResourceManager.GetObject("ImageList1.ImageStream", resourceCulture)
                Return CType(obj,System.Windows.Forms.ImageListStreamer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property ImageList1_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("ImageList1.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property lblAdresar() As String
            Get
                Return ResourceManager.GetString("lblAdresar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property lblAdresar_AutoSize() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("lblAdresar.AutoSize", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property lblAdresar_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("lblAdresar.Font", resourceCulture)
                Return CType(obj,System.Drawing.Font)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property lblAdresar_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("lblAdresar.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property lblAdresar_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("lblAdresar.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property lblAdresar_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("lblAdresar.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property OpenFileDialog1_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenFileDialog1.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property ToolTip1_TrayLocation() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("ToolTip1.TrayLocation", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property TreeView1_ImageIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeView1.ImageIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property TreeView1_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeView1.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property TreeView1_SelectedImageIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeView1.SelectedImageIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property TreeView1_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeView1.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property TreeView1_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeView1.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property txtAddressView_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("txtAddressView.Location", resourceCulture)
                Return CType(obj,System.Drawing.Point)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property txtAddressView_Multiline() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("txtAddressView.Multiline", resourceCulture)
                Return CType(obj,Boolean)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property txtAddressView_ScrollBars() As System.Windows.Forms.ScrollBars
            Get
                Dim obj As Object = ResourceManager.GetObject("txtAddressView.ScrollBars", resourceCulture)
                Return CType(obj,System.Windows.Forms.ScrollBars)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property txtAddressView_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("txtAddressView.Size", resourceCulture)
                Return CType(obj,System.Drawing.Size)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized object.
        '''</summary>
        Public Shared ReadOnly Property txtAddressView_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("txtAddressView.TabIndex", resourceCulture)
                Return CType(obj,Integer)
            End Get
        End Property
    End Class
End Namespace
