''' <summary>
''' A settings dialog that shows the stored language, measuring unit and default-print-country flag,
''' and saves the chosen language and unit when OK is clicked. On load, the language code and unit
''' string in oApplicationSettings pick which radio buttons are checked. The checkbox is instead
''' data-bound straight to a settings property. OK turns the checked buttons back into a language
''' code and unit string, sets UserUnit to match, then calls Update.
''' </summary>
Public Class frmSetting

    Private Sub frmSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        VybranyJazyk()
        VybraneJednotky()


        ' The binding reads and writes Default_print_country directly, so btnOK_Click never
        ' handles the checkbox.
        chkDefaultPrintCountry.DataBindings.Add("Checked", oApplicationSettings, "Default_print_country")
    End Sub

    Private Sub VybranyJazyk()
        ' Only the first two letters are compared, so "cs-CZ" and "cs" both select Czech. lang
        ' needs at least two characters or Substring throws, and any unmatched code falls back to
        ' English.
        Select Case oApplicationSettings.lang.Substring(0, 2)
            Case "cs"
                rb_lang_cs.Checked = True
            Case "de"
                rb_lang_de.Checked = True
            Case "es"
                rb_lang_es.Checked = True
            Case "fr"
                rb_lang_fr.Checked = True
            Case "nl"
                rb_lang_nl.Checked = True
            Case "pl"
                rb_lang_pl.Checked = True
            Case "ru"
                rb_lang_ru.Checked = True
            Case "sk"
                rb_lang_sk.Checked = True
            Case "zh"
                rb_lang_zh.Checked = True
            Case Else
                rb_lang_en.Checked = True
        End Select
    End Sub

    Private Sub VybraneJednotky()
        ' Any value other than exactly "mm", including an empty string, selects inches.
        Select Case oApplicationSettings.unit
            Case "mm"
                rb_mm.Checked = True
            Case Else
                rb_inch.Checked = True
        End Select
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Language
        If rb_lang_cs.Checked = True Then
            oApplicationSettings.lang = "cs-CZ"
        ElseIf rb_lang_de.Checked = True Then
            oApplicationSettings.lang = "de"
        ElseIf rb_lang_es.Checked = True Then
            oApplicationSettings.lang = "es"
        ElseIf rb_lang_fr.Checked = True Then
            oApplicationSettings.lang = "fr"
        ElseIf rb_lang_nl.Checked = True Then
            oApplicationSettings.lang = "nl"
        ElseIf rb_lang_pl.Checked = True Then
            oApplicationSettings.lang = "pl-PL"
        ElseIf rb_lang_ru.Checked = True Then
            oApplicationSettings.lang = "ru-RU"
        ElseIf rb_lang_sk.Checked = True Then
            oApplicationSettings.lang = "sk-SK"
        ElseIf rb_lang_zh.Checked = True Then
            oApplicationSettings.lang = "zh"
        Else
            oApplicationSettings.lang = "en"
        End If

        ' measuring unit
        If rb_mm.Checked = True Then
            ' UserUnit and the stored unit string are set together so the running program and the
            ' saved settings agree.
            UserUnit = SystemUnits.MM
            oApplicationSettings.unit = "mm"
        Else
            UserUnit = SystemUnits.Inch
            oApplicationSettings.unit = "inch"
        End If

        ' Runs once, after both the language and the unit have been assigned.
        oApplicationSettings.Update()

    End Sub

End Class
