''' <summary>
''' A page navigator that keeps a current position (Value) and a total (RecordCount), shows them as
''' "Value / RecordCount" and enables the First, Prev, Next and Last buttons to match. Every
''' navigation button first sets Value, which redraws through ShowValue and raises ValueChanged, and
''' then raises ButtonGoToPage with the position converted to an integer. The Add button grows the
''' total by one, moves to the new last page and raises ButtonAddPage.
''' </summary>
Public Class UCNavigateCount
    Public Event ValueChanged()
    Public Event ButtonAddPage()
    Public Event ButtonGoToPage(ByVal PageIndex As Integer)
    Private _Value As Double = 1
    Private _RecordCount As Double = 1

    <System.ComponentModel.Description("Hodnota"), _
     System.ComponentModel.Browsable(True), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Category("Behavior")> _
    Public Property Value() As Double
        Get
            Return _Value
        End Get
        Set(ByVal value As Double)
            ' Only the upper bound is checked. A value above RecordCount shows a message box and
            ' leaves the stored value, the display and the events untouched.
            If value > RecordCount Then
                MsgBox("Hodnota mimo rozsah")
                Exit Property
            End If
            _Value = value
            ShowValue()
            RaiseEvent ValueChanged()
        End Set
    End Property

    <System.ComponentModel.Description("Celkový počet záznamů"), _
     System.ComponentModel.Browsable(True), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Category("Behavior")> _
    Public Property RecordCount() As Double
        Get
            Return _RecordCount
        End Get
        Set(ByVal value As Double)
            ' Changing the total neither adjusts Value nor raises ValueChanged. For example, Value
            ' 5 with RecordCount set to 3 displays "5 / 3" with Next and Last disabled.
            _RecordCount = value
            ShowValue()
        End Set
    End Property

    Public Overrides Sub Refresh()
        ShowValue()
    End Sub

    Private Sub ShowValue()
        txtShow.Text = Value.ToString & " / " & RecordCount.ToString
        ' With Value 1 and RecordCount 1, all four navigation buttons end up disabled.
        If Value <= 1 Then
            btnFirst.Enabled = False
            btnPrev.Enabled = False
        Else
            btnFirst.Enabled = True
            btnPrev.Enabled = True
        End If
        If Value < RecordCount Then
            btnLast.Enabled = True
            btnNext.Enabled = True
        Else
            btnLast.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        Value = 1
        ' ButtonGoToPage is raised even if the setter rejected the value, and then carries the
        ' unchanged Value.
        RaiseEvent ButtonGoToPage(CInt(Value))
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Prev is disabled while Value is at most 1, so this click cannot step below 1.
        Value = Value - 1
        RaiseEvent ButtonGoToPage(CInt(Value))
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Value = Value + 1
        RaiseEvent ButtonGoToPage(CInt(Value))
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Value = RecordCount
        RaiseEvent ButtonGoToPage(CInt(Value))
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The initial fields give the display "1 / 1" with every navigation button disabled.
        ShowValue()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The field is incremented directly, so the following Value assignment does the redraw.
        ' For example, "3 / 3" becomes "4 / 4", and ValueChanged fires before ButtonAddPage.
        _RecordCount += 1
        Value = RecordCount
        RaiseEvent ButtonAddPage()
    End Sub

End Class
