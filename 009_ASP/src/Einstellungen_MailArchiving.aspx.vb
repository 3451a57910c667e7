Imports System.IO
Imports TalleNix.Tool

Partial Public Class Einstellungen_MailArchiving
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The settings are loaded only on the first request, so on a postback the values the user
        ' edited in the controls are kept and not overwritten by the stored configuration.
        If Page.IsPostBack = False Then
            Try
                'Archiving settings laden
                Dim archivingSettings As New cFurtherSettings.Archiving
                'Archivsettings setzen
                archivingSettings = archivingSettings.getArchivingConfiguration

                'Einstellungen laden
                Me.cbKeepMails.Checked = archivingSettings.ArchivingKeepDaily
                Me.txtFolder.Text = archivingSettings.ArchivingFolder
                Me.cbActivate.Checked = archivingSettings.UseArchiving
                'Time
                Dim period As Integer = archivingSettings.Archivingperiod
                ' The stored period in days is mapped to one of three list entries: 0 or 1 selects
                ' the first, 2 to 7 the second, and anything above 7 the third, so a stored 5
                ' selects index 1. A negative period matches no branch and leaves the list's
                ' current selection unchanged.
                If period >= 0 AndAlso period <= 1 Then
                    Me.ddlTime.SelectedIndex = 0
                ElseIf period >= 2 AndAlso period <= 7 Then
                    Me.ddlTime.SelectedIndex = 1
                ElseIf period > 7 Then
                    Me.ddlTime.SelectedIndex = 2
                End If
                'Delete
                Me.cbDelete.Checked = archivingSettings.ArchivingDelete

            Catch ex As Exception
                ' Any failure while loading is only shown to the user, and the controls keep
                ' whatever values had already been set.
                Me.lblError.Text = ex.Message
                Exit Sub
            End Try
        End If
    End Sub

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A fresh settings object is filled entirely from the controls, so every stored field is
        ' replaced by what the page currently shows.
        Dim archivingSettings As New cFurtherSettings.Archiving

        'Setzen
        archivingSettings.ArchivingKeepDaily = Me.cbKeepMails.Checked
        archivingSettings.ArchivingFolder = Me.txtFolder.Text
        archivingSettings.UseArchiving = Me.cbActivate.Checked
        archivingSettings.ArchivingDelete = Me.cbDelete.Checked
        ' Each of the three indexes stores the selected item's value as the period. With no
        ' selection, the period is left as the new object holds it.
        Select Case Me.ddlTime.SelectedIndex
            Case 0
                archivingSettings.Archivingperiod = CInt(Me.ddlTime.SelectedItem.Value)
            Case 1
                archivingSettings.Archivingperiod = CInt(Me.ddlTime.SelectedItem.Value)
            Case 2
                archivingSettings.Archivingperiod = CInt(Me.ddlTime.SelectedItem.Value)
        End Select

        'Speichern
        Try
            ' Only the save is guarded, so an error is shown in the error label and nothing else
            ' on the page changes.
            archivingSettings.save()
        Catch ex As Exception
            Me.lblError.Text = ex.Message
            Exit Sub
        End Try

    End Sub

    Protected Sub Archive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnArchive.Click
        ' This instance serves only to fetch the account list and is then reused as the loop
        ' variable.
        Dim account As New cAccount
        Dim accColl As AccountCollection
        Dim folderName As String

        accColl = account.getAllAccounts

        For Each account In accColl
            ' Each account's root folder is archived without checking that it exists. The name is
            ' appended directly to getServerpath(), so the path only resolves if that value ends
            ' with a separator.
            zipMails(getServerpath() & account.Accountname, account.Accountname & "- RootMails")

            folderName = getServerpath() & account.Accountname & "\BadEmails"
            If (Directory.Exists(folderName)) Then
                zipMails(folderName, account.Accountname & "- BadMails")
            End If

            folderName = getServerpath() & account.Accountname & "\Attachments"
            If (Directory.Exists(folderName)) Then
                zipMails(folderName, account.Accountname & "- Attachments")
            End If

            Dim spamdir As New DirectoryInfo(getServerpath() & (account.Accountname))
            ' Every subfolder whose name starts with Spam_ gets its own archive, named after the
            ' account and that folder.
            Dim dirlist As DirectoryInfo() = spamdir.GetDirectories("Spam_*")
            Dim dir As DirectoryInfo
            For Each dir In dirlist
                zipMails(dir.FullName, account.Accountname & "- " & dir.Name)
            Next

        Next

        'Archivieren von Outbound Files
        zipMails(getServerpath() & "Outbound", "RootMails")

        folderName = getServerpath() & "Outbound\BadEmails"
        If (Directory.Exists(folderName)) Then
            zipMails(folderName, "Outbound - BadMails")
        End If

        folderName = getServerpath() & "Outbound\Attachments"
        If (Directory.Exists(folderName)) Then
            zipMails(folderName, "Outbound - Attachments")
        End If

        ' Outbound follows the same pattern as each account: root files, then the optional
        ' BadEmails and Attachments folders, then each Spam_ folder.
        Dim outspamdir As New DirectoryInfo(getServerpath() & "Outbound")
        Dim outdirlist As DirectoryInfo() = outspamdir.GetDirectories("Spam_*")
        Dim outdir As DirectoryInfo
        For Each outdir In outdirlist
            zipMails(outdir.FullName, "Outbound - " & outdir.Name)
        Next

        'Archivieren von Inbound Files
        zipMails(getServerpath() & "Inbound", "Inbound - RootMails")

        folderName = getServerpath() & "Inbound\BadEmails"
        If (Directory.Exists(folderName)) Then
            zipMails(folderName, "Inbound - BadMails")
        End If

        folderName = getServerpath() & "Inbound\Attachments"
        If (Directory.Exists(folderName)) Then
            zipMails(folderName, "Inbound - Attachments")
        End If

        ' Inbound is handled exactly like Outbound.
        Dim inspamdir As New DirectoryInfo(getServerpath() & "Inbound")
        Dim indirlist As DirectoryInfo() = inspamdir.GetDirectories("Spam_*")
        Dim indir As DirectoryInfo
        For Each indir In indirlist
            zipMails(indir.FullName, "Inbound - " & indir.Name)
        Next
    End Sub

    Private Sub zipMails(ByVal path As String, ByVal zipName As String)
        Dim dirInfo As DirectoryInfo
        Dim mailFile As FileInfo
        Dim arrayFileInfo As FileInfo()
        Dim zipFileName As String
        Dim zip As New NetZIP

        'Folder anlegen, falls er noch nicht besteht
        If Directory.Exists(Me.txtFolder.Text) = False Then
            ' The target folder comes from the text box as currently posted, not from the saved
            ' settings.
            Directory.CreateDirectory(Me.txtFolder.Text)
        End If

        Try
            ' A trailing backslash is checked so that exactly one separator sits between the
            ' folder and the archive name. Each name ends in today's date in year-month-day form,
            ' so archiving the same folder twice on one day uses the same file name.
            If (txtFolder.Text.EndsWith("\")) Then
                zipFileName = txtFolder.Text & "VMCS_" & zipName & "_" & DateTime.Now.ToString("yyyy-MM-dd") & ".zip"
            Else
                zipFileName = txtFolder.Text & "\VMCS_" & zipName & "_" & DateTime.Now.ToString("yyyy-MM-dd") & ".zip"
            End If

            'Neues File anlegen
            zip.CreateFile(zipFileName, True)
            zip.OpenFile(zipFileName)

            'DirectoryInfo-Objekt erzeugen
            dirInfo = New DirectoryInfo(path)
            'Den Inhalt aus dem Verzeichnis holen
            arrayFileInfo = dirInfo.GetFiles()

            Dim fi As FileInfo
            For Each mailFile In arrayFileInfo
                ' Files with the .xml extension are never archived or deleted.
                If mailFile.Extension <> ".xml" Then
                    fi = New FileInfo(mailFile.FullName)

                    'Prüfen, ob das File älter als X Tage ist
                    If fi.CreationTime.Date <= DateTime.Now.Date Then
                        ' A file passes when its creation date is no later than today plus the
                        ' selected value in days. For example, with a value of -7, only files
                        ' created seven or more days ago are added.
                        If fi.CreationTime.Date <= DateTime.Now.Date.AddDays(CDbl(Me.ddlTime.SelectedItem.Value)) Then
                            If Me.cbKeepMails.Checked = True Then
                                'Mails, die am selben Tag angekommen sind, auslassen
                                If fi.CreationTime.Date = DateTime.Now.Date Then
                                    ' If keeping today's mails is checked, files created today are
                                    ' skipped, so they are neither zipped nor deleted.
                                    Continue For
                                End If
                            End If

                            zip.AddFile(mailFile.FullName)
                            ' The file is deleted only after it has been added, so with deletion
                            ' checked it then exists only inside the archive.
                            If Me.cbDelete.Checked Then File.Delete(mailFile.FullName)
                        End If
                    End If
                End If
            Next

            ' Each successful folder sets this message, so it can still appear when an earlier
            ' folder failed.
            Me.lblInfo.Text = "Das Archivieren der Mails war erfolgreich!"

        Catch ex As Exception
            ' An error stops this folder only. Files already added, and deleted if deletion is
            ' checked, stay that way.
            Me.lblError.Text = ex.Message
            Exit Sub
        Finally
            ' Runs even after the Exit Sub in the Catch block, so the archive is always closed and
            ' disposed.
            zip.CloseFile()
            zip.Dispose()
        End Try
    End Sub
End Class
