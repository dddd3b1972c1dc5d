<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabels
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
        Me.AddreesEdit1 = New PrintEnvelopeVisual.addreesEdit()
        Me.gbPage = New System.Windows.Forms.GroupBox()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.cbPages = New System.Windows.Forms.ComboBox()
        Me.lblPageWidth = New System.Windows.Forms.Label()
        Me.ulPageWidth = New SoltaTix.ucLenght()
        Me.lblPageHeight = New System.Windows.Forms.Label()
        Me.ulPageHeight = New SoltaTix.ucLenght()
        Me.lblLeftCorner = New System.Windows.Forms.Label()
        Me.ulLeftCorner = New SoltaTix.ucLenght()
        Me.lblUpCorner = New System.Windows.Forms.Label()
        Me.ulUpCorner = New SoltaTix.ucLenght()
        Me.lblColumnsDistanc = New System.Windows.Forms.Label()
        Me.ulColumnsDistanc = New SoltaTix.ucLenght()
        Me.lblRowsDistanc = New System.Windows.Forms.Label()
        Me.ulRowsDistanc = New SoltaTix.ucLenght()
        Me.lblColumnsCount = New System.Windows.Forms.Label()
        Me.nudColumnsCount = New System.Windows.Forms.NumericUpDown()
        Me.lblRowsCount = New System.Windows.Forms.Label()
        Me.nudRowsCount = New System.Windows.Forms.NumericUpDown()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.gbText = New System.Windows.Forms.GroupBox()
        Me.txtDefaultText = New System.Windows.Forms.TextBox()
        Me.LabelsSelection1 = New PrintEnvelopeVisual.LabelsSelection()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.gbPage.SuspendLayout()
        CType(Me.nudColumnsCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRowsCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbText.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddreesEdit1
        '
        Me.AddreesEdit1.Location = New System.Drawing.Point(12, 12)
        Me.AddreesEdit1.Name = "AddreesEdit1"
        Me.AddreesEdit1.Size = New System.Drawing.Size(330, 620)
        Me.AddreesEdit1.TabIndex = 0
        '
        'gbPage
        '
        Me.gbPage.Controls.Add(Me.lblPage)
        Me.gbPage.Controls.Add(Me.cbPages)
        Me.gbPage.Controls.Add(Me.lblPageWidth)
        Me.gbPage.Controls.Add(Me.ulPageWidth)
        Me.gbPage.Controls.Add(Me.lblPageHeight)
        Me.gbPage.Controls.Add(Me.ulPageHeight)
        Me.gbPage.Controls.Add(Me.lblLeftCorner)
        Me.gbPage.Controls.Add(Me.ulLeftCorner)
        Me.gbPage.Controls.Add(Me.lblUpCorner)
        Me.gbPage.Controls.Add(Me.ulUpCorner)
        Me.gbPage.Controls.Add(Me.lblColumnsDistanc)
        Me.gbPage.Controls.Add(Me.ulColumnsDistanc)
        Me.gbPage.Controls.Add(Me.lblRowsDistanc)
        Me.gbPage.Controls.Add(Me.ulRowsDistanc)
        Me.gbPage.Controls.Add(Me.lblColumnsCount)
        Me.gbPage.Controls.Add(Me.nudColumnsCount)
        Me.gbPage.Controls.Add(Me.lblRowsCount)
        Me.gbPage.Controls.Add(Me.nudRowsCount)
        Me.gbPage.Controls.Add(Me.lblFont)
        Me.gbPage.Controls.Add(Me.lblFontName)
        Me.gbPage.Controls.Add(Me.btnFont)
        Me.gbPage.Controls.Add(Me.btnSave)
        Me.gbPage.Location = New System.Drawing.Point(354, 12)
        Me.gbPage.Name = "gbPage"
        Me.gbPage.Size = New System.Drawing.Size(270, 400)
        Me.gbPage.TabIndex = 1
        Me.gbPage.Text = "Label sheet"
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(10, 26)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(110, 20)
        Me.lblPage.TabIndex = 2
        Me.lblPage.Text = "Format"
        '
        'cbPages
        '
        Me.cbPages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPages.FormattingEnabled = True
        Me.cbPages.Location = New System.Drawing.Point(130, 22)
        Me.cbPages.Name = "cbPages"
        Me.cbPages.Size = New System.Drawing.Size(126, 21)
        Me.cbPages.TabIndex = 3
        '
        'lblPageWidth
        '
        Me.lblPageWidth.Location = New System.Drawing.Point(10, 58)
        Me.lblPageWidth.Name = "lblPageWidth"
        Me.lblPageWidth.Size = New System.Drawing.Size(115, 20)
        Me.lblPageWidth.TabIndex = 4
        Me.lblPageWidth.Text = "Page width"
        '
        'ulPageWidth
        '
        Me.ulPageWidth.Location = New System.Drawing.Point(130, 56)
        Me.ulPageWidth.Name = "ulPageWidth"
        Me.ulPageWidth.Size = New System.Drawing.Size(114, 24)
        Me.ulPageWidth.TabIndex = 5
        '
        'lblPageHeight
        '
        Me.lblPageHeight.Location = New System.Drawing.Point(10, 88)
        Me.lblPageHeight.Name = "lblPageHeight"
        Me.lblPageHeight.Size = New System.Drawing.Size(115, 20)
        Me.lblPageHeight.TabIndex = 6
        Me.lblPageHeight.Text = "Page height"
        '
        'ulPageHeight
        '
        Me.ulPageHeight.Location = New System.Drawing.Point(130, 86)
        Me.ulPageHeight.Name = "ulPageHeight"
        Me.ulPageHeight.Size = New System.Drawing.Size(114, 24)
        Me.ulPageHeight.TabIndex = 7
        '
        'lblLeftCorner
        '
        Me.lblLeftCorner.Location = New System.Drawing.Point(10, 118)
        Me.lblLeftCorner.Name = "lblLeftCorner"
        Me.lblLeftCorner.Size = New System.Drawing.Size(115, 20)
        Me.lblLeftCorner.TabIndex = 8
        Me.lblLeftCorner.Text = "Left offset"
        '
        'ulLeftCorner
        '
        Me.ulLeftCorner.Location = New System.Drawing.Point(130, 116)
        Me.ulLeftCorner.Name = "ulLeftCorner"
        Me.ulLeftCorner.Size = New System.Drawing.Size(114, 24)
        Me.ulLeftCorner.TabIndex = 9
        '
        'lblUpCorner
        '
        Me.lblUpCorner.Location = New System.Drawing.Point(10, 148)
        Me.lblUpCorner.Name = "lblUpCorner"
        Me.lblUpCorner.Size = New System.Drawing.Size(115, 20)
        Me.lblUpCorner.TabIndex = 10
        Me.lblUpCorner.Text = "Top offset"
        '
        'ulUpCorner
        '
        Me.ulUpCorner.Location = New System.Drawing.Point(130, 146)
        Me.ulUpCorner.Name = "ulUpCorner"
        Me.ulUpCorner.Size = New System.Drawing.Size(114, 24)
        Me.ulUpCorner.TabIndex = 11
        '
        'lblColumnsDistanc
        '
        Me.lblColumnsDistanc.Location = New System.Drawing.Point(10, 178)
        Me.lblColumnsDistanc.Name = "lblColumnsDistanc"
        Me.lblColumnsDistanc.Size = New System.Drawing.Size(115, 20)
        Me.lblColumnsDistanc.TabIndex = 12
        Me.lblColumnsDistanc.Text = "Column distance"
        '
        'ulColumnsDistanc
        '
        Me.ulColumnsDistanc.Location = New System.Drawing.Point(130, 176)
        Me.ulColumnsDistanc.Name = "ulColumnsDistanc"
        Me.ulColumnsDistanc.Size = New System.Drawing.Size(114, 24)
        Me.ulColumnsDistanc.TabIndex = 13
        '
        'lblRowsDistanc
        '
        Me.lblRowsDistanc.Location = New System.Drawing.Point(10, 208)
        Me.lblRowsDistanc.Name = "lblRowsDistanc"
        Me.lblRowsDistanc.Size = New System.Drawing.Size(115, 20)
        Me.lblRowsDistanc.TabIndex = 14
        Me.lblRowsDistanc.Text = "Row distance"
        '
        'ulRowsDistanc
        '
        Me.ulRowsDistanc.Location = New System.Drawing.Point(130, 206)
        Me.ulRowsDistanc.Name = "ulRowsDistanc"
        Me.ulRowsDistanc.Size = New System.Drawing.Size(114, 24)
        Me.ulRowsDistanc.TabIndex = 15
        '
        'lblColumnsCount
        '
        Me.lblColumnsCount.Location = New System.Drawing.Point(10, 238)
        Me.lblColumnsCount.Name = "lblColumnsCount"
        Me.lblColumnsCount.Size = New System.Drawing.Size(115, 20)
        Me.lblColumnsCount.TabIndex = 16
        Me.lblColumnsCount.Text = "Columns"
        '
        'nudColumnsCount
        '
        Me.nudColumnsCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColumnsCount.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudColumnsCount.Location = New System.Drawing.Point(130, 236)
        Me.nudColumnsCount.Name = "nudColumnsCount"
        Me.nudColumnsCount.Size = New System.Drawing.Size(60, 20)
        Me.nudColumnsCount.TabIndex = 17
        '
        'lblRowsCount
        '
        Me.lblRowsCount.Location = New System.Drawing.Point(10, 268)
        Me.lblRowsCount.Name = "lblRowsCount"
        Me.lblRowsCount.Size = New System.Drawing.Size(115, 20)
        Me.lblRowsCount.TabIndex = 18
        Me.lblRowsCount.Text = "Rows"
        '
        'nudRowsCount
        '
        Me.nudRowsCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRowsCount.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudRowsCount.Location = New System.Drawing.Point(130, 266)
        Me.nudRowsCount.Name = "nudRowsCount"
        Me.nudRowsCount.Size = New System.Drawing.Size(60, 20)
        Me.nudRowsCount.TabIndex = 19
        '
        'lblFont
        '
        Me.lblFont.Location = New System.Drawing.Point(10, 298)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(115, 20)
        Me.lblFont.TabIndex = 20
        Me.lblFont.Text = "Font"
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(130, 294)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(126, 26)
        Me.btnFont.TabIndex = 21
        Me.btnFont.Text = "Font..."
        '
        'lblFontName
        '
        Me.lblFontName.Location = New System.Drawing.Point(10, 324)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(246, 20)
        Me.lblFontName.TabIndex = 22
        Me.lblFontName.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(130, 354)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(126, 26)
        Me.btnSave.TabIndex = 23
        Me.btnSave.Text = "Save format"
        '
        'gbText
        '
        Me.gbText.Controls.Add(Me.txtDefaultText)
        Me.gbText.Location = New System.Drawing.Point(354, 424)
        Me.gbText.Name = "gbText"
        Me.gbText.Size = New System.Drawing.Size(270, 208)
        Me.gbText.TabIndex = 24
        Me.gbText.Text = "Default text"
        '
        'txtDefaultText
        '
        Me.txtDefaultText.Multiline = True
        Me.txtDefaultText.Location = New System.Drawing.Point(10, 20)
        Me.txtDefaultText.Name = "txtDefaultText"
        Me.txtDefaultText.Size = New System.Drawing.Size(250, 178)
        Me.txtDefaultText.TabIndex = 25
        '
        'LabelsSelection1
        '
        Me.LabelsSelection1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelsSelection1.Location = New System.Drawing.Point(636, 12)
        Me.LabelsSelection1.Name = "LabelsSelection1"
        Me.LabelsSelection1.Size = New System.Drawing.Size(412, 620)
        Me.LabelsSelection1.TabIndex = 26
        '
        'lblHint
        '
        Me.lblHint.Location = New System.Drawing.Point(12, 642)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(760, 30)
        Me.lblHint.TabIndex = 27
        Me.lblHint.Text = "Click a label to print it or not. Drag an address from the address book, or an image file, onto a label."
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(852, 644)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(94, 26)
        Me.btnPrint.TabIndex = 28
        Me.btnPrint.Text = "Print..."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(954, 644)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(94, 26)
        Me.btnClose.TabIndex = 29
        Me.btnClose.Text = "Close"
        '
        'frmLabels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1060, 682)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.LabelsSelection1)
        Me.Controls.Add(Me.gbText)
        Me.Controls.Add(Me.gbPage)
        Me.Controls.Add(Me.AddreesEdit1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmLabels"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Labels"
        Me.gbPage.ResumeLayout(False)
        CType(Me.nudColumnsCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRowsCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbText.ResumeLayout(False)
        Me.gbText.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddreesEdit1 As PrintEnvelopeVisual.addreesEdit
    Friend WithEvents gbPage As System.Windows.Forms.GroupBox
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents cbPages As System.Windows.Forms.ComboBox
    Friend WithEvents lblPageWidth As System.Windows.Forms.Label
    Friend WithEvents ulPageWidth As SoltaTix.ucLenght
    Friend WithEvents lblPageHeight As System.Windows.Forms.Label
    Friend WithEvents ulPageHeight As SoltaTix.ucLenght
    Friend WithEvents lblLeftCorner As System.Windows.Forms.Label
    Friend WithEvents ulLeftCorner As SoltaTix.ucLenght
    Friend WithEvents lblUpCorner As System.Windows.Forms.Label
    Friend WithEvents ulUpCorner As SoltaTix.ucLenght
    Friend WithEvents lblColumnsDistanc As System.Windows.Forms.Label
    Friend WithEvents ulColumnsDistanc As SoltaTix.ucLenght
    Friend WithEvents lblRowsDistanc As System.Windows.Forms.Label
    Friend WithEvents ulRowsDistanc As SoltaTix.ucLenght
    Friend WithEvents lblColumnsCount As System.Windows.Forms.Label
    Friend WithEvents nudColumnsCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRowsCount As System.Windows.Forms.Label
    Friend WithEvents nudRowsCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents gbText As System.Windows.Forms.GroupBox
    Friend WithEvents txtDefaultText As System.Windows.Forms.TextBox
    Friend WithEvents LabelsSelection1 As PrintEnvelopeVisual.LabelsSelection
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
End Class
