<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOProgramu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOProgramu))
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.txtAutor = New System.Windows.Forms.TextBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.btnUnload = New System.Windows.Forms.Button()
        Me.txtProgramName = New System.Windows.Forms.TextBox()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.txtLicence = New System.Windows.Forms.TextBox()
        Me.lblLic = New System.Windows.Forms.Label()
        Me.gbProgram = New System.Windows.Forms.GroupBox()
        Me.txtFramework = New System.Windows.Forms.TextBox()
        Me.lblFRM = New System.Windows.Forms.Label()
        Me.gbAuthor = New System.Windows.Forms.GroupBox()
        Me.lblAccountNo = New System.Windows.Forms.TextBox()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblWWW = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.gbAboutLic = New System.Windows.Forms.GroupBox()
        Me.txtOLicenci = New System.Windows.Forms.TextBox()
        Me.btnRegistFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnObjednat = New System.Windows.Forms.Button()
        Me.btnUnreg = New System.Windows.Forms.Button()
        Me.gbProgram.SuspendLayout()
        Me.gbAuthor.SuspendLayout()
        Me.gbAboutLic.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAuthor
        '
        resources.ApplyResources(Me.lblAuthor, "lblAuthor")
        Me.lblAuthor.Name = "lblAuthor"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'txtAutor
        '
        resources.ApplyResources(Me.txtAutor, "txtAutor")
        Me.txtAutor.Name = "txtAutor"
        Me.txtAutor.ReadOnly = True
        '
        'txtVersion
        '
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        '
        'btnUnload
        '
        Me.btnUnload.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnUnload, "btnUnload")
        Me.btnUnload.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnUnload.Name = "btnUnload"
        Me.btnUnload.UseVisualStyleBackColor = False
        '
        'txtProgramName
        '
        resources.ApplyResources(Me.txtProgramName, "txtProgramName")
        Me.txtProgramName.Name = "txtProgramName"
        Me.txtProgramName.ReadOnly = True
        '
        'lblProgram
        '
        resources.ApplyResources(Me.lblProgram, "lblProgram")
        Me.lblProgram.Name = "lblProgram"
        '
        'txtLicence
        '
        resources.ApplyResources(Me.txtLicence, "txtLicence")
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.ReadOnly = True
        '
        'lblLic
        '
        resources.ApplyResources(Me.lblLic, "lblLic")
        Me.lblLic.Name = "lblLic"
        '
        'gbProgram
        '
        Me.gbProgram.BackColor = System.Drawing.Color.Transparent
        Me.gbProgram.Controls.Add(Me.txtFramework)
        Me.gbProgram.Controls.Add(Me.lblFRM)
        Me.gbProgram.Controls.Add(Me.lblProgram)
        Me.gbProgram.Controls.Add(Me.txtLicence)
        Me.gbProgram.Controls.Add(Me.lblVersion)
        Me.gbProgram.Controls.Add(Me.lblLic)
        Me.gbProgram.Controls.Add(Me.txtVersion)
        Me.gbProgram.Controls.Add(Me.txtProgramName)
        resources.ApplyResources(Me.gbProgram, "gbProgram")
        Me.gbProgram.Name = "gbProgram"
        Me.gbProgram.TabStop = False
        '
        'txtFramework
        '
        resources.ApplyResources(Me.txtFramework, "txtFramework")
        Me.txtFramework.Name = "txtFramework"
        Me.txtFramework.ReadOnly = True
        '
        'lblFRM
        '
        resources.ApplyResources(Me.lblFRM, "lblFRM")
        Me.lblFRM.Name = "lblFRM"
        '
        'gbAuthor
        '
        Me.gbAuthor.BackColor = System.Drawing.Color.Transparent
        Me.gbAuthor.Controls.Add(Me.lblAccountNo)
        Me.gbAuthor.Controls.Add(Me.lblAccount)
        Me.gbAuthor.Controls.Add(Me.LinkLabel2)
        Me.gbAuthor.Controls.Add(Me.LinkLabel1)
        Me.gbAuthor.Controls.Add(Me.lblWWW)
        Me.gbAuthor.Controls.Add(Me.lblEmail)
        Me.gbAuthor.Controls.Add(Me.txtAutor)
        Me.gbAuthor.Controls.Add(Me.lblAuthor)
        resources.ApplyResources(Me.gbAuthor, "gbAuthor")
        Me.gbAuthor.Name = "gbAuthor"
        Me.gbAuthor.TabStop = False
        '
        'lblAccountNo
        '
        resources.ApplyResources(Me.lblAccountNo, "lblAccountNo")
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.ReadOnly = True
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
        'lblWWW
        '
        resources.ApplyResources(Me.lblWWW, "lblWWW")
        Me.lblWWW.Name = "lblWWW"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
        '
        'gbAboutLic
        '
        Me.gbAboutLic.BackColor = System.Drawing.Color.Transparent
        Me.gbAboutLic.Controls.Add(Me.txtOLicenci)
        resources.ApplyResources(Me.gbAboutLic, "gbAboutLic")
        Me.gbAboutLic.Name = "gbAboutLic"
        Me.gbAboutLic.TabStop = False
        '
        'txtOLicenci
        '
        resources.ApplyResources(Me.txtOLicenci, "txtOLicenci")
        Me.txtOLicenci.Name = "txtOLicenci"
        Me.txtOLicenci.ReadOnly = True
        '
        'btnRegistFile
        '
        Me.btnRegistFile.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnRegistFile, "btnRegistFile")
        Me.btnRegistFile.Name = "btnRegistFile"
        Me.btnRegistFile.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnObjednat
        '
        Me.btnObjednat.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnObjednat, "btnObjednat")
        Me.btnObjednat.Name = "btnObjednat"
        Me.btnObjednat.UseVisualStyleBackColor = False
        '
        'btnUnreg
        '
        Me.btnUnreg.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnUnreg, "btnUnreg")
        Me.btnUnreg.Name = "btnUnreg"
        Me.btnUnreg.UseVisualStyleBackColor = False
        '
        'frmOProgramu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.btnUnreg)
        Me.Controls.Add(Me.btnObjednat)
        Me.Controls.Add(Me.btnRegistFile)
        Me.Controls.Add(Me.gbAboutLic)
        Me.Controls.Add(Me.gbAuthor)
        Me.Controls.Add(Me.gbProgram)
        Me.Controls.Add(Me.btnUnload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmOProgramu"
        Me.Opacity = 0.85R
        Me.gbProgram.ResumeLayout(False)
        Me.gbProgram.PerformLayout()
        Me.gbAuthor.ResumeLayout(False)
        Me.gbAuthor.PerformLayout()
        Me.gbAboutLic.ResumeLayout(False)
        Me.gbAboutLic.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtAutor As System.Windows.Forms.TextBox
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents btnUnload As System.Windows.Forms.Button
    Friend WithEvents txtProgramName As System.Windows.Forms.TextBox
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents txtLicence As System.Windows.Forms.TextBox
    Friend WithEvents lblLic As System.Windows.Forms.Label
    Friend WithEvents gbProgram As System.Windows.Forms.GroupBox
    Friend WithEvents gbAuthor As System.Windows.Forms.GroupBox
    Friend WithEvents lblWWW As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents gbAboutLic As System.Windows.Forms.GroupBox
    Friend WithEvents txtOLicenci As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents btnRegistFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFRM As System.Windows.Forms.Label
    Friend WithEvents txtFramework As System.Windows.Forms.TextBox
    Friend WithEvents btnObjednat As System.Windows.Forms.Button
    Friend WithEvents btnUnreg As System.Windows.Forms.Button

End Class
