<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReklama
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReklama))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblNotLikeAdvert = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOProgramu = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnObjednat = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblNotLikeAdvert
        '
        Me.lblNotLikeAdvert.BackColor = System.Drawing.Color.DeepSkyBlue
        resources.ApplyResources(Me.lblNotLikeAdvert, "lblNotLikeAdvert")
        Me.lblNotLikeAdvert.Name = "lblNotLikeAdvert"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOProgramu
        '
        Me.btnOProgramu.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOProgramu, "btnOProgramu")
        Me.btnOProgramu.Name = "btnOProgramu"
        Me.btnOProgramu.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'btnObjednat
        '
        Me.btnObjednat.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnObjednat, "btnObjednat")
        Me.btnObjednat.Name = "btnObjednat"
        Me.btnObjednat.UseVisualStyleBackColor = True
        '
        'frmReklama
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = Global.Order.My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.ControlBox = False
        Me.Controls.Add(Me.btnObjednat)
        Me.Controls.Add(Me.btnOProgramu)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblNotLikeAdvert)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmReklama"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblNotLikeAdvert As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOProgramu As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnObjednat As System.Windows.Forms.Button
End Class
