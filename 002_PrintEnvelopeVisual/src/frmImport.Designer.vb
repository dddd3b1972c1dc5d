<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.checkFirstRowIsHead = New System.Windows.Forms.CheckBox()
        Me.gbGettingBase = New System.Windows.Forms.GroupBox()
        Me.btnReadFile = New System.Windows.Forms.Button()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.cbCodePage = New System.Windows.Forms.ComboBox()
        Me.lblComma = New System.Windows.Forms.Label()
        Me.cbComma = New System.Windows.Forms.ComboBox()
        Me.gbSourceFile = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.gbAddress = New System.Windows.Forms.GroupBox()
        Me.lblUNIT_NUMBER = New System.Windows.Forms.Label()
        Me.lblOFFICE_BOX_NUMBER = New System.Windows.Forms.Label()
        Me.lblHOUSE_NUMBER = New System.Windows.Forms.Label()
        Me.lblNAME = New System.Windows.Forms.Label()
        Me.lblSURNAME = New System.Windows.Forms.Label()
        Me.lblCOMPANY = New System.Windows.Forms.Label()
        Me.lblSALUTATION = New System.Windows.Forms.Label()
        Me.lblSTREET_NUMBER = New System.Windows.Forms.Label()
        Me.lblSUB_BUILDING = New System.Windows.Forms.Label()
        Me.lblURBANISATION = New System.Windows.Forms.Label()
        Me.lblPROVINCE = New System.Windows.Forms.Label()
        Me.lblCIVIC_NUMBER = New System.Windows.Forms.Label()
        Me.lblLOCALITY = New System.Windows.Forms.Label()
        Me.lblDOUBLE_DEPENDENT_LOCALITY = New System.Windows.Forms.Label()
        Me.lblPOSTAL_CODE = New System.Windows.Forms.Label()
        Me.lblSTREET_TYPE = New System.Windows.Forms.Label()
        Me.lblSTREET_NAME = New System.Windows.Forms.Label()
        Me.lblBUILDING_NUMBER = New System.Windows.Forms.Label()
        Me.lblPROVINCE_ABBREVIATION = New System.Windows.Forms.Label()
        Me.lblBUILDING = New System.Windows.Forms.Label()
        Me.lblAPARTMENT = New System.Windows.Forms.Label()
        Me.lblFLOOR = New System.Windows.Forms.Label()
        Me.lblSTREET_DIRECTION = New System.Windows.Forms.Label()
        Me.lblDEPENDENT_LOCALITY = New System.Windows.Forms.Label()
        Me.txtCOMPANY = New System.Windows.Forms.TextBox()
        Me.txtSALUTATION = New System.Windows.Forms.TextBox()
        Me.txtNAME = New System.Windows.Forms.TextBox()
        Me.txtSURNAME = New System.Windows.Forms.TextBox()
        Me.txtHOUSE_NUMBER = New System.Windows.Forms.TextBox()
        Me.txtSTREET_NAME = New System.Windows.Forms.TextBox()
        Me.txtLOCALITY = New System.Windows.Forms.TextBox()
        Me.txtPOSTAL_CODE = New System.Windows.Forms.TextBox()
        Me.txtUNIT_NUMBER = New System.Windows.Forms.TextBox()
        Me.txtSTREET_DIRECTION = New System.Windows.Forms.TextBox()
        Me.txtCIVIC_NUMBER = New System.Windows.Forms.TextBox()
        Me.txtSTREET_NUMBER = New System.Windows.Forms.TextBox()
        Me.txtURBANISATION = New System.Windows.Forms.TextBox()
        Me.txtSUB_BUILDING = New System.Windows.Forms.TextBox()
        Me.txtPROVINCE_ABBREVIATION = New System.Windows.Forms.TextBox()
        Me.txtPROVINCE = New System.Windows.Forms.TextBox()
        Me.txtDOUBLE_DEPENDENT_LOCALITY = New System.Windows.Forms.TextBox()
        Me.txtDEPENDENT_LOCALITY = New System.Windows.Forms.TextBox()
        Me.txtBUILDING_NUMBER = New System.Windows.Forms.TextBox()
        Me.txtSTREET_TYPE = New System.Windows.Forms.TextBox()
        Me.txtFLOOR = New System.Windows.Forms.TextBox()
        Me.txtBUILDING = New System.Windows.Forms.TextBox()
        Me.txtAPARTMENT = New System.Windows.Forms.TextBox()
        Me.txtOFFICE_BOX_NUMBER = New System.Windows.Forms.TextBox()
        Me.btnNext1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblDescriptionVyber = New System.Windows.Forms.Label()
        Me.btnNext2 = New System.Windows.Forms.Button()
        Me.gbSelectRows = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtReport = New System.Windows.Forms.TextBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbIncluded = New System.Windows.Forms.GroupBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblADDRESSROW1 = New System.Windows.Forms.Label()
        Me.lblADDRESSROW2 = New System.Windows.Forms.Label()
        Me.lblADDRESSROW3 = New System.Windows.Forms.Label()
        Me.lblADDRESSROW4 = New System.Windows.Forms.Label()
        Me.lblADDRESSROW5 = New System.Windows.Forms.Label()
        Me.txtADDRESSROW1 = New System.Windows.Forms.TextBox()
        Me.txtADDRESSROW2 = New System.Windows.Forms.TextBox()
        Me.txtADDRESSROW3 = New System.Windows.Forms.TextBox()
        Me.txtADDRESSROW4 = New System.Windows.Forms.TextBox()
        Me.txtADDRESSROW5 = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbGettingBase.SuspendLayout()
        Me.gbSourceFile.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAddress.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gbSelectRows.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gbIncluded.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblDescription)
        Me.TabPage1.Controls.Add(Me.checkFirstRowIsHead)
        Me.TabPage1.Controls.Add(Me.gbGettingBase)
        Me.TabPage1.Controls.Add(Me.gbSourceFile)
        Me.TabPage1.Controls.Add(Me.gbAddress)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'checkFirstRowIsHead
        '
        resources.ApplyResources(Me.checkFirstRowIsHead, "checkFirstRowIsHead")
        Me.checkFirstRowIsHead.Checked = True
        Me.checkFirstRowIsHead.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkFirstRowIsHead.Name = "checkFirstRowIsHead"
        Me.checkFirstRowIsHead.UseVisualStyleBackColor = True
        '
        'gbGettingBase
        '
        Me.gbGettingBase.Controls.Add(Me.btnReadFile)
        Me.gbGettingBase.Controls.Add(Me.lblCode)
        Me.gbGettingBase.Controls.Add(Me.cbCodePage)
        Me.gbGettingBase.Controls.Add(Me.lblComma)
        Me.gbGettingBase.Controls.Add(Me.cbComma)
        resources.ApplyResources(Me.gbGettingBase, "gbGettingBase")
        Me.gbGettingBase.Name = "gbGettingBase"
        Me.gbGettingBase.TabStop = False
        '
        'btnReadFile
        '
        Me.btnReadFile.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnReadFile, "btnReadFile")
        Me.btnReadFile.Name = "btnReadFile"
        Me.btnReadFile.UseVisualStyleBackColor = True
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
        'gbSourceFile
        '
        Me.gbSourceFile.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.gbSourceFile, "gbSourceFile")
        Me.gbSourceFile.Name = "gbSourceFile"
        Me.gbSourceFile.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'gbAddress
        '
        Me.gbAddress.Controls.Add(Me.lblOFFICE_BOX_NUMBER)
        Me.gbAddress.Controls.Add(Me.lblHOUSE_NUMBER)
        Me.gbAddress.Controls.Add(Me.lblNAME)
        Me.gbAddress.Controls.Add(Me.lblSURNAME)
        Me.gbAddress.Controls.Add(Me.btnNext1)
        Me.gbAddress.Controls.Add(Me.lblCOMPANY)
        Me.gbAddress.Controls.Add(Me.lblSALUTATION)
        Me.gbAddress.Controls.Add(Me.lblSTREET_NUMBER)
        Me.gbAddress.Controls.Add(Me.lblSUB_BUILDING)
        Me.gbAddress.Controls.Add(Me.lblURBANISATION)
        Me.gbAddress.Controls.Add(Me.lblPROVINCE)
        Me.gbAddress.Controls.Add(Me.lblCIVIC_NUMBER)
        Me.gbAddress.Controls.Add(Me.lblLOCALITY)
        Me.gbAddress.Controls.Add(Me.lblDOUBLE_DEPENDENT_LOCALITY)
        Me.gbAddress.Controls.Add(Me.lblPOSTAL_CODE)
        Me.gbAddress.Controls.Add(Me.lblSTREET_TYPE)
        Me.gbAddress.Controls.Add(Me.lblSTREET_NAME)
        Me.gbAddress.Controls.Add(Me.lblBUILDING_NUMBER)
        Me.gbAddress.Controls.Add(Me.lblPROVINCE_ABBREVIATION)
        Me.gbAddress.Controls.Add(Me.lblBUILDING)
        Me.gbAddress.Controls.Add(Me.lblAPARTMENT)
        Me.gbAddress.Controls.Add(Me.lblFLOOR)
        Me.gbAddress.Controls.Add(Me.lblSTREET_DIRECTION)
        Me.gbAddress.Controls.Add(Me.lblDEPENDENT_LOCALITY)
        Me.gbAddress.Controls.Add(Me.lblADDRESSROW5)
        Me.gbAddress.Controls.Add(Me.lblADDRESSROW4)
        Me.gbAddress.Controls.Add(Me.lblADDRESSROW3)
        Me.gbAddress.Controls.Add(Me.lblADDRESSROW2)
        Me.gbAddress.Controls.Add(Me.lblADDRESSROW1)
        Me.gbAddress.Controls.Add(Me.lblUNIT_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtCOMPANY)
        Me.gbAddress.Controls.Add(Me.txtSALUTATION)
        Me.gbAddress.Controls.Add(Me.txtNAME)
        Me.gbAddress.Controls.Add(Me.txtSURNAME)
        Me.gbAddress.Controls.Add(Me.txtHOUSE_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtSTREET_NAME)
        Me.gbAddress.Controls.Add(Me.txtLOCALITY)
        Me.gbAddress.Controls.Add(Me.txtPOSTAL_CODE)
        Me.gbAddress.Controls.Add(Me.txtUNIT_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtSTREET_DIRECTION)
        Me.gbAddress.Controls.Add(Me.txtCIVIC_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtSTREET_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtURBANISATION)
        Me.gbAddress.Controls.Add(Me.txtSUB_BUILDING)
        Me.gbAddress.Controls.Add(Me.txtPROVINCE_ABBREVIATION)
        Me.gbAddress.Controls.Add(Me.txtPROVINCE)
        Me.gbAddress.Controls.Add(Me.txtDOUBLE_DEPENDENT_LOCALITY)
        Me.gbAddress.Controls.Add(Me.txtDEPENDENT_LOCALITY)
        Me.gbAddress.Controls.Add(Me.txtBUILDING_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtSTREET_TYPE)
        Me.gbAddress.Controls.Add(Me.txtFLOOR)
        Me.gbAddress.Controls.Add(Me.txtBUILDING)
        Me.gbAddress.Controls.Add(Me.txtAPARTMENT)
        Me.gbAddress.Controls.Add(Me.txtOFFICE_BOX_NUMBER)
        Me.gbAddress.Controls.Add(Me.txtADDRESSROW1)
        Me.gbAddress.Controls.Add(Me.txtADDRESSROW2)
        Me.gbAddress.Controls.Add(Me.txtADDRESSROW3)
        Me.gbAddress.Controls.Add(Me.txtADDRESSROW4)
        Me.gbAddress.Controls.Add(Me.txtADDRESSROW5)
        resources.ApplyResources(Me.gbAddress, "gbAddress")
        Me.gbAddress.Name = "gbAddress"
        Me.gbAddress.TabStop = False
        '
        'lblUNIT_NUMBER
        '
        resources.ApplyResources(Me.lblUNIT_NUMBER, "lblUNIT_NUMBER")
        Me.lblUNIT_NUMBER.Name = "lblUNIT_NUMBER"
        '
        'lblOFFICE_BOX_NUMBER
        '
        resources.ApplyResources(Me.lblOFFICE_BOX_NUMBER, "lblOFFICE_BOX_NUMBER")
        Me.lblOFFICE_BOX_NUMBER.Name = "lblOFFICE_BOX_NUMBER"
        '
        'lblHOUSE_NUMBER
        '
        resources.ApplyResources(Me.lblHOUSE_NUMBER, "lblHOUSE_NUMBER")
        Me.lblHOUSE_NUMBER.Name = "lblHOUSE_NUMBER"
        '
        'lblNAME
        '
        resources.ApplyResources(Me.lblNAME, "lblNAME")
        Me.lblNAME.Name = "lblNAME"
        '
        'lblSURNAME
        '
        resources.ApplyResources(Me.lblSURNAME, "lblSURNAME")
        Me.lblSURNAME.Name = "lblSURNAME"
        '
        'lblCOMPANY
        '
        resources.ApplyResources(Me.lblCOMPANY, "lblCOMPANY")
        Me.lblCOMPANY.Name = "lblCOMPANY"
        '
        'lblSALUTATION
        '
        resources.ApplyResources(Me.lblSALUTATION, "lblSALUTATION")
        Me.lblSALUTATION.Name = "lblSALUTATION"
        '
        'lblSTREET_NUMBER
        '
        resources.ApplyResources(Me.lblSTREET_NUMBER, "lblSTREET_NUMBER")
        Me.lblSTREET_NUMBER.Name = "lblSTREET_NUMBER"
        '
        'lblSUB_BUILDING
        '
        resources.ApplyResources(Me.lblSUB_BUILDING, "lblSUB_BUILDING")
        Me.lblSUB_BUILDING.Name = "lblSUB_BUILDING"
        '
        'lblURBANISATION
        '
        resources.ApplyResources(Me.lblURBANISATION, "lblURBANISATION")
        Me.lblURBANISATION.Name = "lblURBANISATION"
        '
        'lblPROVINCE
        '
        resources.ApplyResources(Me.lblPROVINCE, "lblPROVINCE")
        Me.lblPROVINCE.Name = "lblPROVINCE"
        '
        'lblCIVIC_NUMBER
        '
        resources.ApplyResources(Me.lblCIVIC_NUMBER, "lblCIVIC_NUMBER")
        Me.lblCIVIC_NUMBER.Name = "lblCIVIC_NUMBER"
        '
        'lblLOCALITY
        '
        resources.ApplyResources(Me.lblLOCALITY, "lblLOCALITY")
        Me.lblLOCALITY.Name = "lblLOCALITY"
        '
        'lblDOUBLE_DEPENDENT_LOCALITY
        '
        resources.ApplyResources(Me.lblDOUBLE_DEPENDENT_LOCALITY, "lblDOUBLE_DEPENDENT_LOCALITY")
        Me.lblDOUBLE_DEPENDENT_LOCALITY.Name = "lblDOUBLE_DEPENDENT_LOCALITY"
        '
        'lblPOSTAL_CODE
        '
        resources.ApplyResources(Me.lblPOSTAL_CODE, "lblPOSTAL_CODE")
        Me.lblPOSTAL_CODE.Name = "lblPOSTAL_CODE"
        '
        'lblSTREET_TYPE
        '
        resources.ApplyResources(Me.lblSTREET_TYPE, "lblSTREET_TYPE")
        Me.lblSTREET_TYPE.Name = "lblSTREET_TYPE"
        '
        'lblSTREET_NAME
        '
        resources.ApplyResources(Me.lblSTREET_NAME, "lblSTREET_NAME")
        Me.lblSTREET_NAME.Name = "lblSTREET_NAME"
        '
        'lblBUILDING_NUMBER
        '
        resources.ApplyResources(Me.lblBUILDING_NUMBER, "lblBUILDING_NUMBER")
        Me.lblBUILDING_NUMBER.Name = "lblBUILDING_NUMBER"
        '
        'lblPROVINCE_ABBREVIATION
        '
        resources.ApplyResources(Me.lblPROVINCE_ABBREVIATION, "lblPROVINCE_ABBREVIATION")
        Me.lblPROVINCE_ABBREVIATION.Name = "lblPROVINCE_ABBREVIATION"
        '
        'lblBUILDING
        '
        resources.ApplyResources(Me.lblBUILDING, "lblBUILDING")
        Me.lblBUILDING.Name = "lblBUILDING"
        '
        'lblAPARTMENT
        '
        resources.ApplyResources(Me.lblAPARTMENT, "lblAPARTMENT")
        Me.lblAPARTMENT.Name = "lblAPARTMENT"
        '
        'lblFLOOR
        '
        resources.ApplyResources(Me.lblFLOOR, "lblFLOOR")
        Me.lblFLOOR.Name = "lblFLOOR"
        '
        'lblSTREET_DIRECTION
        '
        resources.ApplyResources(Me.lblSTREET_DIRECTION, "lblSTREET_DIRECTION")
        Me.lblSTREET_DIRECTION.Name = "lblSTREET_DIRECTION"
        '
        'lblDEPENDENT_LOCALITY
        '
        resources.ApplyResources(Me.lblDEPENDENT_LOCALITY, "lblDEPENDENT_LOCALITY")
        Me.lblDEPENDENT_LOCALITY.Name = "lblDEPENDENT_LOCALITY"
        '
        'txtCOMPANY
        '
        Me.txtCOMPANY.AllowDrop = True
        resources.ApplyResources(Me.txtCOMPANY, "txtCOMPANY")
        Me.txtCOMPANY.Name = "txtCOMPANY"
        Me.txtCOMPANY.ReadOnly = True
        '
        'txtSALUTATION
        '
        Me.txtSALUTATION.AllowDrop = True
        resources.ApplyResources(Me.txtSALUTATION, "txtSALUTATION")
        Me.txtSALUTATION.Name = "txtSALUTATION"
        Me.txtSALUTATION.ReadOnly = True
        '
        'txtNAME
        '
        Me.txtNAME.AllowDrop = True
        Me.txtNAME.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.txtNAME, "txtNAME")
        Me.txtNAME.Name = "txtNAME"
        Me.txtNAME.ReadOnly = True
        '
        'txtSURNAME
        '
        Me.txtSURNAME.AllowDrop = True
        Me.txtSURNAME.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.txtSURNAME, "txtSURNAME")
        Me.txtSURNAME.Name = "txtSURNAME"
        Me.txtSURNAME.ReadOnly = True
        '
        'txtHOUSE_NUMBER
        '
        Me.txtHOUSE_NUMBER.AllowDrop = True
        Me.txtHOUSE_NUMBER.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.txtHOUSE_NUMBER, "txtHOUSE_NUMBER")
        Me.txtHOUSE_NUMBER.Name = "txtHOUSE_NUMBER"
        Me.txtHOUSE_NUMBER.ReadOnly = True
        '
        'txtSTREET_NAME
        '
        Me.txtSTREET_NAME.AllowDrop = True
        Me.txtSTREET_NAME.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.txtSTREET_NAME, "txtSTREET_NAME")
        Me.txtSTREET_NAME.Name = "txtSTREET_NAME"
        Me.txtSTREET_NAME.ReadOnly = True
        '
        'txtLOCALITY
        '
        Me.txtLOCALITY.AllowDrop = True
        Me.txtLOCALITY.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.txtLOCALITY, "txtLOCALITY")
        Me.txtLOCALITY.Name = "txtLOCALITY"
        Me.txtLOCALITY.ReadOnly = True
        '
        'txtPOSTAL_CODE
        '
        Me.txtPOSTAL_CODE.AllowDrop = True
        Me.txtPOSTAL_CODE.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.txtPOSTAL_CODE, "txtPOSTAL_CODE")
        Me.txtPOSTAL_CODE.Name = "txtPOSTAL_CODE"
        Me.txtPOSTAL_CODE.ReadOnly = True
        '
        'txtUNIT_NUMBER
        '
        Me.txtUNIT_NUMBER.AllowDrop = True
        resources.ApplyResources(Me.txtUNIT_NUMBER, "txtUNIT_NUMBER")
        Me.txtUNIT_NUMBER.Name = "txtUNIT_NUMBER"
        Me.txtUNIT_NUMBER.ReadOnly = True
        '
        'txtSTREET_DIRECTION
        '
        Me.txtSTREET_DIRECTION.AllowDrop = True
        resources.ApplyResources(Me.txtSTREET_DIRECTION, "txtSTREET_DIRECTION")
        Me.txtSTREET_DIRECTION.Name = "txtSTREET_DIRECTION"
        Me.txtSTREET_DIRECTION.ReadOnly = True
        '
        'txtCIVIC_NUMBER
        '
        Me.txtCIVIC_NUMBER.AllowDrop = True
        resources.ApplyResources(Me.txtCIVIC_NUMBER, "txtCIVIC_NUMBER")
        Me.txtCIVIC_NUMBER.Name = "txtCIVIC_NUMBER"
        Me.txtCIVIC_NUMBER.ReadOnly = True
        '
        'txtSTREET_NUMBER
        '
        Me.txtSTREET_NUMBER.AllowDrop = True
        resources.ApplyResources(Me.txtSTREET_NUMBER, "txtSTREET_NUMBER")
        Me.txtSTREET_NUMBER.Name = "txtSTREET_NUMBER"
        Me.txtSTREET_NUMBER.ReadOnly = True
        '
        'txtURBANISATION
        '
        Me.txtURBANISATION.AllowDrop = True
        resources.ApplyResources(Me.txtURBANISATION, "txtURBANISATION")
        Me.txtURBANISATION.Name = "txtURBANISATION"
        Me.txtURBANISATION.ReadOnly = True
        '
        'txtSUB_BUILDING
        '
        Me.txtSUB_BUILDING.AllowDrop = True
        resources.ApplyResources(Me.txtSUB_BUILDING, "txtSUB_BUILDING")
        Me.txtSUB_BUILDING.Name = "txtSUB_BUILDING"
        Me.txtSUB_BUILDING.ReadOnly = True
        '
        'txtPROVINCE_ABBREVIATION
        '
        Me.txtPROVINCE_ABBREVIATION.AllowDrop = True
        resources.ApplyResources(Me.txtPROVINCE_ABBREVIATION, "txtPROVINCE_ABBREVIATION")
        Me.txtPROVINCE_ABBREVIATION.Name = "txtPROVINCE_ABBREVIATION"
        Me.txtPROVINCE_ABBREVIATION.ReadOnly = True
        '
        'txtPROVINCE
        '
        Me.txtPROVINCE.AllowDrop = True
        resources.ApplyResources(Me.txtPROVINCE, "txtPROVINCE")
        Me.txtPROVINCE.Name = "txtPROVINCE"
        Me.txtPROVINCE.ReadOnly = True
        '
        'txtDOUBLE_DEPENDENT_LOCALITY
        '
        Me.txtDOUBLE_DEPENDENT_LOCALITY.AllowDrop = True
        resources.ApplyResources(Me.txtDOUBLE_DEPENDENT_LOCALITY, "txtDOUBLE_DEPENDENT_LOCALITY")
        Me.txtDOUBLE_DEPENDENT_LOCALITY.Name = "txtDOUBLE_DEPENDENT_LOCALITY"
        Me.txtDOUBLE_DEPENDENT_LOCALITY.ReadOnly = True
        '
        'txtDEPENDENT_LOCALITY
        '
        Me.txtDEPENDENT_LOCALITY.AllowDrop = True
        resources.ApplyResources(Me.txtDEPENDENT_LOCALITY, "txtDEPENDENT_LOCALITY")
        Me.txtDEPENDENT_LOCALITY.Name = "txtDEPENDENT_LOCALITY"
        Me.txtDEPENDENT_LOCALITY.ReadOnly = True
        '
        'txtBUILDING_NUMBER
        '
        Me.txtBUILDING_NUMBER.AllowDrop = True
        resources.ApplyResources(Me.txtBUILDING_NUMBER, "txtBUILDING_NUMBER")
        Me.txtBUILDING_NUMBER.Name = "txtBUILDING_NUMBER"
        Me.txtBUILDING_NUMBER.ReadOnly = True
        '
        'txtSTREET_TYPE
        '
        Me.txtSTREET_TYPE.AllowDrop = True
        resources.ApplyResources(Me.txtSTREET_TYPE, "txtSTREET_TYPE")
        Me.txtSTREET_TYPE.Name = "txtSTREET_TYPE"
        Me.txtSTREET_TYPE.ReadOnly = True
        '
        'txtFLOOR
        '
        Me.txtFLOOR.AllowDrop = True
        resources.ApplyResources(Me.txtFLOOR, "txtFLOOR")
        Me.txtFLOOR.Name = "txtFLOOR"
        Me.txtFLOOR.ReadOnly = True
        '
        'txtBUILDING
        '
        Me.txtBUILDING.AllowDrop = True
        resources.ApplyResources(Me.txtBUILDING, "txtBUILDING")
        Me.txtBUILDING.Name = "txtBUILDING"
        Me.txtBUILDING.ReadOnly = True
        '
        'txtAPARTMENT
        '
        Me.txtAPARTMENT.AllowDrop = True
        resources.ApplyResources(Me.txtAPARTMENT, "txtAPARTMENT")
        Me.txtAPARTMENT.Name = "txtAPARTMENT"
        Me.txtAPARTMENT.ReadOnly = True
        '
        'txtOFFICE_BOX_NUMBER
        '
        Me.txtOFFICE_BOX_NUMBER.AllowDrop = True
        resources.ApplyResources(Me.txtOFFICE_BOX_NUMBER, "txtOFFICE_BOX_NUMBER")
        Me.txtOFFICE_BOX_NUMBER.Name = "txtOFFICE_BOX_NUMBER"
        Me.txtOFFICE_BOX_NUMBER.ReadOnly = True
        '
        'btnNext1
        '
        resources.ApplyResources(Me.btnNext1, "btnNext1")
        Me.btnNext1.Name = "btnNext1"
        Me.btnNext1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblDescriptionVyber)
        Me.TabPage2.Controls.Add(Me.btnNext2)
        Me.TabPage2.Controls.Add(Me.gbSelectRows)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblDescriptionVyber
        '
        Me.lblDescriptionVyber.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.lblDescriptionVyber, "lblDescriptionVyber")
        Me.lblDescriptionVyber.Name = "lblDescriptionVyber"
        '
        'btnNext2
        '
        Me.btnNext2.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnNext2, "btnNext2")
        Me.btnNext2.Name = "btnNext2"
        Me.btnNext2.UseVisualStyleBackColor = True
        '
        'gbSelectRows
        '
        Me.gbSelectRows.Controls.Add(Me.DataGridView2)
        resources.ApplyResources(Me.gbSelectRows, "gbSelectRows")
        Me.gbSelectRows.Name = "gbSelectRows"
        Me.gbSelectRows.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtReport)
        Me.TabPage3.Controls.Add(Me.lblResult)
        Me.TabPage3.Controls.Add(Me.btnClose)
        Me.TabPage3.Controls.Add(Me.gbIncluded)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtReport
        '
        resources.ApplyResources(Me.txtReport, "txtReport")
        Me.txtReport.Name = "txtReport"
        Me.txtReport.ReadOnly = True
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.Name = "lblResult"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbIncluded
        '
        Me.gbIncluded.Controls.Add(Me.DataGridView3)
        resources.ApplyResources(Me.gbIncluded, "gbIncluded")
        Me.gbIncluded.Name = "gbIncluded"
        Me.gbIncluded.TabStop = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridView3, "DataGridView3")
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblADDRESSROW1
        '
        resources.ApplyResources(Me.lblADDRESSROW1, "lblADDRESSROW1")
        Me.lblADDRESSROW1.Name = "lblADDRESSROW1"
        '
        'lblADDRESSROW2
        '
        resources.ApplyResources(Me.lblADDRESSROW2, "lblADDRESSROW2")
        Me.lblADDRESSROW2.Name = "lblADDRESSROW2"
        '
        'lblADDRESSROW3
        '
        resources.ApplyResources(Me.lblADDRESSROW3, "lblADDRESSROW3")
        Me.lblADDRESSROW3.Name = "lblADDRESSROW3"
        '
        'lblADDRESSROW4
        '
        resources.ApplyResources(Me.lblADDRESSROW4, "lblADDRESSROW4")
        Me.lblADDRESSROW4.Name = "lblADDRESSROW4"
        '
        'lblADDRESSROW5
        '
        resources.ApplyResources(Me.lblADDRESSROW5, "lblADDRESSROW5")
        Me.lblADDRESSROW5.Name = "lblADDRESSROW5"
        '
        'txtADDRESSROW1
        '
        Me.txtADDRESSROW1.AllowDrop = True
        resources.ApplyResources(Me.txtADDRESSROW1, "txtADDRESSROW1")
        Me.txtADDRESSROW1.Name = "txtADDRESSROW1"
        Me.txtADDRESSROW1.ReadOnly = True
        '
        'txtADDRESSROW2
        '
        Me.txtADDRESSROW2.AllowDrop = True
        resources.ApplyResources(Me.txtADDRESSROW2, "txtADDRESSROW2")
        Me.txtADDRESSROW2.Name = "txtADDRESSROW2"
        Me.txtADDRESSROW2.ReadOnly = True
        '
        'txtADDRESSROW3
        '
        Me.txtADDRESSROW3.AllowDrop = True
        resources.ApplyResources(Me.txtADDRESSROW3, "txtADDRESSROW3")
        Me.txtADDRESSROW3.Name = "txtADDRESSROW3"
        Me.txtADDRESSROW3.ReadOnly = True
        '
        'txtADDRESSROW4
        '
        Me.txtADDRESSROW4.AllowDrop = True
        resources.ApplyResources(Me.txtADDRESSROW4, "txtADDRESSROW4")
        Me.txtADDRESSROW4.Name = "txtADDRESSROW4"
        Me.txtADDRESSROW4.ReadOnly = True
        '
        'txtADDRESSROW5
        '
        Me.txtADDRESSROW5.AllowDrop = True
        resources.ApplyResources(Me.txtADDRESSROW5, "txtADDRESSROW5")
        Me.txtADDRESSROW5.Name = "txtADDRESSROW5"
        Me.txtADDRESSROW5.ReadOnly = True
        '
        'frmImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmImport"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gbGettingBase.ResumeLayout(False)
        Me.gbGettingBase.PerformLayout()
        Me.gbSourceFile.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAddress.ResumeLayout(False)
        Me.gbAddress.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.gbSelectRows.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.gbIncluded.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbGettingBase As System.Windows.Forms.GroupBox
    Friend WithEvents gbSourceFile As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents gbAddress As System.Windows.Forms.GroupBox
    Friend WithEvents txtNAME As System.Windows.Forms.TextBox
    Friend WithEvents txtCOMPANY As System.Windows.Forms.TextBox
    Friend WithEvents lblCOMPANY As System.Windows.Forms.Label
    Friend WithEvents btnReadFile As System.Windows.Forms.Button
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents cbCodePage As System.Windows.Forms.ComboBox
    Friend WithEvents lblComma As System.Windows.Forms.Label
    Friend WithEvents cbComma As System.Windows.Forms.ComboBox
    Friend WithEvents btnNext1 As System.Windows.Forms.Button
    Friend WithEvents checkFirstRowIsHead As System.Windows.Forms.CheckBox
    Friend WithEvents gbSelectRows As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnNext2 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtReport As System.Windows.Forms.TextBox
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gbIncluded As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents txtSALUTATION As System.Windows.Forms.TextBox
    Friend WithEvents lblSALUTATION As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtHOUSE_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents txtSURNAME As System.Windows.Forms.TextBox
    Friend WithEvents lblSURNAME As System.Windows.Forms.Label
    Friend WithEvents lblHOUSE_NUMBER As System.Windows.Forms.Label
    Friend WithEvents lblNAME As System.Windows.Forms.Label
    Friend WithEvents lblCIVIC_NUMBER As System.Windows.Forms.Label
    Friend WithEvents txtUNIT_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents lblUNIT_NUMBER As System.Windows.Forms.Label
    Friend WithEvents txtSTREET_DIRECTION As System.Windows.Forms.TextBox
    Friend WithEvents lblSTREET_DIRECTION As System.Windows.Forms.Label
    Friend WithEvents txtCIVIC_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents txtSTREET_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents lblSTREET_NUMBER As System.Windows.Forms.Label
    Friend WithEvents lblURBANISATION As System.Windows.Forms.Label
    Friend WithEvents lblPROVINCE As System.Windows.Forms.Label
    Friend WithEvents txtURBANISATION As System.Windows.Forms.TextBox
    Friend WithEvents txtSUB_BUILDING As System.Windows.Forms.TextBox
    Friend WithEvents lblSUB_BUILDING As System.Windows.Forms.Label
    Friend WithEvents txtPROVINCE_ABBREVIATION As System.Windows.Forms.TextBox
    Friend WithEvents lblPROVINCE_ABBREVIATION As System.Windows.Forms.Label
    Friend WithEvents txtPROVINCE As System.Windows.Forms.TextBox
    Friend WithEvents txtLOCALITY As System.Windows.Forms.TextBox
    Friend WithEvents lblLOCALITY As System.Windows.Forms.Label
    Friend WithEvents lblDOUBLE_DEPENDENT_LOCALITY As System.Windows.Forms.Label
    Friend WithEvents lblPOSTAL_CODE As System.Windows.Forms.Label
    Friend WithEvents txtDOUBLE_DEPENDENT_LOCALITY As System.Windows.Forms.TextBox
    Friend WithEvents txtDEPENDENT_LOCALITY As System.Windows.Forms.TextBox
    Friend WithEvents lblDEPENDENT_LOCALITY As System.Windows.Forms.Label
    Friend WithEvents txtBUILDING_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents lblBUILDING_NUMBER As System.Windows.Forms.Label
    Friend WithEvents txtPOSTAL_CODE As System.Windows.Forms.TextBox
    Friend WithEvents txtSTREET_TYPE As System.Windows.Forms.TextBox
    Friend WithEvents lblSTREET_TYPE As System.Windows.Forms.Label
    Friend WithEvents lblSTREET_NAME As System.Windows.Forms.Label
    Friend WithEvents lblAPARTMENT As System.Windows.Forms.Label
    Friend WithEvents txtSTREET_NAME As System.Windows.Forms.TextBox
    Friend WithEvents txtFLOOR As System.Windows.Forms.TextBox
    Friend WithEvents lblFLOOR As System.Windows.Forms.Label
    Friend WithEvents txtBUILDING As System.Windows.Forms.TextBox
    Friend WithEvents lblBUILDING As System.Windows.Forms.Label
    Friend WithEvents txtAPARTMENT As System.Windows.Forms.TextBox
    Friend WithEvents txtOFFICE_BOX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents lblOFFICE_BOX_NUMBER As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionVyber As System.Windows.Forms.Label
    Friend WithEvents txtADDRESSROW5 As System.Windows.Forms.TextBox
    Friend WithEvents txtADDRESSROW4 As System.Windows.Forms.TextBox
    Friend WithEvents txtADDRESSROW3 As System.Windows.Forms.TextBox
    Friend WithEvents txtADDRESSROW2 As System.Windows.Forms.TextBox
    Friend WithEvents txtADDRESSROW1 As System.Windows.Forms.TextBox
    Friend WithEvents lblADDRESSROW5 As System.Windows.Forms.Label
    Friend WithEvents lblADDRESSROW4 As System.Windows.Forms.Label
    Friend WithEvents lblADDRESSROW3 As System.Windows.Forms.Label
    Friend WithEvents lblADDRESSROW2 As System.Windows.Forms.Label
    Friend WithEvents lblADDRESSROW1 As System.Windows.Forms.Label
End Class
