<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DayOfMonth
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.PanelDay = New System.Windows.Forms.Panel()
        Me.lblDayNumber = New System.Windows.Forms.Label()
        Me.PanelDay.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelDay
        '
        Me.PanelDay.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.PanelDay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelDay.Controls.Add(Me.lblDayNumber)
        Me.PanelDay.Location = New System.Drawing.Point(6, 4)
        Me.PanelDay.Name = "PanelDay"
        Me.PanelDay.Size = New System.Drawing.Size(57, 38)
        Me.PanelDay.TabIndex = 0
        '
        'lblDayNumber
        '
        Me.lblDayNumber.Enabled = False
        Me.lblDayNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDayNumber.Location = New System.Drawing.Point(3, 0)
        Me.lblDayNumber.Name = "lblDayNumber"
        Me.lblDayNumber.Size = New System.Drawing.Size(47, 34)
        Me.lblDayNumber.TabIndex = 0
        Me.lblDayNumber.Text = "10"
        Me.lblDayNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DayOfMonth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.PanelDay)
        Me.Name = "DayOfMonth"
        Me.Size = New System.Drawing.Size(68, 48)
        Me.PanelDay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelDay As System.Windows.Forms.Panel
    Friend WithEvents lblDayNumber As System.Windows.Forms.Label

End Class
