<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.gbBaseSettings = New System.Windows.Forms.GroupBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.cbCodePage = New System.Windows.Forms.ComboBox()
        Me.lblComma = New System.Windows.Forms.Label()
        Me.cbComma = New System.Windows.Forms.ComboBox()
        Me.gbDataGrid = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.COMPANY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SALUTATION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SURNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STREET_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HOUSE_NUMBER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOCATION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.gbBaseSettings.SuspendLayout()
        Me.gbDataGrid.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbBaseSettings
        '
        Me.gbBaseSettings.BackColor = System.Drawing.Color.Transparent
        Me.gbBaseSettings.Controls.Add(Me.btnExport)
        Me.gbBaseSettings.Controls.Add(Me.lblCode)
        Me.gbBaseSettings.Controls.Add(Me.cbCodePage)
        Me.gbBaseSettings.Controls.Add(Me.lblComma)
        Me.gbBaseSettings.Controls.Add(Me.cbComma)
        resources.ApplyResources(Me.gbBaseSettings, "gbBaseSettings")
        Me.gbBaseSettings.Name = "gbBaseSettings"
        Me.gbBaseSettings.TabStop = False
        '
        'btnExport
        '
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Name = "btnExport"
        Me.ToolTip1.SetToolTip(Me.btnExport, resources.GetString("btnExport.ToolTip"))
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'lblCode
        '
        resources.ApplyResources(Me.lblCode, "lblCode")
        Me.lblCode.Name = "lblCode"
        '
        'cbCodePage
        '
        Me.cbCodePage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCodePage.FormattingEnabled = True
        Me.cbCodePage.Items.AddRange(New Object() {resources.GetString("cbCodePage.Items"), resources.GetString("cbCodePage.Items1"), resources.GetString("cbCodePage.Items2")})
        resources.ApplyResources(Me.cbCodePage, "cbCodePage")
        Me.cbCodePage.Name = "cbCodePage"
        '
        'lblComma
        '
        resources.ApplyResources(Me.lblComma, "lblComma")
        Me.lblComma.Name = "lblComma"
        '
        'cbComma
        '
        resources.ApplyResources(Me.cbComma, "cbComma")
        Me.cbComma.FormattingEnabled = True
        Me.cbComma.Items.AddRange(New Object() {resources.GetString("cbComma.Items"), resources.GetString("cbComma.Items1"), resources.GetString("cbComma.Items2"), resources.GetString("cbComma.Items3")})
        Me.cbComma.Name = "cbComma"
        '
        'gbDataGrid
        '
        Me.gbDataGrid.BackColor = System.Drawing.Color.Transparent
        Me.gbDataGrid.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.gbDataGrid, "gbDataGrid")
        Me.gbDataGrid.Name = "gbDataGrid"
        Me.gbDataGrid.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COMPANY, Me.SALUTATION, Me.colNAME, Me.SURNAME, Me.STREET_NAME, Me.HOUSE_NUMBER, Me.LOCATION})
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'COMPANY
        '
        Me.COMPANY.DataPropertyName = "COMPANY"
        Me.COMPANY.FillWeight = 110.0!
        resources.ApplyResources(Me.COMPANY, "COMPANY")
        Me.COMPANY.Name = "COMPANY"
        Me.COMPANY.ReadOnly = True
        '
        'SALUTATION
        '
        Me.SALUTATION.DataPropertyName = "SALUTATION"
        Me.SALUTATION.FillWeight = 50.0!
        resources.ApplyResources(Me.SALUTATION, "SALUTATION")
        Me.SALUTATION.Name = "SALUTATION"
        Me.SALUTATION.ReadOnly = True
        '
        'colNAME
        '
        Me.colNAME.DataPropertyName = "NAME"
        Me.colNAME.FillWeight = 90.0!
        resources.ApplyResources(Me.colNAME, "colNAME")
        Me.colNAME.Name = "colNAME"
        Me.colNAME.ReadOnly = True
        '
        'SURNAME
        '
        Me.SURNAME.DataPropertyName = "SURNAME"
        Me.SURNAME.FillWeight = 90.0!
        resources.ApplyResources(Me.SURNAME, "SURNAME")
        Me.SURNAME.Name = "SURNAME"
        Me.SURNAME.ReadOnly = True
        '
        'STREET_NAME
        '
        Me.STREET_NAME.DataPropertyName = "STREET_NAME"
        Me.STREET_NAME.FillWeight = 110.0!
        resources.ApplyResources(Me.STREET_NAME, "STREET_NAME")
        Me.STREET_NAME.Name = "STREET_NAME"
        Me.STREET_NAME.ReadOnly = True
        '
        'HOUSE_NUMBER
        '
        Me.HOUSE_NUMBER.DataPropertyName = "HOUSE_NUMBER"
        Me.HOUSE_NUMBER.FillWeight = 50.0!
        resources.ApplyResources(Me.HOUSE_NUMBER, "HOUSE_NUMBER")
        Me.HOUSE_NUMBER.Name = "HOUSE_NUMBER"
        Me.HOUSE_NUMBER.ReadOnly = True
        '
        'LOCATION
        '
        Me.LOCATION.DataPropertyName = "LOCALITY"
        Me.LOCATION.FillWeight = 120.0!
        resources.ApplyResources(Me.LOCATION, "LOCATION")
        Me.LOCATION.Name = "LOCATION"
        Me.LOCATION.ReadOnly = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'frmExport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gbBaseSettings)
        Me.Controls.Add(Me.gbDataGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmExport"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.gbBaseSettings.ResumeLayout(False)
        Me.gbBaseSettings.PerformLayout()
        Me.gbDataGrid.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gbBaseSettings As System.Windows.Forms.GroupBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents cbCodePage As System.Windows.Forms.ComboBox
    Friend WithEvents lblComma As System.Windows.Forms.Label
    Friend WithEvents cbComma As System.Windows.Forms.ComboBox
    Friend WithEvents gbDataGrid As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents COMPANY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SALUTATION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SURNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STREET_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HOUSE_NUMBER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOCATION As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
