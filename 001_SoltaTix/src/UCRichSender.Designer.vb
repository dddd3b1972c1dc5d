<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCRichSender
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCRichSender))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageText = New System.Windows.Forms.TabPage()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.chkPrintSender = New System.Windows.Forms.CheckBox()
        Me.TabPageFont = New System.Windows.Forms.TabPage()
        Me.txtFontSender = New System.Windows.Forms.TextBox()
        Me.btnSelectFontSender = New System.Windows.Forms.Button()
        Me.TabPagePosition = New System.Windows.Forms.TabPage()
        Me.ucLenghtLeftSender = New SoltaTix.ucLenght()
        Me.ucLenghtTopSender = New SoltaTix.ucLenght()
        Me.lblTopSender = New System.Windows.Forms.Label()
        Me.lblLeftSender = New System.Windows.Forms.Label()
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
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPageText)
        Me.TabControl1.Controls.Add(Me.TabPageFont)
        Me.TabControl1.Controls.Add(Me.TabPagePosition)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPageText
        '
        resources.ApplyResources(Me.TabPageText, "TabPageText")
        Me.TabPageText.Controls.Add(Me.txtSender)
        Me.TabPageText.Controls.Add(Me.chkPrintSender)
        Me.TabPageText.Name = "TabPageText"
        Me.TabPageText.UseVisualStyleBackColor = True
        '
        'txtSender
        '
        resources.ApplyResources(Me.txtSender, "txtSender")
        Me.txtSender.Name = "txtSender"
        '
        'chkPrintSender
        '
        resources.ApplyResources(Me.chkPrintSender, "chkPrintSender")
        Me.chkPrintSender.Name = "chkPrintSender"
        Me.chkPrintSender.UseVisualStyleBackColor = True
        '
        'TabPageFont
        '
        resources.ApplyResources(Me.TabPageFont, "TabPageFont")
        Me.TabPageFont.Controls.Add(Me.txtFontSender)
        Me.TabPageFont.Controls.Add(Me.btnSelectFontSender)
        Me.TabPageFont.Name = "TabPageFont"
        Me.TabPageFont.UseVisualStyleBackColor = True
        '
        'txtFontSender
        '
        resources.ApplyResources(Me.txtFontSender, "txtFontSender")
        Me.txtFontSender.Name = "txtFontSender"
        Me.txtFontSender.ReadOnly = True
        '
        'btnSelectFontSender
        '
        resources.ApplyResources(Me.btnSelectFontSender, "btnSelectFontSender")
        Me.btnSelectFontSender.Name = "btnSelectFontSender"
        Me.btnSelectFontSender.UseVisualStyleBackColor = True
        '
        'TabPagePosition
        '
        resources.ApplyResources(Me.TabPagePosition, "TabPagePosition")
        Me.TabPagePosition.Controls.Add(Me.ucLenghtLeftSender)
        Me.TabPagePosition.Controls.Add(Me.ucLenghtTopSender)
        Me.TabPagePosition.Controls.Add(Me.lblTopSender)
        Me.TabPagePosition.Controls.Add(Me.lblLeftSender)
        Me.TabPagePosition.Name = "TabPagePosition"
        Me.TabPagePosition.UseVisualStyleBackColor = True
        '
        'ucLenghtLeftSender
        '
        resources.ApplyResources(Me.ucLenghtLeftSender, "ucLenghtLeftSender")
        Me.ucLenghtLeftSender.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtLeftSender.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtLeftSender.DecimalPlaces = 2
        Me.ucLenghtLeftSender.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtLeftSender.Name = "ucLenghtLeftSender"
        Me.ucLenghtLeftSender.SelectedUnit = SoltaTix.ucLenght.UnitsLenght.inch
        Me.ucLenghtLeftSender.Value_Inch_x_100 = 0R
        '
        'ucLenghtTopSender
        '
        resources.ApplyResources(Me.ucLenghtTopSender, "ucLenghtTopSender")
        Me.ucLenghtTopSender.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtTopSender.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtTopSender.DecimalPlaces = 2
        Me.ucLenghtTopSender.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtTopSender.Name = "ucLenghtTopSender"
        Me.ucLenghtTopSender.SelectedUnit = SoltaTix.ucLenght.UnitsLenght.inch
        Me.ucLenghtTopSender.Value_Inch_x_100 = 0R
        '
        'lblTopSender
        '
        resources.ApplyResources(Me.lblTopSender, "lblTopSender")
        Me.lblTopSender.Name = "lblTopSender"
        '
        'lblLeftSender
        '
        resources.ApplyResources(Me.lblLeftSender, "lblLeftSender")
        Me.lblLeftSender.Name = "lblLeftSender"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "editar.png")
        Me.ImageList1.Images.SetKeyName(1, "1270234542.png")
        Me.ImageList1.Images.SetKeyName(2, "tango_arrows_blue.png")
        '
        'UCRichSender
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "UCRichSender"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageText.ResumeLayout(False)
        Me.TabPageText.PerformLayout()
        Me.TabPageFont.ResumeLayout(False)
        Me.TabPageFont.PerformLayout()
        Me.TabPagePosition.ResumeLayout(False)
        Me.TabPagePosition.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageText As System.Windows.Forms.TabPage
    Friend WithEvents TabPageFont As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkPrintSender As System.Windows.Forms.CheckBox
    Friend WithEvents TabPagePosition As System.Windows.Forms.TabPage
    Friend WithEvents ucLenghtLeftSender As SoltaTix.ucLenght
    Friend WithEvents ucLenghtTopSender As SoltaTix.ucLenght
    Friend WithEvents lblTopSender As System.Windows.Forms.Label
    Friend WithEvents lblLeftSender As System.Windows.Forms.Label
    Friend WithEvents txtFontSender As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFontSender As System.Windows.Forms.Button
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog

End Class
