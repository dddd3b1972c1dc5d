<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCRichRecipient
    Inherits System.Windows.Forms.UserControl

    'UserControl detalla o componentes a descartar.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCRichRecipient))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageText = New System.Windows.Forms.TabPage()
        Me.txtRecipient = New System.Windows.Forms.TextBox()
        Me.chkPrintRecipient = New System.Windows.Forms.CheckBox()
        Me.TabPageFont = New System.Windows.Forms.TabPage()
        Me.txtFontRecipient = New System.Windows.Forms.TextBox()
        Me.btnSelectFont = New System.Windows.Forms.Button()
        Me.TabPagePosition = New System.Windows.Forms.TabPage()
        Me.ucLenghtLeft = New SoltaTix.ucLenght()
        Me.ucLenghtTop = New SoltaTix.ucLenght()
        Me.lblTop = New System.Windows.Forms.Label()
        Me.lblLeft = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPageText.SuspendLayout()
        Me.TabPageFont.SuspendLayout()
        Me.TabPagePosition.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageText)
        Me.TabControl1.Controls.Add(Me.TabPageFont)
        Me.TabControl1.Controls.Add(Me.TabPagePosition)
        Me.TabControl1.ImageList = Me.ImageList1
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPageText
        '
        Me.TabPageText.Controls.Add(Me.txtRecipient)
        Me.TabPageText.Controls.Add(Me.chkPrintRecipient)
        resources.ApplyResources(Me.TabPageText, "TabPageText")
        Me.TabPageText.Name = "TabPageText"
        Me.TabPageText.UseVisualStyleBackColor = True
        '
        'txtRecipient
        '
        resources.ApplyResources(Me.txtRecipient, "txtRecipient")
        Me.txtRecipient.Name = "txtRecipient"
        '
        'chkPrintRecipient
        '
        resources.ApplyResources(Me.chkPrintRecipient, "chkPrintRecipient")
        Me.chkPrintRecipient.Name = "chkPrintRecipient"
        Me.chkPrintRecipient.UseVisualStyleBackColor = True
        '
        'TabPageFont
        '
        Me.TabPageFont.Controls.Add(Me.txtFontRecipient)
        Me.TabPageFont.Controls.Add(Me.btnSelectFont)
        resources.ApplyResources(Me.TabPageFont, "TabPageFont")
        Me.TabPageFont.Name = "TabPageFont"
        Me.TabPageFont.UseVisualStyleBackColor = True
        '
        'txtFontRecipient
        '
        resources.ApplyResources(Me.txtFontRecipient, "txtFontRecipient")
        Me.txtFontRecipient.Name = "txtFontRecipient"
        Me.txtFontRecipient.ReadOnly = True
        '
        'btnSelectFont
        '
        resources.ApplyResources(Me.btnSelectFont, "btnSelectFont")
        Me.btnSelectFont.Name = "btnSelectFont"
        Me.btnSelectFont.UseVisualStyleBackColor = True
        '
        'TabPagePosition
        '
        Me.TabPagePosition.Controls.Add(Me.ucLenghtLeft)
        Me.TabPagePosition.Controls.Add(Me.ucLenghtTop)
        Me.TabPagePosition.Controls.Add(Me.lblTop)
        Me.TabPagePosition.Controls.Add(Me.lblLeft)
        resources.ApplyResources(Me.TabPagePosition, "TabPagePosition")
        Me.TabPagePosition.Name = "TabPagePosition"
        Me.TabPagePosition.UseVisualStyleBackColor = True
        '
        'ucLenghtLeft
        '
        Me.ucLenghtLeft.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtLeft.DecimalPlaces = 2
        resources.ApplyResources(Me.ucLenghtLeft, "ucLenghtLeft")
        Me.ucLenghtLeft.Maximum_Inch_x_100 = 1000000
        Me.ucLenghtLeft.Name = "ucLenghtLeft"
        Me.ucLenghtLeft.SelectedUnit = SoltaTix.ucLenght.UnitsLenght.inch
        Me.ucLenghtLeft.Value_Inch_x_100 = 0
        '
        'ucLenghtTop
        '
        Me.ucLenghtTop.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtTop.DecimalPlaces = 2
        resources.ApplyResources(Me.ucLenghtTop, "ucLenghtTop")
        Me.ucLenghtTop.Maximum_Inch_x_100 = 1000000
        Me.ucLenghtTop.Name = "ucLenghtTop"
        Me.ucLenghtTop.SelectedUnit = SoltaTix.ucLenght.UnitsLenght.inch
        Me.ucLenghtTop.Value_Inch_x_100 = 0
        '
        'lblTop
        '
        resources.ApplyResources(Me.lblTop, "lblTop")
        Me.lblTop.Name = "lblTop"
        '
        'lblLeft
        '
        resources.ApplyResources(Me.lblLeft, "lblLeft")
        Me.lblLeft.Name = "lblLeft"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "editar.png")
        Me.ImageList1.Images.SetKeyName(1, "1270234542.png")
        Me.ImageList1.Images.SetKeyName(2, "tango_arrows_blue.png")
        '
        'UCRichRecipient
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "UCRichRecipient"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageText.ResumeLayout(False)
        Me.TabPageText.PerformLayout()
        Me.TabPageFont.ResumeLayout(False)
        Me.TabPageFont.PerformLayout()
        Me.TabPagePosition.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageText As System.Windows.Forms.TabPage
    Friend WithEvents TabPageFont As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkPrintRecipient As System.Windows.Forms.CheckBox
    Friend WithEvents TabPagePosition As System.Windows.Forms.TabPage
    Friend WithEvents ucLenghtLeft As ucLenght
    Friend WithEvents ucLenghtTop As ucLenght
    Friend WithEvents lblTop As System.Windows.Forms.Label
    Friend WithEvents lblLeft As System.Windows.Forms.Label
    Friend WithEvents txtFontRecipient As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFont As System.Windows.Forms.Button
    Friend WithEvents txtRecipient As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog

End Class
