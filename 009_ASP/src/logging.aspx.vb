Imports TalleNix.Tool


Partial Class logging
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs only on the first request, copying the stored log settings into the form controls, so
    ''' postbacks keep whatever the user has edited; any failure is shown in lblError instead of the
    ''' page failing.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Try
                Dim log As New cFurtherSettings.Log
                Dim cLogs As cFurtherSettings.Log
                cLogs = log.getLogConfiguration
                With cLogs
                    cbLogKürzen.Checked = .ShortenLog
                    txtSize.Text = CStr(.Length)
                    cbDetail.Checked = .OldLogFormat
                    ' The stored LogLevel is used directly as the dropdown index, so the order of
                    ' ddlLog entries must match the level numbers.
                    ddlLog.SelectedIndex = .LogLevel
                    cbLogToday.Checked = .ArchivingKeepDaily
                    txtFolder.Text = .ArchiveFolder
                    cbActivateArchiving.Checked = .UseArchiving

                    ' Maps the stored period in days onto the three dropdown entries: 0–1 gives
                    ' index 0, 2–7 gives 1, above 7 gives 2 (e.g. 5 selects index 1); a negative
                    ' value leaves the selection as it was.
                    Dim i As Integer = .ArchivingPeriod
                    If i >= 0 AndAlso i <= 1 Then
                        'ist im DDL bei 1 Tag
                        ddlTime.SelectedIndex = 0
                    ElseIf i >= 2 AndAlso i <= 7 Then
                        'ist im DDL bei 1 Woche
                        ddlTime.SelectedIndex = 1
                    ElseIf i > 7 Then
                        'ist im DDL bei 1 Monat
                        ddlTime.SelectedIndex = 2
                    End If

                    cbDelete.Checked = .ArchivingDelete

                    ' ddlTime is disabled here only when archiving is off at first load.
                    If cbActivateArchiving.Checked = False Then
                        ddlTime.Enabled = False
                    End If
                End With
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh Log from the current control states and saves it; the archive period stored
    ''' is the chosen item's Value parsed as an integer, not its index.
    ''' </summary>
    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim log As New cFurtherSettings.Log

        With log
            .ShortenLog = cbLogKürzen.Checked
            .OldLogFormat = cbDetail.Checked
            .LogLevel = ddlLog.SelectedIndex
            .ArchivingKeepDaily = cbLogToday.Checked
            .ArchiveFolder = txtFolder.Text
            .UseArchiving = cbActivateArchiving.Checked
            .ArchivingDelete = cbDelete.Checked
            ' All three cases assign the same expression; with no selection (index -1) no case
            ' runs and ArchivingPeriod keeps whatever a new Log holds.
            Select Case ddlTime.SelectedIndex
                Case 0
                    .ArchivingPeriod = CInt(ddlTime.SelectedItem.Value)
                Case 1
                    .ArchivingPeriod = CInt(ddlTime.SelectedItem.Value)
                Case 2
                    .ArchivingPeriod = CInt(ddlTime.SelectedItem.Value)
            End Select
            Try
                ' A non-numeric size makes CInt throw before save runs, so nothing is stored and
                ' the message appears in lblError.
                .Length = CInt(txtSize.Text)
                .save()
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End With
    End Sub

    Protected Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Response.Redirect("Logfile.aspx")
    End Sub

    ''' <summary>
    ''' Zips the .log files of the server's Logs folder into one archive in the folder typed in
    ''' txtFolder, creating that folder first if needed.
    ''' </summary>
    Protected Sub btnArchiv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnArchiv.Click
        Dim zip As New NetZIP
        Try
            Dim strTargetPfad As String
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(Globals.getServerpath & "Logs")
            Dim ar As IO.FileInfo() = di.GetFiles("*.log")
            Dim f As IO.FileInfo

            'Prüfen dass der Zielordner existiert, wenn nicht anlegen
            If (Not IO.Directory.Exists(txtFolder.Text)) Then
                IO.Directory.CreateDirectory(txtFolder.Text)
            End If

            ' Avoids a doubled separator: "D:\Arch" and "D:\Arch\" both yield
            ' "D:\Arch\VMCS_Logs_<yyyy-MM-dd>.zip".
            If txtFolder.Text.EndsWith("\") Then
                strTargetPfad = txtFolder.Text & "VMCS_Logs_" & DateTime.Now.ToString("yyyy-MM-dd") & ".zip"
            Else
                strTargetPfad = txtFolder.Text & "\VMCS_Logs_" & DateTime.Now.ToString("yyyy-MM-dd") & ".zip"
            End If
            zip.CreateFile(strTargetPfad, True)
            zip.OpenFile(strTargetPfad)

            For Each f In ar
                Dim fi As New IO.FileInfo(f.FullName)
                If fi.CreationTime.Date <= Date.Now.Date Then
                    ' The cutoff is today plus the selected item's Value in days; with a Value of
                    ' 7, every file created up to today also passes this test.
                    If fi.CreationTime.Date <= Date.Now.Date.AddDays(CDbl(ddlTime.SelectedItem.Value)) Then
                        'Die heutigen Logs ausschliessen
                        If cbLogToday.Checked = True Then
                            ' With cbLogToday checked, files created today are skipped, so they
                            ' are neither zipped nor deleted.
                            If fi.CreationTime.Date = Date.Now.Date Then
                                Continue For
                            End If
                        End If
                        zip.AddFile(f.FullName)
                        ' Each file is deleted right after it is added, so an exception later in
                        ' the loop leaves the earlier files already removed.
                        If cbDelete.Checked Then IO.File.Delete(f.FullName)
                    End If
                End If
            Next f
            lblInfo.Text = "Das Archivieren der Log-Dateien war erfolgreich!"
        Catch exp As Exception
            lblError.Text = exp.Message
        Finally
            ' Runs after success or failure, so the archive is closed and the zip object disposed
            ' even when an exception occurs before the archive exists.
            zip.CloseFile()
            zip.Dispose()
        End Try

    End Sub

End Class
