''' <summary>
''' Walks a first-run user through the wizard tabs in a fixed order: welcome, skill level, startup
''' (only when StartupManag.mayChange() allows it), updates and done, with the Back buttons
''' retracing the same path. The choices stay in the radio buttons and the cbRunForAll combo until
''' btDone_Click writes them through App. The checked-change handlers show cbRunForAll only for
''' experts who choose startup. They show pbShield when an all-users startup entry is picked on a
''' system where App.hasUAC() is true.
''' </summary>
Public NotInheritable Class Wizard_FirstTime

    Private Sub Wizard_FirstTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.tcWelcomeWizard.SelectedTab = tpWelcome
        pbShield.Visible = False
        If rbStartup.Checked Then
            cbRunForAll.Visible = True
        Else
            cbRunForAll.Visible = False
        End If
        ' init must run before startupForAll is read; combo index 1 means all users and index 0
        ' means the current user only.
        StartupManag.init()
        If StartupManag.startupForAll Then
            cbRunForAll.SelectedIndex = 1
        Else
            cbRunForAll.SelectedIndex = 0
        End If
    End Sub
    Sub resetWizard()
        Me.tcWelcomeWizard.SelectedTab = tpWelcome
        ' Pre-checks the startup option from the argument-less App.runAtStartup(), so a reopened
        ' wizard shows the current setting.
        rbStartup.Checked = App.runAtStartup()
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub btNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext1.Click
        ' Presets the skill radio buttons from getSkillMode(False); if it returns neither mode,
        ' the buttons keep their state and the next page demands a choice.
        Dim SkillLevel As App.SkillModes = App.getSkillMode(False)
        If SkillLevel = App.SkillModes.Novice Then
            rbNovice.Checked = True
            rbStartup.Text = "Yes (Absolutely recommended)"
            cbRunForAll.Visible = False
        ElseIf SkillLevel = App.SkillModes.Expert Then
            rbExpert.Checked = True
            rbStartup.Text = "Yes"
            cbRunForAll.Visible = True
        End If
        Me.tcWelcomeWizard.SelectedTab = tpNovice
    End Sub

    Private Sub btNextOfNovice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNextOfNovice.Click
        If rbNovice.Checked = False And rbExpert.Checked = False Then
            MsgBox("Please select a skill level first.", MsgBoxStyle.Exclamation, "Skill level selection")
        Else
            ' Skips the startup page when mayChange() is false; btBackOnUpdates_Click mirrors
            ' this, so Back from updates returns to the skill page.
            If StartupManag.mayChange() Then
                Me.tcWelcomeWizard.SelectedTab = tpStartup
            Else
                Me.tcWelcomeWizard.SelectedTab = tpUpdates
            End If
        End If
    End Sub
    Private Sub btNextOnStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNextOnStartup.Click
        Me.tcWelcomeWizard.SelectedTab = tpUpdates
    End Sub

    Private Sub btBackOnNovice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBackOnNovice.Click
        Me.tcWelcomeWizard.SelectedTab = tpWelcome
    End Sub

    Private Sub btBackOnStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBackOnStartup.Click
        Me.tcWelcomeWizard.SelectedTab = tpNovice
    End Sub
    Private Sub btBackOnUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBackOnUpdates.Click
        If StartupManag.mayChange() Then
            Me.tcWelcomeWizard.SelectedTab = tpStartup
        Else
            Me.tcWelcomeWizard.SelectedTab = tpNovice
        End If
    End Sub

    Private Sub btBackOnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBackOnDone.Click
        Me.tcWelcomeWizard.SelectedTab = tpUpdates
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.tcWelcomeWizard.SelectedTab = tpDone
    End Sub

    Private Sub btDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDone.Click

        If StartupManag.mayChange() Then
            ' If registration returns False, the handler exits before anything else is saved and
            ' the wizard stays open for another try; the third argument is True only for the
            ' all-users entry.
            If Not App.runAtStartup("Solnenor", rbStartup.Checked, cbRunForAll.SelectedIndex = 1) Then
                Exit Sub
            End If
        End If
        App.setBoolProperty("UpdateOnStartup", rbCheckForUpdates.Checked)
        ' The update choice is both stored and applied immediately.
        App.checkForUpdate(rbCheckForUpdates.Checked)
        If rbNovice.Checked Then
            ' The key is written only for a checked radio button; with neither checked, the stored
            ' value is left untouched.
            App.setProperty("SkilLevel", "Novice")
        End If
        If rbExpert.Checked Then
            App.setProperty("SkilLevel", "Expert")
        End If
        If cbLearnSolnenor.Checked Then
            App.openBasicManual()
        End If
        Me.Close()
    End Sub

    Private Sub rbExpert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbExpert.CheckedChanged
        If rbExpert.Checked Then
            rbStartup.Text = "Yes"
            cbRunForAll.Visible = True
        Else
            rbStartup.Text = "Yes (Absolutely recommended)"
            cbRunForAll.Visible = False
        End If
        ' The shield rule depends on cbRunForAll.Visible, which was just changed, so it is
        ' re-evaluated here.
        cbRunForAll_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cbRunForAll_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbRunForAll.SelectedIndexChanged
        ' Example: Expert, startup Yes and index 1 on a UAC system shows the shield; switching to
        ' Novice hides the combo and with it the shield.
        If cbRunForAll.SelectedIndex = 1 And cbRunForAll.Visible And rbStartup.Checked And App.hasUAC() Then
            pbShield.Visible = True
        Else
            pbShield.Visible = False
        End If
    End Sub
    Private Sub rbStartup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbStartup.CheckedChanged
        If rbStartup.Checked Then
            cbRunForAll.Visible = rbExpert.Checked
        Else
            cbRunForAll.Visible = False
        End If
        ' Same shield rule as cbRunForAll_SelectedIndexChanged, applied after the combo's
        ' visibility is updated.
        If cbRunForAll.SelectedIndex = 1 And cbRunForAll.Visible And rbStartup.Checked And App.hasUAC() Then
            pbShield.Visible = True
        Else
            pbShield.Visible = False
        End If
    End Sub
End Class
