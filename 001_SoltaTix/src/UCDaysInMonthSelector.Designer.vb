<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCDaysInMonthSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCDaysInMonthSelector))
        Me.lblMonday = New System.Windows.Forms.Label()
        Me.lblTuesday = New System.Windows.Forms.Label()
        Me.lblWednesday = New System.Windows.Forms.Label()
        Me.lblThursday = New System.Windows.Forms.Label()
        Me.lblFriday = New System.Windows.Forms.Label()
        Me.lblSaturday = New System.Windows.Forms.Label()
        Me.lblSunday = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMonday
        '
        resources.ApplyResources(Me.lblMonday, "lblMonday")
        Me.lblMonday.Name = "lblMonday"
        '
        'lblTuesday
        '
        resources.ApplyResources(Me.lblTuesday, "lblTuesday")
        Me.lblTuesday.Name = "lblTuesday"
        '
        'lblWednesday
        '
        resources.ApplyResources(Me.lblWednesday, "lblWednesday")
        Me.lblWednesday.Name = "lblWednesday"
        '
        'lblThursday
        '
        resources.ApplyResources(Me.lblThursday, "lblThursday")
        Me.lblThursday.Name = "lblThursday"
        '
        'lblFriday
        '
        resources.ApplyResources(Me.lblFriday, "lblFriday")
        Me.lblFriday.Name = "lblFriday"
        '
        'lblSaturday
        '
        resources.ApplyResources(Me.lblSaturday, "lblSaturday")
        Me.lblSaturday.Name = "lblSaturday"
        '
        'lblSunday
        '
        resources.ApplyResources(Me.lblSunday, "lblSunday")
        Me.lblSunday.Name = "lblSunday"
        '
        'UCDaysInMonthSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.lblSunday)
        Me.Controls.Add(Me.lblSaturday)
        Me.Controls.Add(Me.lblFriday)
        Me.Controls.Add(Me.lblThursday)
        Me.Controls.Add(Me.lblWednesday)
        Me.Controls.Add(Me.lblTuesday)
        Me.Controls.Add(Me.lblMonday)
        Me.Name = "UCDaysInMonthSelector"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMonday As System.Windows.Forms.Label
    Friend WithEvents lblTuesday As System.Windows.Forms.Label
    Friend WithEvents lblWednesday As System.Windows.Forms.Label
    Friend WithEvents lblThursday As System.Windows.Forms.Label
    Friend WithEvents lblFriday As System.Windows.Forms.Label
    Friend WithEvents lblSaturday As System.Windows.Forms.Label
    Friend WithEvents lblSunday As System.Windows.Forms.Label

End Class
