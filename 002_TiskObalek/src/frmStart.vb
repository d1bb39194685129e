' Serves as the start screen: each button builds one dialog, shows it modally with this form as
' owner, and disposes it when it closes. State is shared through the module-level oApplication and
' the other globals, so the constructor runs Init before InitializeComponent. Registration status
' and an advertisement counter on that object decide whether the envelope and label dialogs are
' preceded by an advertisement dialog, and whether the envelope dialog opens in a reduced mode.
' Tutorial and video links choose a Czech or an English target from the current culture.
Imports MimeTra

Public Class frmStart

    Private Sub btnEnvelopes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEnvelopes.Click
        Dim oForm As New frmObalky

        ' An unregistered copy opens the envelope dialog with logo printing switched off and the
        ' window title marked as the Lite edition.
        If oApplication.Registered = False Then
            oForm.chkPrintLogo.Checked = False

            oForm.Text = oForm.Text + " - Lite Version"
        End If
        ' Once the counter exceeds 30, the advertisement dialog is shown modally and disposed
        ' before the requested dialog opens, so the user must close it first.
        If oApplication.ZobrazeniReklamy > 30 Then
            Dim oReklama As New frmReklama
            oReklama.oApplication = oApplication
            oReklama.ShowDialog()
            oReklama.Dispose()
        End If

        oForm.ShowDialog(Me)
        ' Forms shown with ShowDialog are not disposed automatically when closed, so each modal
        ' form here is disposed explicitly.
        oForm.Dispose()
    End Sub

    Private Sub btnLabels_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLabels.Click
        Dim oForm As New frmLabels
        If oApplication.ZobrazeniReklamy > 30 Then
            Dim oReklama As New frmReklama
            oReklama.oApplication = oApplication
            oReklama.ShowDialog()
            oReklama.Dispose()
        End If

        oForm.ShowDialog(Me)
        oForm.Dispose()
    End Sub

    Public Sub New()
        ' Init opens the database and sets the thread culture and UI culture. Running it before
        ' InitializeComponent makes the designer's localized resources load in the chosen
        ' language.
        Call Init()
        InitializeComponent()
    End Sub

    Private Sub btnMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMessage.Click

        Dim ofrmMessage As New Order.frmMessage()
        ' The message dialog gets the same shared application object instead of creating its own.
        ofrmMessage.oApplication = oApplication
        ofrmMessage.ShowDialog()
        ofrmMessage.Dispose()
        Me.WindowState = FormWindowState.Normal ' zaskroluje formular k hornimu okraji - protoze se hybe nahoru sipka

    End Sub

    Private Sub pbButonTutorial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbButonTutorial.Click
        ' Only the exact culture name cs-CZ selects the Czech page. Every other culture, including
        ' other Czech variants, gets the English page.
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            OpenUrl("http://www.envelope-vendor-cz.example/modules.php?name=Tutorials&newlang=czech")
        Else
            OpenUrl("http://www.envelope-vendor-tools.example/modules.php?name=Tutorials&newlang=english")
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            ' These handlers call Process.Start directly rather than OpenUrl, so none of OpenUrl's
            ' error message handling applies here.
            Process.Start("https://www.youtube.com/watch?v=LxxER9xYIi4")
        Else
            Process.Start("https://www.youtube.com/watch?v=MaF5c15Vu0c")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            Process.Start("https://www.youtube.com/watch?v=8jV2fvJVKtE")
        Else
            Process.Start("https://www.youtube.com/watch?v=nrR-Kb6phEM")
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            Process.Start("https://www.youtube.com/watch?v=-CCSNhsDTNw")
        Else
            Process.Start("https://www.youtube.com/watch?v=hsltsyc164g")
        End If
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            Process.Start("https://www.youtube.com/watch?v=XoKA16c_Tuc")
        Else
            Process.Start("https://www.youtube.com/watch?v=vp2Ac6mhhhQ")
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            Process.Start("https://www.youtube.com/watch?v=dpBfhNNJueo")
        Else
            Process.Start("https://www.youtube.com/watch?v=vp2Ac6mhhhQ")
        End If
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            Process.Start("https://www.youtube.com/watch?v=bs3d32kQ6pg")
        Else
            Process.Start("https://www.youtube.com/watch?v=qb8vVNJ9WWE")
        End If
    End Sub

    Private Sub btnSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetting.Click
        Dim ofrmSetting As New frmSetting

        ' The settings dialog receives no application object and relies on the module globals.
        ofrmSetting.ShowDialog(Me)
        ofrmSetting.Dispose()

        Me.WindowState = FormWindowState.Normal ' zaskroluje formular k hornimu okraji - protoze se hybe nahoru sipka
    End Sub
End Class
