<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.gbLanguage = New System.Windows.Forms.GroupBox()
        Me.rb_lang_zh = New System.Windows.Forms.RadioButton()
        Me.rb_lang_sk = New System.Windows.Forms.RadioButton()
        Me.rb_lang_ru = New System.Windows.Forms.RadioButton()
        Me.rb_lang_pl = New System.Windows.Forms.RadioButton()
        Me.rb_lang_nl = New System.Windows.Forms.RadioButton()
        Me.rb_lang_fr = New System.Windows.Forms.RadioButton()
        Me.rb_lang_es = New System.Windows.Forms.RadioButton()
        Me.rb_lang_de = New System.Windows.Forms.RadioButton()
        Me.rb_lang_cs = New System.Windows.Forms.RadioButton()
        Me.rb_lang_en = New System.Windows.Forms.RadioButton()
        Me.gbMeasureUnit = New System.Windows.Forms.GroupBox()
        Me.rb_inch = New System.Windows.Forms.RadioButton()
        Me.rb_mm = New System.Windows.Forms.RadioButton()
        Me.chkDefaultPrintCountry = New System.Windows.Forms.CheckBox()
        Me.gbLanguage.SuspendLayout()
        Me.gbMeasureUnit.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'gbLanguage
        '
        resources.ApplyResources(Me.gbLanguage, "gbLanguage")
        Me.gbLanguage.BackColor = System.Drawing.Color.Transparent
        Me.gbLanguage.Controls.Add(Me.rb_lang_zh)
        Me.gbLanguage.Controls.Add(Me.rb_lang_sk)
        Me.gbLanguage.Controls.Add(Me.rb_lang_ru)
        Me.gbLanguage.Controls.Add(Me.rb_lang_pl)
        Me.gbLanguage.Controls.Add(Me.rb_lang_nl)
        Me.gbLanguage.Controls.Add(Me.rb_lang_fr)
        Me.gbLanguage.Controls.Add(Me.rb_lang_es)
        Me.gbLanguage.Controls.Add(Me.rb_lang_de)
        Me.gbLanguage.Controls.Add(Me.rb_lang_cs)
        Me.gbLanguage.Controls.Add(Me.rb_lang_en)
        Me.gbLanguage.Name = "gbLanguage"
        Me.gbLanguage.TabStop = False
        '
        'rb_lang_zh
        '
        resources.ApplyResources(Me.rb_lang_zh, "rb_lang_zh")
        Me.rb_lang_zh.Name = "rb_lang_zh"
        Me.rb_lang_zh.TabStop = True
        Me.rb_lang_zh.UseVisualStyleBackColor = True
        '
        'rb_lang_sk
        '
        resources.ApplyResources(Me.rb_lang_sk, "rb_lang_sk")
        Me.rb_lang_sk.Name = "rb_lang_sk"
        Me.rb_lang_sk.TabStop = True
        Me.rb_lang_sk.UseVisualStyleBackColor = True
        '
        'rb_lang_ru
        '
        resources.ApplyResources(Me.rb_lang_ru, "rb_lang_ru")
        Me.rb_lang_ru.Name = "rb_lang_ru"
        Me.rb_lang_ru.TabStop = True
        Me.rb_lang_ru.UseVisualStyleBackColor = True
        '
        'rb_lang_pl
        '
        resources.ApplyResources(Me.rb_lang_pl, "rb_lang_pl")
        Me.rb_lang_pl.Name = "rb_lang_pl"
        Me.rb_lang_pl.TabStop = True
        Me.rb_lang_pl.UseVisualStyleBackColor = True
        '
        'rb_lang_nl
        '
        resources.ApplyResources(Me.rb_lang_nl, "rb_lang_nl")
        Me.rb_lang_nl.Name = "rb_lang_nl"
        Me.rb_lang_nl.TabStop = True
        Me.rb_lang_nl.UseVisualStyleBackColor = True
        '
        'rb_lang_fr
        '
        resources.ApplyResources(Me.rb_lang_fr, "rb_lang_fr")
        Me.rb_lang_fr.Name = "rb_lang_fr"
        Me.rb_lang_fr.TabStop = True
        Me.rb_lang_fr.UseVisualStyleBackColor = True
        '
        'rb_lang_es
        '
        resources.ApplyResources(Me.rb_lang_es, "rb_lang_es")
        Me.rb_lang_es.Name = "rb_lang_es"
        Me.rb_lang_es.TabStop = True
        Me.rb_lang_es.UseVisualStyleBackColor = True
        '
        'rb_lang_de
        '
        resources.ApplyResources(Me.rb_lang_de, "rb_lang_de")
        Me.rb_lang_de.Name = "rb_lang_de"
        Me.rb_lang_de.TabStop = True
        Me.rb_lang_de.UseVisualStyleBackColor = True
        '
        'rb_lang_cs
        '
        resources.ApplyResources(Me.rb_lang_cs, "rb_lang_cs")
        Me.rb_lang_cs.Name = "rb_lang_cs"
        Me.rb_lang_cs.TabStop = True
        Me.rb_lang_cs.UseVisualStyleBackColor = True
        '
        'rb_lang_en
        '
        resources.ApplyResources(Me.rb_lang_en, "rb_lang_en")
        Me.rb_lang_en.Name = "rb_lang_en"
        Me.rb_lang_en.TabStop = True
        Me.rb_lang_en.UseVisualStyleBackColor = True
        '
        'gbMeasureUnit
        '
        resources.ApplyResources(Me.gbMeasureUnit, "gbMeasureUnit")
        Me.gbMeasureUnit.BackColor = System.Drawing.Color.Transparent
        Me.gbMeasureUnit.Controls.Add(Me.rb_inch)
        Me.gbMeasureUnit.Controls.Add(Me.rb_mm)
        Me.gbMeasureUnit.Name = "gbMeasureUnit"
        Me.gbMeasureUnit.TabStop = False
        '
        'rb_inch
        '
        resources.ApplyResources(Me.rb_inch, "rb_inch")
        Me.rb_inch.Name = "rb_inch"
        Me.rb_inch.TabStop = True
        Me.rb_inch.UseVisualStyleBackColor = True
        '
        'rb_mm
        '
        resources.ApplyResources(Me.rb_mm, "rb_mm")
        Me.rb_mm.Name = "rb_mm"
        Me.rb_mm.TabStop = True
        Me.rb_mm.UseVisualStyleBackColor = True
        '
        'chkDefaultPrintCountry
        '
        resources.ApplyResources(Me.chkDefaultPrintCountry, "chkDefaultPrintCountry")
        Me.chkDefaultPrintCountry.BackColor = System.Drawing.Color.Transparent
        Me.chkDefaultPrintCountry.Name = "chkDefaultPrintCountry"
        Me.chkDefaultPrintCountry.UseVisualStyleBackColor = False
        '
        'frmSetting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BackgroundImage = Global.PrintEnvelopeVisual.My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.chkDefaultPrintCountry)
        Me.Controls.Add(Me.gbMeasureUnit)
        Me.Controls.Add(Me.gbLanguage)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSetting"
        Me.gbLanguage.ResumeLayout(False)
        Me.gbLanguage.PerformLayout()
        Me.gbMeasureUnit.ResumeLayout(False)
        Me.gbMeasureUnit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents gbLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents gbMeasureUnit As System.Windows.Forms.GroupBox
    Friend WithEvents rb_inch As System.Windows.Forms.RadioButton
    Friend WithEvents rb_mm As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_zh As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_sk As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_ru As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_pl As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_nl As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_fr As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_es As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_de As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_cs As System.Windows.Forms.RadioButton
    Friend WithEvents rb_lang_en As System.Windows.Forms.RadioButton
    Friend WithEvents chkDefaultPrintCountry As System.Windows.Forms.CheckBox
End Class
