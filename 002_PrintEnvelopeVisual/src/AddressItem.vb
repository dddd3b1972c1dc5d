' A user control that pairs a combo box with a description label acting as an in-field
' placeholder: the label shows while the combo text is empty and hides on focus or once text is
' present. Options arrive as one delimited string, which is parsed into a table in the control's
' own DataSet and bound to the combo. Reading TextField maps a typed or chosen description back to
' its key through that same table. Required changes the colours of the combo and label, and
' Formatovani can upper-case the first typed character.
Imports System.ComponentModel


Public Class AddressItem

    Private mvarRequired As Boolean = True
    Private mvarFormatovani As Formaty = Formaty.nic

    ''' <summary>
    ''' The description text also becomes the tooltip of both the combo and the label, so the hint
    ''' stays available once the placeholder is hidden.
    ''' </summary>
    <Localizable(True)> Property Description() As String
        Set(ByVal value As String)
            lblDescription.Text = value
            ToolTip1.SetToolTip(ComboBox1, value)
            ToolTip1.SetToolTip(lblDescription, value)
        End Set
        Get
            Return lblDescription.Text
        End Get
    End Property

    Property TextField() As String
        Set(ByVal value As String)
            ComboBox1.Text = value
            ' The placeholder label hides as soon as non-empty text is set, so it never covers a
            ' value.
            If ComboBox1.Text.Length > 0 Then
                lblDescription.Visible = False
            Else
                lblDescription.Visible = True
            End If
        End Set
        Get
            ' Returns the key of a matching option rather than the displayed text, when one
            ' matches.
            Return ExploreDataset(ComboBox1.Text)
        End Get
    End Property

    Public Enum Formaty
        nic
        PrvniZnakVelky
    End Enum


    Property MaxLenght() As Integer
        Set(ByVal value As Integer)
            ComboBox1.MaxLength = value
        End Set
        Get
            Return ComboBox1.MaxLength
        End Get
    End Property
    Property Required() As Boolean
        Set(ByVal value As Boolean)
            If value Then
                ComboBox1.BackColor = Color.LightYellow
            Else
                ComboBox1.BackColor = Color.White
            End If
            ' The label copies the combo's background so the placeholder blends into the field.
            lblDescription.BackColor = ComboBox1.BackColor
            mvarRequired = value
        End Set
        Get
            Return mvarRequired
        End Get
    End Property

    ''' <summary>
    ''' Options are separated by "|" and fields by ";". The first field becomes the key, and the
    ''' description is every field followed by a space; for example "A;Alpha" gives key "A" and
    ''' description "A Alpha ". The table is created only on the first call, and its rows are
    ''' cleared on every call.
    ''' </summary>
    Public Sub ComboOptionsParser(ByVal textstring As String)
        Dim vystup As String = ""
        Dim pole() As String = textstring.Split("|"c)
        Dim i As Integer = 0
        Dim newrow As DataRow
        Dim zmena1() As String
        ' Binding a new DataSource replaces the combo text, so the user's text is saved here and
        ' restored after binding.
        Dim PrevText As String = ComboBox1.Text
        Dim ss As String
        If oOptions_dataset.Tables.Count = 0 Then
            oOptions_dataset.Tables.Add("OPTIONS")
            oOptions_dataset.Tables("OPTIONS").Columns.Add("key")
            oOptions_dataset.Tables("OPTIONS").Columns.Add("description")
        End If
        oOptions_dataset.Tables("OPTIONS").Rows.Clear()
        For Each s As String In pole
            zmena1 = s.Split(";"c)
            vystup = ""
            For Each ss In zmena1
                vystup &= (ss & " ")
            Next
            newrow = oOptions_dataset.Tables("OPTIONS").NewRow
            newrow("key") = zmena1(0)
            newrow("description") = vystup
            oOptions_dataset.Tables("OPTIONS").Rows.Add(newrow)
            i += 1
        Next
        ComboBox1.DataSource = oOptions_dataset.Tables("OPTIONS")
        ComboBox1.DisplayMember = "description"
        ComboBox1.ValueMember = "key"

        ComboBox1.Text = PrevText
    End Sub

    Private Sub ComboBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyUp
        If Formatovani = Formaty.PrvniZnakVelky Then
            ' Acts only while the text is exactly one character long, then moves the caret to the
            ' end so typing continues after it.
            If sender.Text.Length = 1 Then
                sender.Text = sender.Text.ToUpper
                sender.Select(sender.Text.Length, 0)
            End If
        End If
    End Sub

    Private oOptions_dataset As New DataSet

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Compares trimmed text against trimmed descriptions, and the first match returns its key
    ''' column; "A Alpha" matches "A Alpha " and gives "A". Blank text, a missing table, no rows or
    ''' no match all return the input unchanged.
    ''' </summary>
    Private Function ExploreDataset(ByVal porovnavanyText As String) As String
        If porovnavanyText.Trim.Length > 0 Then
            If oOptions_dataset.Tables.Count > 0 Then
                If oOptions_dataset.Tables(0).Rows.Count > 0 Then
                    For Each dRow As DataRow In oOptions_dataset.Tables(0).Rows
                        If dRow("description").trim = porovnavanyText.Trim Then
                            Return dRow(0)
                        End If
                    Next
                Else
                    Return porovnavanyText
                End If
                Return porovnavanyText
            Else
                Return porovnavanyText
            End If
        Else
            Return porovnavanyText
        End If
    End Function

    Public Property Formatovani() As Formaty
        Get
            Return mvarFormatovani
        End Get
        Set(ByVal value As Formaty)
            mvarFormatovani = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Me_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus, lblDescription.GotFocus, lblDescription.Click
        lblDescription.Visible = False
        ' Clicking the label redirects focus into the combo.
        Me.ActiveControl = ComboBox1
    End Sub

    Private Sub Me_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDescription.LostFocus, ComboBox1.LostFocus
        ' On leaving, the placeholder reappears only when the combo is empty.
        If ComboBox1.Text.Length > 0 Then
            lblDescription.Visible = False
        Else
            lblDescription.Visible = True
        End If
    End Sub
End Class
