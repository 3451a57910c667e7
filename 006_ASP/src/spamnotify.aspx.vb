' Shows the stored spam warning-mail settings as checkboxes and address boxes, lets the user
' change them, and writes them back. On the first request Page_Load reads the settings through
' GetWarningMail and copies each flag and address into its control. Save_Click reads the settings
' again, overwrites them from the controls and calls save. The "all" choice has no flag of its
' own: it is kept as warnings on with every category flag off, and its address lives in
' BlackEmail. The two checkbox handlers keep the per-category controls enabled or disabled to
' match the master and "all" boxes.
Imports System.Web.UI.WebControls

Partial Public Class spamnotify
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Filling only on the first request matters because on a postback view state holds the
        ' user's edits, and reloading here would overwrite them.
        If (Not Page.IsPostBack) Then
            Try

                Dim warn As New cGlobalFilterSettings.WarningEmail
                ' The object made with New is only used to call GetWarningMail, and its result
                ' replaces it.
                warn = warn.GetWarningMail
                With warn
                    cbActivateSpam.Checked = .WarningMail
                    cbBlacklist.Checked = .Black
                    txtBlack.Text = .BlackEmail
                    cbKeywords.Checked = .keyword
                    txtKeyword.Text = .KeywordEmail
                    cbLearningFilter.Checked = .Learn
                    txtLearning.Text = .LearnEmail
                    cbPlugin.Checked = .Plugin
                    txtPlugin.Text = .PluginEmail

                    ' This rebuilds the "all" state from the stored flags. For example,
                    ' WarningMail True with Black, keyword, Learn and Plugin all False checks
                    ' cbAll.
                    If (cbBlacklist.Checked = False) AndAlso (cbKeywords.Checked = False) AndAlso (cbLearningFilter.Checked = False) AndAlso (cbPlugin.Checked = False) AndAlso (cbActivateSpam.Checked = True) Then
                        cbAll.Checked = True
                    End If

                    If (cbAll.Checked) Then
                        cbBlacklist.Enabled = False
                        txtBlack.Enabled = False
                        cbKeywords.Enabled = False
                        txtKeyword.Enabled = False
                        cbLearningFilter.Enabled = False
                        txtLearning.Enabled = False
                        cbPlugin.Enabled = False
                        txtPlugin.Enabled = False
                        cbAll.Checked = True
                        ' The "all" address shares its storage with BlackEmail, matching how
                        ' Save_Click writes it.
                        txtAll.Text = .BlackEmail
                    End If

                End With
                ' This runs after the "all" block, so a switched-off master box also disables the
                ' "all" checkbox and its text box.
                If (cbActivateSpam.Checked = False) Then
                    cbBlacklist.Enabled = False
                    txtBlack.Enabled = False
                    cbKeywords.Enabled = False
                    txtKeyword.Enabled = False
                    cbLearningFilter.Enabled = False
                    txtLearning.Enabled = False
                    cbPlugin.Enabled = False
                    txtPlugin.Enabled = False
                    cbAll.Enabled = False
                    txtAll.Enabled = False
                End If

            Catch ex As Exception
                ' A load error is shown on the page rather than thrown, and any controls filled
                ' before the failure keep their values.
                lblError.Text = ex.Message
            End Try
        End If

    End Sub

    Protected Sub Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim warn As New cGlobalFilterSettings.WarningEmail
        ' Every setting the page shows is overwritten from the controls below, whatever was read
        ' here.
        warn = warn.GetWarningMail

        With warn
            .WarningMail = cbActivateSpam.Checked
            .Black = cbBlacklist.Checked
            .BlackEmail = txtBlack.Text
            .keyword = cbKeywords.Checked
            .KeywordEmail = txtKeyword.Text
            .Learn = cbLearningFilter.Checked
            .LearnEmail = txtLearning.Text
            .Plugin = cbPlugin.Checked
            .PluginEmail = txtPlugin.Text
            ' With "all" checked, all four category flags are cleared, which is the pattern
            ' Page_Load reads back as "all". The txtAll address replaces the txtBlack address in
            ' BlackEmail.
            If (cbAll.Checked) Then
                .Black = False
                .keyword = False
                .Learn = False
                .Plugin = False
                .BlackEmail = txtAll.Text
            End If
            Try
                ' A save error goes to lblError, and nothing is shown when the save succeeds.
                .save()
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Checking "all" locks the per-category controls, and unchecking unlocks them. This handler
    ''' does not look at cbActivateSpam.
    ''' </summary>
    Protected Sub cbAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAll.CheckedChanged
        If (cbAll.Checked) Then
            cbBlacklist.Enabled = False
            txtBlack.Enabled = False
            cbKeywords.Enabled = False
            txtKeyword.Enabled = False
            cbLearningFilter.Enabled = False
            txtLearning.Enabled = False
            cbPlugin.Enabled = False
            txtPlugin.Enabled = False
            cbAll.Checked = True
        Else
            cbBlacklist.Enabled = True
            txtBlack.Enabled = True
            cbKeywords.Enabled = True
            txtKeyword.Enabled = True
            cbLearningFilter.Enabled = True
            txtLearning.Enabled = True
            cbPlugin.Enabled = True
            txtPlugin.Enabled = True
            cbAll.Checked = False
        End If
    End Sub

    Protected Sub cbActivateSpam_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbActivateSpam.CheckedChanged
        If (cbActivateSpam.Checked = False) Then
            cbBlacklist.Enabled = False
            txtBlack.Enabled = False
            cbKeywords.Enabled = False
            txtKeyword.Enabled = False
            cbLearningFilter.Enabled = False
            txtLearning.Enabled = False
            cbPlugin.Enabled = False
            txtPlugin.Enabled = False
            cbAll.Enabled = False
            txtAll.Enabled = False
        Else
            cbBlacklist.Enabled = True
            txtBlack.Enabled = True
            cbKeywords.Enabled = True
            txtKeyword.Enabled = True
            cbLearningFilter.Enabled = True
            txtLearning.Enabled = True
            cbPlugin.Enabled = True
            txtPlugin.Enabled = True
            cbAll.Enabled = True
            txtAll.Enabled = True
        End If
        ' This check comes after the master toggle, so turning warnings back on still leaves the
        ' categories locked while "all" is checked.
        If (cbAll.Checked) Then
            cbBlacklist.Enabled = False
            txtBlack.Enabled = False
            cbKeywords.Enabled = False
            txtKeyword.Enabled = False
            cbLearningFilter.Enabled = False
            txtLearning.Enabled = False
            cbPlugin.Enabled = False
            txtPlugin.Enabled = False
        End If
    End Sub
End Class
