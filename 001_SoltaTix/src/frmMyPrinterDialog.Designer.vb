<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMyPrinterDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMyPrinterDialog))
        Me.cbPrinters = New System.Windows.Forms.ComboBox
        Me.lblTiskarny = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblRequiredFormat = New System.Windows.Forms.Label
        Me.txtRequiredFormat = New System.Windows.Forms.TextBox
        Me.lblSelectFormat = New System.Windows.Forms.Label
        Me.cbPageSizes = New System.Windows.Forms.ComboBox
        Me.lblSelectedFormat = New System.Windows.Forms.Label
        Me.txtSelectedFormat = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pbSearchFormat = New System.Windows.Forms.ProgressBar
        Me.lblCompliance = New System.Windows.Forms.Label
        Me.lblComplianceProgress = New System.Windows.Forms.Label
        Me.gbSupportedFormats = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.clmName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmMetric = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblInches = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.btnHelp = New System.Windows.Forms.Button
        Me.pbCompliance = New SoltaTix.NoStyleProgressBar
        Me.lblCount = New System.Windows.Forms.Label
        Me.nudCount = New System.Windows.Forms.NumericUpDown
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSupportedFormats.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbPrinters
        '
        Me.cbPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrinters.FormattingEnabled = True
        resources.ApplyResources(Me.cbPrinters, "cbPrinters")
        Me.cbPrinters.Name = "cbPrinters"
        Me.HelpProvider1.SetShowHelp(Me.cbPrinters, CType(resources.GetObject("cbPrinters.ShowHelp"), Boolean))
        '
        'lblTiskarny
        '
        resources.ApplyResources(Me.lblTiskarny, "lblTiskarny")
        Me.lblTiskarny.BackColor = System.Drawing.Color.Transparent
        Me.lblTiskarny.Name = "lblTiskarny"
        Me.HelpProvider1.SetShowHelp(Me.lblTiskarny, CType(resources.GetObject("lblTiskarny.ShowHelp"), Boolean))
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOK.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider1.SetShowHelp(Me.btnOK, CType(resources.GetObject("btnOK.ShowHelp"), Boolean))
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancel.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider1.SetShowHelp(Me.btnCancel, CType(resources.GetObject("btnCancel.ShowHelp"), Boolean))
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblRequiredFormat
        '
        resources.ApplyResources(Me.lblRequiredFormat, "lblRequiredFormat")
        Me.lblRequiredFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblRequiredFormat.Name = "lblRequiredFormat"
        Me.HelpProvider1.SetShowHelp(Me.lblRequiredFormat, CType(resources.GetObject("lblRequiredFormat.ShowHelp"), Boolean))
        '
        'txtRequiredFormat
        '
        resources.ApplyResources(Me.txtRequiredFormat, "txtRequiredFormat")
        Me.txtRequiredFormat.Name = "txtRequiredFormat"
        Me.txtRequiredFormat.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.txtRequiredFormat, CType(resources.GetObject("txtRequiredFormat.ShowHelp"), Boolean))
        '
        'lblSelectFormat
        '
        resources.ApplyResources(Me.lblSelectFormat, "lblSelectFormat")
        Me.lblSelectFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectFormat.Name = "lblSelectFormat"
        Me.HelpProvider1.SetShowHelp(Me.lblSelectFormat, CType(resources.GetObject("lblSelectFormat.ShowHelp"), Boolean))
        '
        'cbPageSizes
        '
        Me.cbPageSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbPageSizes, "cbPageSizes")
        Me.cbPageSizes.FormattingEnabled = True
        Me.cbPageSizes.Name = "cbPageSizes"
        Me.HelpProvider1.SetShowHelp(Me.cbPageSizes, CType(resources.GetObject("cbPageSizes.ShowHelp"), Boolean))
        '
        'lblSelectedFormat
        '
        resources.ApplyResources(Me.lblSelectedFormat, "lblSelectedFormat")
        Me.lblSelectedFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectedFormat.Name = "lblSelectedFormat"
        Me.HelpProvider1.SetShowHelp(Me.lblSelectedFormat, CType(resources.GetObject("lblSelectedFormat.ShowHelp"), Boolean))
        '
        'txtSelectedFormat
        '
        resources.ApplyResources(Me.txtSelectedFormat, "txtSelectedFormat")
        Me.txtSelectedFormat.Name = "txtSelectedFormat"
        Me.txtSelectedFormat.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.txtSelectedFormat, CType(resources.GetObject("txtSelectedFormat.ShowHelp"), Boolean))
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox1, CType(resources.GetObject("PictureBox1.ShowHelp"), Boolean))
        Me.PictureBox1.TabStop = False
        '
        'pbSearchFormat
        '
        resources.ApplyResources(Me.pbSearchFormat, "pbSearchFormat")
        Me.pbSearchFormat.Name = "pbSearchFormat"
        Me.HelpProvider1.SetShowHelp(Me.pbSearchFormat, CType(resources.GetObject("pbSearchFormat.ShowHelp"), Boolean))
        Me.pbSearchFormat.Step = 5
        '
        'lblCompliance
        '
        resources.ApplyResources(Me.lblCompliance, "lblCompliance")
        Me.lblCompliance.BackColor = System.Drawing.Color.Transparent
        Me.lblCompliance.Name = "lblCompliance"
        Me.HelpProvider1.SetShowHelp(Me.lblCompliance, CType(resources.GetObject("lblCompliance.ShowHelp"), Boolean))
        '
        'lblComplianceProgress
        '
        resources.ApplyResources(Me.lblComplianceProgress, "lblComplianceProgress")
        Me.lblComplianceProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblComplianceProgress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblComplianceProgress.Name = "lblComplianceProgress"
        Me.HelpProvider1.SetShowHelp(Me.lblComplianceProgress, CType(resources.GetObject("lblComplianceProgress.ShowHelp"), Boolean))
        '
        'gbSupportedFormats
        '
        Me.gbSupportedFormats.BackColor = System.Drawing.Color.Transparent
        Me.gbSupportedFormats.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.gbSupportedFormats, "gbSupportedFormats")
        Me.gbSupportedFormats.Name = "gbSupportedFormats"
        Me.HelpProvider1.SetShowHelp(Me.gbSupportedFormats, CType(resources.GetObject("gbSupportedFormats.ShowHelp"), Boolean))
        Me.gbSupportedFormats.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmName, Me.clmMetric, Me.lblInches})
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HelpProvider1.SetShowHelp(Me.DataGridView1, CType(resources.GetObject("DataGridView1.ShowHelp"), Boolean))
        '
        'clmName
        '
        resources.ApplyResources(Me.clmName, "clmName")
        Me.clmName.Name = "clmName"
        Me.clmName.ReadOnly = True
        '
        'clmMetric
        '
        resources.ApplyResources(Me.clmMetric, "clmMetric")
        Me.clmMetric.Name = "clmMetric"
        Me.clmMetric.ReadOnly = True
        '
        'lblInches
        '
        resources.ApplyResources(Me.lblInches, "lblInches")
        Me.lblInches.Name = "lblInches"
        Me.lblInches.ReadOnly = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btnHelp.FlatAppearance.BorderSize = 4
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.ForeColor = System.Drawing.Color.Red
        Me.btnHelp.Name = "btnHelp"
        Me.HelpProvider1.SetShowHelp(Me.btnHelp, CType(resources.GetObject("btnHelp.ShowHelp"), Boolean))
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'pbCompliance
        '
        resources.ApplyResources(Me.pbCompliance, "pbCompliance")
        Me.pbCompliance.Name = "pbCompliance"
        Me.HelpProvider1.SetShowHelp(Me.pbCompliance, CType(resources.GetObject("pbCompliance.ShowHelp"), Boolean))
        '
        'lblCount
        '
        resources.ApplyResources(Me.lblCount, "lblCount")
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Name = "lblCount"
        '
        'nudCount
        '
        resources.ApplyResources(Me.nudCount, "nudCount")
        Me.nudCount.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCount.Name = "nudCount"
        Me.nudCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmMyPrinterDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.ControlBox = False
        Me.Controls.Add(Me.nudCount)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblComplianceProgress)
        Me.Controls.Add(Me.pbCompliance)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.gbSupportedFormats)
        Me.Controls.Add(Me.lblCompliance)
        Me.Controls.Add(Me.pbSearchFormat)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtSelectedFormat)
        Me.Controls.Add(Me.lblSelectedFormat)
        Me.Controls.Add(Me.cbPageSizes)
        Me.Controls.Add(Me.lblSelectFormat)
        Me.Controls.Add(Me.txtRequiredFormat)
        Me.Controls.Add(Me.lblRequiredFormat)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTiskarny)
        Me.Controls.Add(Me.cbPrinters)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmMyPrinterDialog"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSupportedFormats.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents lblTiskarny As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblRequiredFormat As System.Windows.Forms.Label
    Friend WithEvents txtRequiredFormat As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectFormat As System.Windows.Forms.Label
    Friend WithEvents cbPageSizes As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectedFormat As System.Windows.Forms.Label
    Friend WithEvents txtSelectedFormat As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbSearchFormat As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCompliance As System.Windows.Forms.Label
    Friend WithEvents lblComplianceProgress As System.Windows.Forms.Label
    Friend WithEvents gbSupportedFormats As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents clmName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmMetric As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblInches As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents pbCompliance As SoltaTix.NoStyleProgressBar
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents nudCount As System.Windows.Forms.NumericUpDown
End Class
