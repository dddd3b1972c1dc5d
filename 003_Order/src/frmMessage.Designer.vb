<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessage))
        Me.gbSender = New System.Windows.Forms.GroupBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtJmeno = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.gbSender.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSender
        '
        Me.gbSender.BackColor = System.Drawing.Color.Transparent
        Me.gbSender.Controls.Add(Me.txtMessage)
        Me.gbSender.Controls.Add(Me.lblMessage)
        Me.gbSender.Controls.Add(Me.txtPhone)
        Me.gbSender.Controls.Add(Me.txtEmail)
        Me.gbSender.Controls.Add(Me.lblPhone)
        Me.gbSender.Controls.Add(Me.lblEmail)
        Me.gbSender.Controls.Add(Me.txtJmeno)
        Me.gbSender.Controls.Add(Me.lblName)
        resources.ApplyResources(Me.gbSender, "gbSender")
        Me.gbSender.Name = "gbSender"
        Me.gbSender.TabStop = false
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.txtMessage, "txtMessage")
        Me.txtMessage.Name = "txtMessage"
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.White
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
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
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
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.SystemColors.Control
        Me.btnSend.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.Name = "btnSend"
        Me.btnSend.UseVisualStyleBackColor = true
        '
        'frmMessage
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.gbSender)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmMessage"
        Me.gbSender.ResumeLayout(false)
        Me.gbSender.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents gbSender As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtJmeno As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
End Class
