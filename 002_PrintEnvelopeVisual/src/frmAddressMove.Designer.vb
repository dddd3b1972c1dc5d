<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressMove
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddressMove))
        Me.AddreesEdit1 = New PrintEnvelopeVisual.addreesEdit
        Me.AddreesEdit2 = New PrintEnvelopeVisual.addreesEdit
        Me.btnLeftToRight = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnRigtToLeft = New System.Windows.Forms.Button
        Me.txtDescription = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'AddreesEdit1
        '
        Me.AddreesEdit1.AllowDrop = True
        Me.AddreesEdit1.BackColor = System.Drawing.SystemColors.Info
        Me.AddreesEdit1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.AddreesEdit1, "AddreesEdit1")
        Me.AddreesEdit1.Name = "AddreesEdit1"
        Me.AddreesEdit1.SelectionOnly = False
        '
        'AddreesEdit2
        '
        Me.AddreesEdit2.AllowDrop = True
        Me.AddreesEdit2.BackColor = System.Drawing.SystemColors.Info
        Me.AddreesEdit2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.AddreesEdit2, "AddreesEdit2")
        Me.AddreesEdit2.Name = "AddreesEdit2"
        Me.AddreesEdit2.SelectionOnly = False
        '
        'btnLeftToRight
        '
        Me.btnLeftToRight.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnLeftToRight, "btnLeftToRight")
        Me.btnLeftToRight.Name = "btnLeftToRight"
        Me.btnLeftToRight.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnRigtToLeft
        '
        Me.btnRigtToLeft.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnRigtToLeft, "btnRigtToLeft")
        Me.btnRigtToLeft.Name = "btnRigtToLeft"
        Me.btnRigtToLeft.UseVisualStyleBackColor = False
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.txtDescription, "txtDescription")
        Me.txtDescription.Name = "txtDescription"
        '
        'frmAddressMove
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.btnRigtToLeft)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLeftToRight)
        Me.Controls.Add(Me.AddreesEdit2)
        Me.Controls.Add(Me.AddreesEdit1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmAddressMove"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddreesEdit1 As PrintEnvelopeVisual.addreesEdit
    Friend WithEvents AddreesEdit2 As PrintEnvelopeVisual.addreesEdit
    Friend WithEvents btnLeftToRight As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnRigtToLeft As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.Label
End Class
