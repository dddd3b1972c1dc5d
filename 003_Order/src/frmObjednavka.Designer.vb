<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObjednavka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObjednavka))
        Me.gbLicence = New System.Windows.Forms.GroupBox()
        Me.txtOLicenci = New System.Windows.Forms.TextBox()
        Me.gbAuthor = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblWww = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.gbProgram = New System.Windows.Forms.GroupBox()
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.txtProgramName = New System.Windows.Forms.TextBox()
        Me.btnUnload = New System.Windows.Forms.Button()
        Me.btnObjednat = New System.Windows.Forms.Button()
        Me.gbObjednatel = New System.Windows.Forms.GroupBox()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtCenaBezDPH = New System.Windows.Forms.TextBox()
        Me.txtNazevFirmy = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblEmail2 = New System.Windows.Forms.Label()
        Me.txtPSC = New System.Windows.Forms.TextBox()
        Me.txtMesto = New System.Windows.Forms.TextBox()
        Me.txtUlice = New System.Windows.Forms.TextBox()
        Me.lblPsc = New System.Windows.Forms.Label()
        Me.txtDIC = New System.Windows.Forms.TextBox()
        Me.txtIC = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.lblDIC = New System.Windows.Forms.Label()
        Me.lblICO = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblSurname = New System.Windows.Forms.Label()
        Me.txtJmeno = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtPrijmeni = New System.Windows.Forms.TextBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.btnRegistFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.picBoxLinkWeb = New System.Windows.Forms.PictureBox()
        Me.btnToWeb = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.picBoxPayPalCZ = New System.Windows.Forms.PictureBox()
        Me.picBoxPayPalGB = New System.Windows.Forms.PictureBox()
        Me.picBoxPayPalEU = New System.Windows.Forms.PictureBox()
        Me.picBoxPayPalUS = New System.Windows.Forms.PictureBox()
        Me.picBoxLinkPayPal = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbLicence.SuspendLayout()
        Me.gbAuthor.SuspendLayout()
        Me.gbProgram.SuspendLayout()
        Me.gbObjednatel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.picBoxLinkWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.picBoxPayPalCZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxPayPalGB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxPayPalEU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxPayPalUS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxLinkPayPal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbLicence
        '
        Me.gbLicence.BackColor = System.Drawing.Color.Transparent
        Me.gbLicence.Controls.Add(Me.txtOLicenci)
        resources.ApplyResources(Me.gbLicence, "gbLicence")
        Me.gbLicence.Name = "gbLicence"
        Me.gbLicence.TabStop = False
        '
        'txtOLicenci
        '
        resources.ApplyResources(Me.txtOLicenci, "txtOLicenci")
        Me.txtOLicenci.Name = "txtOLicenci"
        Me.txtOLicenci.ReadOnly = True
        '
        'gbAuthor
        '
        Me.gbAuthor.BackColor = System.Drawing.Color.Transparent
        Me.gbAuthor.Controls.Add(Me.TextBox4)
        Me.gbAuthor.Controls.Add(Me.lblAccount)
        Me.gbAuthor.Controls.Add(Me.LinkLabel2)
        Me.gbAuthor.Controls.Add(Me.LinkLabel1)
        Me.gbAuthor.Controls.Add(Me.lblWww)
        Me.gbAuthor.Controls.Add(Me.lblEmail)
        Me.gbAuthor.Controls.Add(Me.TextBox1)
        Me.gbAuthor.Controls.Add(Me.lblAuthor)
        resources.ApplyResources(Me.gbAuthor, "gbAuthor")
        Me.gbAuthor.Name = "gbAuthor"
        Me.gbAuthor.TabStop = False
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        '
        'lblAccount
        '
        resources.ApplyResources(Me.lblAccount, "lblAccount")
        Me.lblAccount.Name = "lblAccount"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'lblWww
        '
        resources.ApplyResources(Me.lblWww, "lblWww")
        Me.lblWww.Name = "lblWww"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'lblAuthor
        '
        resources.ApplyResources(Me.lblAuthor, "lblAuthor")
        Me.lblAuthor.Name = "lblAuthor"
        '
        'gbProgram
        '
        Me.gbProgram.BackColor = System.Drawing.Color.Transparent
        Me.gbProgram.Controls.Add(Me.lblProgramName)
        Me.gbProgram.Controls.Add(Me.lblVersion)
        Me.gbProgram.Controls.Add(Me.txtVersion)
        Me.gbProgram.Controls.Add(Me.txtProgramName)
        resources.ApplyResources(Me.gbProgram, "gbProgram")
        Me.gbProgram.Name = "gbProgram"
        Me.gbProgram.TabStop = False
        '
        'lblProgramName
        '
        resources.ApplyResources(Me.lblProgramName, "lblProgramName")
        Me.lblProgramName.Name = "lblProgramName"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'txtVersion
        '
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        '
        'txtProgramName
        '
        resources.ApplyResources(Me.txtProgramName, "txtProgramName")
        Me.txtProgramName.Name = "txtProgramName"
        Me.txtProgramName.ReadOnly = True
        '
        'btnUnload
        '
        Me.btnUnload.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnUnload, "btnUnload")
        Me.btnUnload.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnUnload.Name = "btnUnload"
        Me.btnUnload.UseVisualStyleBackColor = True
        '
        'btnObjednat
        '
        Me.btnObjednat.BackColor = System.Drawing.SystemColors.Control
        Me.btnObjednat.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnObjednat, "btnObjednat")
        Me.btnObjednat.Name = "btnObjednat"
        Me.btnObjednat.UseVisualStyleBackColor = True
        '
        'gbObjednatel
        '
        Me.gbObjednatel.Controls.Add(Me.lblPrice)
        Me.gbObjednatel.Controls.Add(Me.txtCenaBezDPH)
        Me.gbObjednatel.Controls.Add(Me.txtNazevFirmy)
        Me.gbObjednatel.Controls.Add(Me.txtPhone)
        Me.gbObjednatel.Controls.Add(Me.txtEmail)
        Me.gbObjednatel.Controls.Add(Me.lblPhone)
        Me.gbObjednatel.Controls.Add(Me.lblEmail2)
        Me.gbObjednatel.Controls.Add(Me.txtPSC)
        Me.gbObjednatel.Controls.Add(Me.txtMesto)
        Me.gbObjednatel.Controls.Add(Me.txtUlice)
        Me.gbObjednatel.Controls.Add(Me.lblPsc)
        Me.gbObjednatel.Controls.Add(Me.txtDIC)
        Me.gbObjednatel.Controls.Add(Me.txtIC)
        Me.gbObjednatel.Controls.Add(Me.lblCity)
        Me.gbObjednatel.Controls.Add(Me.lblStreet)
        Me.gbObjednatel.Controls.Add(Me.lblDIC)
        Me.gbObjednatel.Controls.Add(Me.lblICO)
        Me.gbObjednatel.Controls.Add(Me.lblCompany)
        Me.gbObjednatel.Controls.Add(Me.lblSurname)
        Me.gbObjednatel.Controls.Add(Me.txtJmeno)
        Me.gbObjednatel.Controls.Add(Me.lblName)
        Me.gbObjednatel.Controls.Add(Me.txtPrijmeni)
        resources.ApplyResources(Me.gbObjednatel, "gbObjednatel")
        Me.gbObjednatel.Name = "gbObjednatel"
        Me.gbObjednatel.TabStop = False
        '
        'lblPrice
        '
        resources.ApplyResources(Me.lblPrice, "lblPrice")
        Me.lblPrice.Name = "lblPrice"
        '
        'txtCenaBezDPH
        '
        resources.ApplyResources(Me.txtCenaBezDPH, "txtCenaBezDPH")
        Me.txtCenaBezDPH.Name = "txtCenaBezDPH"
        Me.txtCenaBezDPH.ReadOnly = True
        '
        'txtNazevFirmy
        '
        resources.ApplyResources(Me.txtNazevFirmy, "txtNazevFirmy")
        Me.txtNazevFirmy.Name = "txtNazevFirmy"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtPhone, "txtPhone")
        Me.txtPhone.Name = "txtPhone"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Name = "lblPhone"
        '
        'lblEmail2
        '
        resources.ApplyResources(Me.lblEmail2, "lblEmail2")
        Me.lblEmail2.Name = "lblEmail2"
        '
        'txtPSC
        '
        Me.txtPSC.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtPSC, "txtPSC")
        Me.txtPSC.Name = "txtPSC"
        '
        'txtMesto
        '
        Me.txtMesto.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtMesto, "txtMesto")
        Me.txtMesto.Name = "txtMesto"
        '
        'txtUlice
        '
        Me.txtUlice.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtUlice, "txtUlice")
        Me.txtUlice.Name = "txtUlice"
        '
        'lblPsc
        '
        resources.ApplyResources(Me.lblPsc, "lblPsc")
        Me.lblPsc.Name = "lblPsc"
        '
        'txtDIC
        '
        resources.ApplyResources(Me.txtDIC, "txtDIC")
        Me.txtDIC.Name = "txtDIC"
        '
        'txtIC
        '
        resources.ApplyResources(Me.txtIC, "txtIC")
        Me.txtIC.Name = "txtIC"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'lblStreet
        '
        resources.ApplyResources(Me.lblStreet, "lblStreet")
        Me.lblStreet.Name = "lblStreet"
        '
        'lblDIC
        '
        resources.ApplyResources(Me.lblDIC, "lblDIC")
        Me.lblDIC.Name = "lblDIC"
        '
        'lblICO
        '
        resources.ApplyResources(Me.lblICO, "lblICO")
        Me.lblICO.Name = "lblICO"
        '
        'lblCompany
        '
        resources.ApplyResources(Me.lblCompany, "lblCompany")
        Me.lblCompany.Name = "lblCompany"
        '
        'lblSurname
        '
        resources.ApplyResources(Me.lblSurname, "lblSurname")
        Me.lblSurname.Name = "lblSurname"
        '
        'txtJmeno
        '
        Me.txtJmeno.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtJmeno, "txtJmeno")
        Me.txtJmeno.Name = "txtJmeno"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'txtPrijmeni
        '
        Me.txtPrijmeni.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtPrijmeni, "txtPrijmeni")
        Me.txtPrijmeni.Name = "txtPrijmeni"
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.txtMessage, "txtMessage")
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        '
        'btnRegistFile
        '
        Me.btnRegistFile.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnRegistFile, "btnRegistFile")
        Me.btnRegistFile.Name = "btnRegistFile"
        Me.btnRegistFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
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
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.gbObjednatel)
        Me.TabPage1.Controls.Add(Me.btnObjednat)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.picBoxLinkWeb)
        Me.TabPage2.Controls.Add(Me.btnToWeb)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'picBoxLinkWeb
        '
        resources.ApplyResources(Me.picBoxLinkWeb, "picBoxLinkWeb")
        Me.picBoxLinkWeb.Name = "picBoxLinkWeb"
        Me.picBoxLinkWeb.TabStop = False
        '
        'btnToWeb
        '
        Me.btnToWeb.BackColor = System.Drawing.SystemColors.Control
        Me.btnToWeb.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnToWeb, "btnToWeb")
        Me.btnToWeb.Name = "btnToWeb"
        Me.btnToWeb.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.picBoxPayPalCZ)
        Me.TabPage3.Controls.Add(Me.picBoxPayPalGB)
        Me.TabPage3.Controls.Add(Me.picBoxPayPalEU)
        Me.TabPage3.Controls.Add(Me.picBoxPayPalUS)
        Me.TabPage3.Controls.Add(Me.picBoxLinkPayPal)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'picBoxPayPalCZ
        '
        Me.picBoxPayPalCZ.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picBoxPayPalCZ, "picBoxPayPalCZ")
        Me.picBoxPayPalCZ.Name = "picBoxPayPalCZ"
        Me.picBoxPayPalCZ.TabStop = False
        '
        'picBoxPayPalGB
        '
        Me.picBoxPayPalGB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picBoxPayPalGB, "picBoxPayPalGB")
        Me.picBoxPayPalGB.Name = "picBoxPayPalGB"
        Me.picBoxPayPalGB.TabStop = False
        '
        'picBoxPayPalEU
        '
        Me.picBoxPayPalEU.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picBoxPayPalEU, "picBoxPayPalEU")
        Me.picBoxPayPalEU.Name = "picBoxPayPalEU"
        Me.picBoxPayPalEU.TabStop = False
        '
        'picBoxPayPalUS
        '
        Me.picBoxPayPalUS.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picBoxPayPalUS, "picBoxPayPalUS")
        Me.picBoxPayPalUS.Name = "picBoxPayPalUS"
        Me.picBoxPayPalUS.TabStop = False
        '
        'picBoxLinkPayPal
        '
        resources.ApplyResources(Me.picBoxLinkPayPal, "picBoxLinkPayPal")
        Me.picBoxLinkPayPal.Name = "picBoxLinkPayPal"
        Me.picBoxLinkPayPal.TabStop = False
        '
        'frmObjednavka
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnRegistFile)
        Me.Controls.Add(Me.gbLicence)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.gbAuthor)
        Me.Controls.Add(Me.gbProgram)
        Me.Controls.Add(Me.btnUnload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmObjednavka"
        Me.gbLicence.ResumeLayout(False)
        Me.gbLicence.PerformLayout()
        Me.gbAuthor.ResumeLayout(False)
        Me.gbAuthor.PerformLayout()
        Me.gbProgram.ResumeLayout(False)
        Me.gbProgram.PerformLayout()
        Me.gbObjednatel.ResumeLayout(False)
        Me.gbObjednatel.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.picBoxLinkWeb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.picBoxPayPalCZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxPayPalGB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxPayPalEU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxPayPalUS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxLinkPayPal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbLicence As System.Windows.Forms.GroupBox
    Friend WithEvents txtOLicenci As System.Windows.Forms.TextBox
    Friend WithEvents gbAuthor As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWww As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents gbProgram As System.Windows.Forms.GroupBox
    Friend WithEvents lblProgramName As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtProgramName As System.Windows.Forms.TextBox
    Friend WithEvents btnUnload As System.Windows.Forms.Button
    Friend WithEvents btnObjednat As System.Windows.Forms.Button
    Friend WithEvents gbObjednatel As System.Windows.Forms.GroupBox
    Friend WithEvents txtPSC As System.Windows.Forms.TextBox
    Friend WithEvents txtMesto As System.Windows.Forms.TextBox
    Friend WithEvents txtUlice As System.Windows.Forms.TextBox
    Friend WithEvents lblPsc As System.Windows.Forms.Label
    Friend WithEvents txtDIC As System.Windows.Forms.TextBox
    Friend WithEvents txtIC As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents lblDIC As System.Windows.Forms.Label
    Friend WithEvents lblICO As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents txtJmeno As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtPrijmeni As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblEmail2 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtNazevFirmy As System.Windows.Forms.TextBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtCenaBezDPH As System.Windows.Forms.TextBox
    Friend WithEvents btnRegistFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnToWeb As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picBoxLinkWeb As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxLinkPayPal As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxPayPalCZ As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxPayPalGB As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxPayPalEU As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxPayPalUS As System.Windows.Forms.PictureBox

End Class
