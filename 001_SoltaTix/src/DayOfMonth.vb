' Shows one day as a clickable tile: each click flips Selected, whose setter swaps the panel and
' number colors. The constructor stores the designer colors first, so toggling can restore them.
Imports System.Drawing
Imports System.Windows.Forms

Public Class DayOfMonth

    Private mvarDay As DateTime = Now
    Public Property Day() As DateTime
        Get
            Return mvarDay
        End Get
        Set(ByVal value As DateTime)
            mvarDay = value
            ' The label shows only the day number, e.g. 7 for the 7th.
            lblDayNumber.Text = value.Day
        End Set
    End Property

    Private mvarSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Return mvarSelected
        End Get
        Set(ByVal value As Boolean)
            mvarSelected = value
            ' Selected gives a white panel with the number in its designer color; unselected
            ' brings back the designer panel color with a black number.
            If value = True Then
                Me.PanelDay.BackColor = Color.White
                lblDayNumber.ForeColor = DisabledForeColor
            Else
                Me.PanelDay.BackColor = DisabledColor
                lblDayNumber.ForeColor = Color.Black
            End If
        End Set
    End Property

    Dim DisabledColor As Color
    Dim DisabledForeColor As Color

    Private Sub PanelDay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelDay.MouseClick
        If Me.Selected = True Then
            Me.Selected = False
        Else
            Me.Selected = True
        End If
    End Sub

    Sub New()
        MyBase.New()
        InitializeComponent()
        DisabledForeColor = lblDayNumber.ForeColor
        DisabledColor = PanelDay.BackColor
    End Sub

End Class
