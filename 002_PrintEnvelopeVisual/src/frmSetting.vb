' Settings dialog for the interface language, the measuring unit and the default-print-country
' flag. On load it selects the radio buttons that match the stored settings and binds the checkbox
' straight to the settings object. OK writes the chosen language code and unit back and then asks
' the settings object to update.
Imports System.Windows.Forms

Public Class frmSetting

    Private Sub frmSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call VybranyJazyk()
        Call VybraneJednotky()

        ' The checkbox writes its state into Default_print_country through this binding, so
        ' btnOK_Click has no code for it.
        chkDefaultPrintCountry.DataBindings.Add("Checked", mdlGlobal.oApplicationSettings, "Default_print_country")

    End Sub

    Private Sub VybranyJazyk()

        Dim lang As String

        ' Only the first two letters are compared, so a stored code with a region, such as
        ' "pl-PL", selects the same button as "pl".
        lang = mdlGlobal.oApplicationSettings.lang.Substring(0, 2)
        Select Case lang
            Case "cs" : rb_lang_cs.Checked = True
            Case "de" : rb_lang_de.Checked = True
            Case "es" : rb_lang_es.Checked = True
            Case "fr" : rb_lang_fr.Checked = True
            Case "nl" : rb_lang_nl.Checked = True
            Case "pl" : rb_lang_pl.Checked = True
            Case "ru" : rb_lang_ru.Checked = True
            Case "sk" : rb_lang_sk.Checked = True
            Case "zh" : rb_lang_zh.Checked = True
            ' Any other prefix, including "en", selects English.
            Case Else : rb_lang_en.Checked = True
        End Select

    End Sub

    Private Sub VybraneJednotky()

        Dim unit As String
        unit = mdlGlobal.oApplicationSettings.unit
        Select Case unit
            Case "mm" : rb_mm.Checked = True
            ' Any value other than exactly "mm" shows as inch.
            Case Else : rb_inch.Checked = True
        End Select

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Some languages are saved with a region suffix and some without. VybranyJazyk reads only
        ' the first two letters, so each choice maps back to its button on the next load.
        If rb_lang_cs.Checked Then
            mdlGlobal.oApplicationSettings.lang = "cs-CZ"
        ElseIf rb_lang_de.Checked Then
            mdlGlobal.oApplicationSettings.lang = "de"
        ElseIf rb_lang_es.Checked Then
            mdlGlobal.oApplicationSettings.lang = "es"
        ElseIf rb_lang_fr.Checked Then
            mdlGlobal.oApplicationSettings.lang = "fr"
        ElseIf rb_lang_nl.Checked Then
            mdlGlobal.oApplicationSettings.lang = "nl"
        ElseIf rb_lang_pl.Checked Then
            mdlGlobal.oApplicationSettings.lang = "pl-PL"
        ElseIf rb_lang_ru.Checked Then
            mdlGlobal.oApplicationSettings.lang = "ru-RU"
        ElseIf rb_lang_sk.Checked Then
            mdlGlobal.oApplicationSettings.lang = "sk-SK"
        ElseIf rb_lang_zh.Checked Then
            mdlGlobal.oApplicationSettings.lang = "zh"
        Else
            mdlGlobal.oApplicationSettings.lang = "en"
        End If

        ' Sets both the unit used at run time and the string that VybraneJednotky reads back.
        If rb_mm.Checked Then
            mdlGlobal.UserUnit = mdlGlobal.SystemUnits.MM
            mdlGlobal.oApplicationSettings.unit = "mm"
        Else
            mdlGlobal.UserUnit = mdlGlobal.SystemUnits.Inch
            mdlGlobal.oApplicationSettings.unit = "inch"
        End If

        mdlGlobal.oApplicationSettings.Update()

    End Sub

End Class
