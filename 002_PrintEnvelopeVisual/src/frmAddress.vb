''' <summary>
''' A Windows Forms dialog for editing one address item, oItem, whose field layout depends on the
''' selected state. On load it fills the state selector, builds the field layout from the state's
''' format string with ApplyFormat, and copies the item's values into the controls with ItemToForm.
''' Changing the state after loading updates the item's state and rebuilds the layout. The OK and
''' refresh buttons copy control values back with FormToItem. The FormLoaded flag makes the
''' state-change handler do nothing until loading has finished.
''' </summary>
Public Class frmAddress
    Public oSeznam As C_SeznamAddress
    Dim oSeznamStatu As C_SeznamStatu
    Public oItem As C_Address
    Dim FormLoaded As Boolean = False
    Public Enum mode As Int16
        Add = 1
        Show = 2
        Edit = 3
        Delete = 4
    End Enum
    Public ModeForm As mode = mode.Show

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The ID of the state chosen in the combo is stored on the item before the field values
        ' are copied back.
        oItem.ID_STATE = StateSelection1.ComboBox1.SelectedItem.ID_STATE

        Select Case ModeForm
            Case mode.Add

            Case mode.Delete

        End Select
        FormToItem()

    End Sub

    Private Sub frmAddress_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim oSeznamStatuEng As New C_StateEng

        ' For admins, the state selector moves to the top of the form and is made 60 pixels high.
        If UserAdmin = True Then

            StateSelection1.AdminMode = True
            StateSelection1.Top = 0
            StateSelection1.Height = 60
        End If

        oSeznamStatu = oSeznamStatuEng.GetStateAll

        StateSelection1.DataSource = oSeznamStatu
        ' SelectState must be set before ApplyFormat, which reads the format, visible fields,
        ' optional fields and combo options from it.
        StateSelection1.SelectState = oItem.State
        ApplyFormat()
        ItemToForm()
        txtShowAddress.Text = oItem.Text
        ' This is set only after the first layout, so selection changes raised while the data
        ' source and state are assigned do not rebuild the form.
        FormLoaded = True

    End Sub



    Private Sub ApplyFormat()
        Dim xStart, xPos As Integer

        Dim sForma As String = StateSelection1.SelectState.FORMAT

        ' Everything is hidden and required first, so only fields listed for the selected state stay
        ' visible and only those it lists as optional are optional. Names without a control are skipped.
        For Each aiI As Control In gbFields.Controls
            aiI.Visible = False
            ' DirectCast expects every control in gbFields to be an AddressItem; any other control
            ' type there throws InvalidCastException.
            DirectCast(aiI, AddressItem).Required = True
        Next
        For Each x As String In StateSelection1.SelectState.ViditelnePolozky

            Try

                getFieldControl(x).Visible = True
            Catch ex As Exception

            End Try
        Next

        For Each x As String In StateSelection1.SelectState.NepovinnePolozky

            Try

                getFieldControl(x).Required = False
            Catch ex As Exception

            End Try
        Next

        Dim iRowCount As Integer = 0
        Dim iColCount As Integer = 0
        Dim iLeftLimit As Integer = 1
        Dim iTabIndex As Integer = 10
        Dim iWidthAI As Integer
        Dim iHeightAI As Integer

        iWidthAI = aiCOMPANY.Width
        iHeightAI = aiCOMPANY.Height


        Dim iMaxXPosC As Integer = 300
        Dim iMaxYPosC As Integer = 200
        ' Each pass takes the text from the first "<" to the first ">". For example,
        ' "<COMPANY><BR><CITY>" places COMPANY at row 0, column 0 and CITY at row 1, column 0,
        ' both at x = 10 + 0 + 5 = 15.
        Do While sForma.Contains("<")

            xStart = sForma.IndexOf("<")
            xPos = sForma.IndexOf(">")
            Dim sRadka As String = sForma.Substring(xStart, xPos - xStart + 1)

            Select Case sRadka
                Case "<BR>"
                    iRowCount += 1
                    iLeftLimit = 1
                    iColCount = 0


                ' <SPACE> is consumed without moving to the next column.
                Case "<SPACE>"

                Case Else
                    ' An unknown token yields Nothing from getFieldControl, and the access on it
                    ' throws. The exception is swallowed, so the token is ignored and the column
                    ' does not advance.
                    Try
                        With getFieldControl(sRadka)
                            .Location = New Point(10 + (iColCount * iWidthAI) + (iLeftLimit * 5), (10 + (iRowCount * iHeightAI)) + 5)
                            getFieldControl(sRadka).TabIndex = iTabIndex
                            iTabIndex += 1
                        End With
                        ' iMaxXPosC tracks the right edge and iMaxYPosC the bottom edge. They
                        ' become the group box width and height, with minimums of 578 and 218.
                        iMaxXPosC = Math.Max(getFieldControl(sRadka).Location.X + iWidthAI, iMaxXPosC)
                        iMaxYPosC = Math.Max(getFieldControl(sRadka).Location.Y + iHeightAI, iMaxYPosC)

                        iColCount = iColCount + 1
                    Catch ex As Exception

                    End Try

            End Select
            sForma = sForma.Substring(xPos + 1)
        Loop
        gbFields.Height = Math.Max(iMaxYPosC + 10, 218)
        gbFields.Width = Math.Max(iMaxXPosC + 10, 578)
        gbNahledAdresy.Top = gbFields.Top + gbFields.Height + 10
        btnCancel.Top = gbNahledAdresy.Top + gbNahledAdresy.Height + 10
        btnOK.Top = btnCancel.Top
        ' The client area fits the wider of the two group boxes plus a 10-pixel margin, and
        ' extends 10 pixels below the buttons.
        ClientSize = New Size(Math.Max(gbFields.Left + gbFields.Width, gbNahledAdresy.Left + gbNahledAdresy.Width) + 10, btnCancel.Top + btnCancel.Height + 10)
        Me.aiSALUTATION.ComboOptionsParser(Me.StateSelection1.SelectState.OPTION_SALUTATION)
        Me.aiSTREET_NAME.ComboOptionsParser(Me.StateSelection1.SelectState.OPTION_STREET_NAME)
        Me.aiSTREET_TYPE.ComboOptionsParser(Me.StateSelection1.SelectState.OPTION_STREET_TYPE)
        Me.aiPROVINCE_ABBREVIATION.ComboOptionsParser(Me.StateSelection1.SelectState.OPTION_PROVINCE_ABBREVIATION)
        Me.aiPROVINCE.ComboOptionsParser(Me.StateSelection1.SelectState.OPTION_PROVINCE)
    End Sub
    Private Sub StateSelection1_SelectedIndexChanged(ByRef sender As Object, ByRef e As System.EventArgs) Handles StateSelection1.SelectedIndexChanged
        If FormLoaded = True Then
            ' The combo's item becomes the item's state first, so the preview text recomputed
            ' below uses the new state.
            oItem.State = StateSelection1.ComboBox1.SelectedItem
            ApplyFormat()
            txtShowAddress.Text = oItem.Text
        End If
    End Sub

    Private Function getFieldControl(textID As String) As AddressItem

        ' Angle brackets are stripped, so "<CITY>" and "CITY" both look up the control named
        ' "aiCITY". A name with no matching control gives Nothing.
        Return gbFields.Controls("ai" & textID.Replace("<", "").Replace(">", ""))
    End Function


    Private Sub ItemToForm()
        StateSelection1.SelectState = oItem.State
        chkPrintCountry.Checked = oItem.PRINT_COUNTRY
        ' Only keys present in MemoryCollection are copied. Keys that have no control are skipped
        ' by the empty Catch.
        For Each oKeyPair As KeyValuePair(Of String, String) In oItem.MemoryCollection

            Try

                getFieldControl(oKeyPair.Key).TextField = oItem(oKeyPair.Key)
            Catch ex As Exception

            End Try
        Next
    End Sub
    Private Sub FormToItem()
        oItem.State = StateSelection1.SelectState

        oItem.PRINT_COUNTRY = Me.chkPrintCountry.Checked
        ' There is no Try here, so every name in PolePrvku needs a matching "ai" control or an
        ' exception is raised.
        For Each Polozka As String In oItem.PolePrvku
            oItem(Polozka) = getFieldControl(Polozka).TextField
        Next
    End Sub

    Private Sub btnRefreshShow_Click(sender As Object, e As EventArgs) Handles btnRefreshShow.Click
        ' The preview is rebuilt from the current control values while the form stays open.
        FormToItem()
        txtShowAddress.Text = oItem.Text
    End Sub
End Class
