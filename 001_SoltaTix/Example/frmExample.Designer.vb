<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExample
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSender = New System.Windows.Forms.Label()
        Me.UcRichSender1 = New SoltaTix.UCRichSender()
        Me.lblRecipient = New System.Windows.Forms.Label()
        Me.UcRichRecipient1 = New SoltaTix.UCRichRecipient()
        Me.lblLenght = New System.Windows.Forms.Label()
        Me.UcLenght1 = New SoltaTix.ucLenght()
        Me.chkMM = New System.Windows.Forms.CheckBox()
        Me.lblPages = New System.Windows.Forms.Label()
        Me.UcNavigateCount1 = New SoltaTix.UCNavigateCount()
        Me.NoStyleProgressBar1 = New SoltaTix.NoStyleProgressBar()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.UcDaysInMonthSelector1 = New SoltaTix.UCDaysInMonthSelector()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSender
        '
        Me.lblSender.AutoSize = True
        Me.lblSender.Location = New System.Drawing.Point(12, 9)
        Me.lblSender.Name = "lblSender"
        Me.lblSender.Text = "Sender (UCRichSender)"
        '
        'UcRichSender1
        '
        Me.UcRichSender1.Location = New System.Drawing.Point(12, 28)
        Me.UcRichSender1.Name = "UcRichSender1"
        Me.UcRichSender1.Size = New System.Drawing.Size(340, 170)
        Me.UcRichSender1.TabIndex = 0
        '
        'lblRecipient
        '
        Me.lblRecipient.AutoSize = True
        Me.lblRecipient.Location = New System.Drawing.Point(380, 9)
        Me.lblRecipient.Name = "lblRecipient"
        Me.lblRecipient.Text = "Recipient (UCRichRecipient)"
        '
        'UcRichRecipient1
        '
        Me.UcRichRecipient1.Location = New System.Drawing.Point(380, 28)
        Me.UcRichRecipient1.Name = "UcRichRecipient1"
        Me.UcRichRecipient1.Size = New System.Drawing.Size(340, 170)
        Me.UcRichRecipient1.TabIndex = 1
        '
        'lblLenght
        '
        Me.lblLenght.AutoSize = True
        Me.lblLenght.Location = New System.Drawing.Point(12, 218)
        Me.lblLenght.Name = "lblLenght"
        Me.lblLenght.Text = "Length (ucLenght):"
        '
        'UcLenght1
        '
        Me.UcLenght1.Location = New System.Drawing.Point(140, 213)
        Me.UcLenght1.Name = "UcLenght1"
        Me.UcLenght1.Size = New System.Drawing.Size(114, 24)
        Me.UcLenght1.TabIndex = 2
        '
        'chkMM
        '
        Me.chkMM.AutoSize = True
        Me.chkMM.Location = New System.Drawing.Point(270, 216)
        Me.chkMM.Name = "chkMM"
        Me.chkMM.TabIndex = 3
        Me.chkMM.Text = "Millimetres"
        '
        'lblPages
        '
        Me.lblPages.AutoSize = True
        Me.lblPages.Location = New System.Drawing.Point(12, 258)
        Me.lblPages.Name = "lblPages"
        Me.lblPages.Text = "Pages (UCNavigateCount):"
        '
        'UcNavigateCount1
        '
        Me.UcNavigateCount1.Location = New System.Drawing.Point(180, 250)
        Me.UcNavigateCount1.Name = "UcNavigateCount1"
        Me.UcNavigateCount1.TabIndex = 4
        '
        'NoStyleProgressBar1
        '
        Me.NoStyleProgressBar1.Location = New System.Drawing.Point(480, 254)
        Me.NoStyleProgressBar1.Name = "NoStyleProgressBar1"
        Me.NoStyleProgressBar1.Size = New System.Drawing.Size(240, 23)
        Me.NoStyleProgressBar1.TabIndex = 5
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.Location = New System.Drawing.Point(12, 296)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Text = "Month"
        '
        'UcDaysInMonthSelector1
        '
        Me.UcDaysInMonthSelector1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UcDaysInMonthSelector1.Location = New System.Drawing.Point(12, 315)
        Me.UcDaysInMonthSelector1.Name = "UcDaysInMonthSelector1"
        Me.UcDaysInMonthSelector1.TabIndex = 6
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(580, 590)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(140, 30)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print envelope..."
        '
        'frmExample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(736, 636)
        Me.Controls.Add(Me.lblSender)
        Me.Controls.Add(Me.UcRichSender1)
        Me.Controls.Add(Me.lblRecipient)
        Me.Controls.Add(Me.UcRichRecipient1)
        Me.Controls.Add(Me.lblLenght)
        Me.Controls.Add(Me.UcLenght1)
        Me.Controls.Add(Me.chkMM)
        Me.Controls.Add(Me.lblPages)
        Me.Controls.Add(Me.UcNavigateCount1)
        Me.Controls.Add(Me.NoStyleProgressBar1)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.UcDaysInMonthSelector1)
        Me.Controls.Add(Me.btnPrint)
        Me.Name = "frmExample"
        Me.Text = "SoltaTix example"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSender As System.Windows.Forms.Label
    Friend WithEvents UcRichSender1 As SoltaTix.UCRichSender
    Friend WithEvents lblRecipient As System.Windows.Forms.Label
    Friend WithEvents UcRichRecipient1 As SoltaTix.UCRichRecipient
    Friend WithEvents lblLenght As System.Windows.Forms.Label
    Friend WithEvents UcLenght1 As SoltaTix.ucLenght
    Friend WithEvents chkMM As System.Windows.Forms.CheckBox
    Friend WithEvents lblPages As System.Windows.Forms.Label
    Friend WithEvents UcNavigateCount1 As SoltaTix.UCNavigateCount
    Friend WithEvents NoStyleProgressBar1 As SoltaTix.NoStyleProgressBar
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents UcDaysInMonthSelector1 As SoltaTix.UCDaysInMonthSelector
    Friend WithEvents btnPrint As System.Windows.Forms.Button

End Class
