<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addreesEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(addreesEdit))
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblAdresar = New System.Windows.Forms.Label()
        Me.btnAddGroup = New System.Windows.Forms.Button()
        Me.gbCommandsGroup = New System.Windows.Forms.GroupBox()
        Me.btnDeleteGroup = New System.Windows.Forms.Button()
        Me.btnRenameGroup = New System.Windows.Forms.Button()
        Me.gbCommandsAddress = New System.Windows.Forms.GroupBox()
        Me.btnAddressBrowser = New System.Windows.Forms.Button()
        Me.btnDeleteAddress = New System.Windows.Forms.Button()
        Me.btnEditAddress = New System.Windows.Forms.Button()
        Me.btnAddAddress = New System.Windows.Forms.Button()
        Me.gbAddressView = New System.Windows.Forms.GroupBox()
        Me.txtAddressView = New System.Windows.Forms.TextBox()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.gbCommandsGroup.SuspendLayout()
        Me.gbCommandsAddress.SuspendLayout()
        Me.gbAddressView.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.StateImageList = Me.ImageList1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "envelope-motion1-w.gif")
        Me.ImageList1.Images.SetKeyName(1, "intray-motion2-w.gif")
        Me.ImageList1.Images.SetKeyName(2, "magnifyingglass-motion1-w.gif")
        '
        'lblAdresar
        '
        resources.ApplyResources(Me.lblAdresar, "lblAdresar")
        Me.lblAdresar.Name = "lblAdresar"
        '
        'btnAddGroup
        '
        Me.btnAddGroup.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnAddGroup, "btnAddGroup")
        Me.btnAddGroup.Name = "btnAddGroup"
        Me.btnAddGroup.UseVisualStyleBackColor = False
        '
        'gbCommandsGroup
        '
        Me.gbCommandsGroup.Controls.Add(Me.btnDeleteGroup)
        Me.gbCommandsGroup.Controls.Add(Me.btnRenameGroup)
        Me.gbCommandsGroup.Controls.Add(Me.btnAddGroup)
        resources.ApplyResources(Me.gbCommandsGroup, "gbCommandsGroup")
        Me.gbCommandsGroup.Name = "gbCommandsGroup"
        Me.gbCommandsGroup.TabStop = False
        '
        'btnDeleteGroup
        '
        Me.btnDeleteGroup.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnDeleteGroup, "btnDeleteGroup")
        Me.btnDeleteGroup.Name = "btnDeleteGroup"
        Me.btnDeleteGroup.UseVisualStyleBackColor = False
        '
        'btnRenameGroup
        '
        Me.btnRenameGroup.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnRenameGroup, "btnRenameGroup")
        Me.btnRenameGroup.Name = "btnRenameGroup"
        Me.btnRenameGroup.UseVisualStyleBackColor = False
        '
        'gbCommandsAddress
        '
        Me.gbCommandsAddress.Controls.Add(Me.btnAddressBrowser)
        Me.gbCommandsAddress.Controls.Add(Me.btnDeleteAddress)
        Me.gbCommandsAddress.Controls.Add(Me.btnEditAddress)
        Me.gbCommandsAddress.Controls.Add(Me.btnAddAddress)
        resources.ApplyResources(Me.gbCommandsAddress, "gbCommandsAddress")
        Me.gbCommandsAddress.Name = "gbCommandsAddress"
        Me.gbCommandsAddress.TabStop = False
        '
        'btnAddressBrowser
        '
        Me.btnAddressBrowser.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnAddressBrowser, "btnAddressBrowser")
        Me.btnAddressBrowser.Name = "btnAddressBrowser"
        Me.btnAddressBrowser.UseVisualStyleBackColor = False
        '
        'btnDeleteAddress
        '
        Me.btnDeleteAddress.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnDeleteAddress, "btnDeleteAddress")
        Me.btnDeleteAddress.Name = "btnDeleteAddress"
        Me.btnDeleteAddress.UseVisualStyleBackColor = False
        '
        'btnEditAddress
        '
        Me.btnEditAddress.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnEditAddress, "btnEditAddress")
        Me.btnEditAddress.Name = "btnEditAddress"
        Me.btnEditAddress.UseVisualStyleBackColor = False
        '
        'btnAddAddress
        '
        Me.btnAddAddress.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnAddAddress, "btnAddAddress")
        Me.btnAddAddress.Name = "btnAddAddress"
        Me.btnAddAddress.UseVisualStyleBackColor = False
        '
        'gbAddressView
        '
        Me.gbAddressView.Controls.Add(Me.txtAddressView)
        resources.ApplyResources(Me.gbAddressView, "gbAddressView")
        Me.gbAddressView.Name = "gbAddressView"
        Me.gbAddressView.TabStop = False
        '
        'txtAddressView
        '
        resources.ApplyResources(Me.txtAddressView, "txtAddressView")
        Me.txtAddressView.Name = "txtAddressView"
        Me.txtAddressView.ReadOnly = True
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Name = "btnImport"
        Me.ToolTip1.SetToolTip(Me.btnImport, resources.GetString("btnImport.ToolTip"))
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Name = "btnExport"
        Me.ToolTip1.SetToolTip(Me.btnExport, resources.GetString("btnExport.ToolTip"))
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "csvFile"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'addreesEdit
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.gbAddressView)
        Me.Controls.Add(Me.gbCommandsAddress)
        Me.Controls.Add(Me.gbCommandsGroup)
        Me.Controls.Add(Me.lblAdresar)
        Me.Controls.Add(Me.TreeView1)
        Me.Name = "addreesEdit"
        Me.gbCommandsGroup.ResumeLayout(False)
        Me.gbCommandsAddress.ResumeLayout(False)
        Me.gbAddressView.ResumeLayout(False)
        Me.gbAddressView.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents lblAdresar As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnAddGroup As System.Windows.Forms.Button
    Friend WithEvents gbCommandsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteGroup As System.Windows.Forms.Button
    Friend WithEvents btnRenameGroup As System.Windows.Forms.Button
    Friend WithEvents gbCommandsAddress As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteAddress As System.Windows.Forms.Button
    Friend WithEvents btnEditAddress As System.Windows.Forms.Button
    Friend WithEvents btnAddAddress As System.Windows.Forms.Button
    Friend WithEvents gbAddressView As System.Windows.Forms.GroupBox
    Friend WithEvents txtAddressView As System.Windows.Forms.TextBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnAddressBrowser As System.Windows.Forms.Button

End Class
