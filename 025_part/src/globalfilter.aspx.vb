' Lets a user view and edit the global filter settings in a two-step wizard. On the first request
' the page reads the stored configuration and fills the first step's controls. The Next handler
' reads it again and fills the second step's controls. Finish copies every control back into a
' freshly read settings object and saves it. The expert checkbox disables nine option controls,
' both when advanced mode is stored and whenever the checkbox changes, and every handler shows any
' exception's message in the error label.
Imports System.Web.Security.Membership
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Globale Filtereinstellungen
''' </summary>
Partial Class globalfilter
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Page_Load
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Controls are filled only on the first request; on postbacks they keep what the user
        ' entered.
        If Not Page.IsPostBack Then
            Try
                ' The new instance only serves to call getGlobalConfiguration, whose returned
                ' object replaces it.
                Dim oGlobalFilterSettings As New cGlobalFilterSettings.GlobalFilterSettings
                oGlobalFilterSettings = oGlobalFilterSettings.getGlobalConfiguration()

                ' Only the first step's controls are filled here; the second step's controls are
                ' filled when Next is clicked.
                If Wizard1.ActiveStepIndex = 0 Then
                    With oGlobalFilterSettings
                        cbExpert.Checked = .useAdvanced

                        ' List items are addressed by position, so the item order in the markup
                        ' must match these indexes, and save writes back through the same indexes.
                        CBLFilter.Items(0).Selected = .Blacklist
                        CBLFilter.Items(1).Selected = .Whitelist
                        CBLFilter.Items(2).Selected = .ReCheckFriends

                        CBLLists.Items(0).Selected = .PluginFilter
                        CBLLists.Items(1).Selected = .WordFilter
                        CBLLists.Items(2).Selected = .IgnoreHTMLTags

                        CBLLearning.Items(0).Selected = .LearnFilter
                        CBLLearning.Items(1).Selected = .LearnFriends
                        CBLLearning.Items(2).Selected = .LearnBlocked
                        CBLLearning.Items(3).Selected = .LearnDeleted

                        cbSpam.Checked = .sendspam
                        cbAttachment.Checked = .attachmentextract

                    End With
                End If

                ' Matches the checked branch of cbExpert_CheckedChanged, so a stored advanced mode
                ' opens with the same nine controls disabled, including second-step controls that
                ' are filled only later.
                If oGlobalFilterSettings.useAdvanced = True Then
                    CBLLists.Enabled = False
                    CBLFilter.Enabled = False
                    CBLLearning.Enabled = False
                    cbSpam.Enabled = False
                    cbAttachment.Enabled = False
                    cbAggressiv.Enabled = False
                    ddlSchwelle.Enabled = False
                    ddlWhitelist.Enabled = False
                    ddlMethod.Enabled = False
                End If

            Catch ex As Exception
                ' On failure the controls stay partly filled and only the message is shown.
                lblError.Text = ex.Message
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Wizard1_NextButtonClick
    ''' </summary>
    Protected Sub Wizard1_NextButtonClick(ByVal sender As Object, ByVal e As WizardNavigationEventArgs) Handles Wizard1.NextButtonClick
        ' Runs on every Next click, so second-step values are reloaded from the stored
        ' configuration each time, replacing edits made before going back and forward again.
        Try
            Dim oGlobalFilterSettings As New cGlobalFilterSettings.GlobalFilterSettings
            oGlobalFilterSettings = oGlobalFilterSettings.getGlobalConfiguration()

            With oGlobalFilterSettings
                cbAggressiv.Checked = .strongRule

                ' Maps the stored threshold to a dropdown position, e.g. 75 selects index 3; a
                ' value outside the five listed leaves the current selection unchanged.
                Select Case .Aggressivity
                    Case 0
                        ddlSchwelle.SelectedIndex = 0
                    Case 25
                        ddlSchwelle.SelectedIndex = 1
                    Case 50
                        ddlSchwelle.SelectedIndex = 2
                    Case 75
                        ddlSchwelle.SelectedIndex = 3
                    Case 100
                        ddlSchwelle.SelectedIndex = 4
                End Select

                ' The comparison ignores case, so "Stop" or "STOP" select the first entry, and any
                ' other text selects the second.
                If .WhiteAction.ToLower = "stop" Then
                    ddlWhitelist.SelectedIndex = 0
                Else
                    ddlWhitelist.SelectedIndex = 1
                End If

                ' Same scheme as the whitelist action: only "bayesian" in any case selects index
                ' 0.
                If .LearningMethod.ToLower = "bayesian" Then
                    ddlMethod.SelectedIndex = 0
                Else
                    ddlMethod.SelectedIndex = 1
                End If

                txtTage.Text = CStr(.Days)
                txtSize.Text = CStr(.Size)

                cbAutoUpdate.Checked = .AutoUpdate
                txtSpamSize.Text = CStr(.maxSpamSize)
            End With
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Wizard1_PreviousButtonClick
    ''' </summary>
    Protected Sub Wizard1_PreviousButtonClick(ByVal sender As Object, ByVal e As WizardNavigationEventArgs) Handles Wizard1.PreviousButtonClick


    End Sub


    ''' <summary>
    ''' Wizard1_FinishButtonClick - Speichert die Daten
    ''' </summary>
    Protected Sub Wizard1_FinishButtonClick(ByVal sender As Object, ByVal e As WizardNavigationEventArgs) Handles Wizard1.FinishButtonClick
        ' Finish saves without checking the active step, because save reads the controls of both
        ' steps.
        save()
    End Sub

    ''' <summary>
    ''' save()
    ''' </summary>
    Private Sub save()
        Try
            ' The stored settings are read first, so the global warning, which no control shows,
            ' keeps its value. Every other field is filled from the controls, so every control on
            ' both steps must hold a value before Finish.
            Dim oGlobalFilterSettings As New cGlobalFilterSettings.GlobalFilterSettings
            oGlobalFilterSettings = oGlobalFilterSettings.getGlobalConfiguration()

            With oGlobalFilterSettings
                .useAdvanced = cbExpert.Checked

                .Blacklist = CBLFilter.Items(0).Selected
                .Whitelist = CBLFilter.Items(1).Selected
                .ReCheckFriends = CBLFilter.Items(2).Selected

                .PluginFilter = CBLLists.Items(0).Selected
                .WordFilter = CBLLists.Items(1).Selected
                .IgnoreHTMLTags = CBLLists.Items(2).Selected

                .LearnFilter = CBLLearning.Items(0).Selected
                .LearnFriends = CBLLearning.Items(1).Selected
                .LearnBlocked = CBLLearning.Items(2).Selected
                .LearnDeleted = CBLLearning.Items(3).Selected

                .sendspam = cbSpam.Checked
                .attachmentextract = cbAttachment.Checked

                .strongRule = cbAggressiv.Checked

                ' Reverses the mapping in the Next handler: index 3 writes 75, so a stored 75
                ' round-trips unchanged.
                Select Case ddlSchwelle.SelectedIndex
                    Case 0
                        .Aggressivity = 0
                    Case 1
                        .Aggressivity = 25
                    Case 2
                        .Aggressivity = 50
                    Case 3
                        .Aggressivity = 75
                    Case 4
                        .Aggressivity = 100
                End Select

                ' The selected item's display text is stored, and the Next handler later compares
                ' that text against "stop" ignoring case.
                If ddlWhitelist.SelectedIndex = 0 Then
                    .WhiteAction = ddlWhitelist.SelectedItem.Text
                Else
                    .WhiteAction = ddlWhitelist.SelectedItem.Text
                End If

                ' The method's display text is stored and later compared against "bayesian"
                ' ignoring case.
                If ddlMethod.SelectedIndex = 0 Then
                    .LearningMethod = ddlMethod.SelectedItem.Text
                Else
                    .LearningMethod = ddlMethod.SelectedItem.Text
                End If

                ' CInt throws on empty or non-numeric text. The exception skips the .save() call
                ' below, so nothing is written and only the message appears.
                .Days = CInt(txtTage.Text)
                .Size = CInt(txtSize.Text)

                .AutoUpdate = cbAutoUpdate.Checked
                .maxSpamSize = CInt(txtSpamSize.Text)

                ' Persists the filled settings object; this is the only place the page writes
                ' them.
                .save()
            End With
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' cbExpert_CheckedChanged
    ''' </summary>
    Protected Sub cbExpert_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbExpert.CheckedChanged
        ' Enables or disables the same nine controls that Page_Load disables for a stored advanced
        ' mode; the checkbox state itself is stored only on Finish.
        If cbExpert.Checked = True Then
            CBLLists.Enabled = False
            CBLFilter.Enabled = False
            CBLLearning.Enabled = False
            cbSpam.Enabled = False
            cbAttachment.Enabled = False
            cbAggressiv.Enabled = False
            ddlSchwelle.Enabled = False
            ddlWhitelist.Enabled = False
            ddlMethod.Enabled = False
        Else
            CBLLists.Enabled = True
            CBLFilter.Enabled = True
            CBLLearning.Enabled = True
            cbSpam.Enabled = True
            cbAttachment.Enabled = True
            cbAggressiv.Enabled = True
            ddlSchwelle.Enabled = True
            ddlWhitelist.Enabled = True
            ddlMethod.Enabled = True
        End If
    End Sub

End Class
