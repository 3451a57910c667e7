Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO

''' <summary>
''' Shows the version numbers of installed server components, lists the available updates in a grid
''' and installs the ones the user ticks. On every request the LoadComplete handler calls
''' CheckVersions to fill the version labels, then fills the shared table through createrow and
''' binds it to GVUpdates. On postback, Install_Click calls DownloadUpdates, which pairs each ticked
''' grid row with the entry at the same index in Updatefilelist. If an entry's own download throws,
''' UpdateFromFile fetches a zip into a temporary folder and checks the extracted file's version
''' instead. All status and error text goes to lblError, so a later message replaces an earlier one.
''' </summary>
Public Class Info
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl1-Steuerelement.
    '''</summary>
    Protected WithEvents lbl1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAdmin-Steuerelement.
    '''</summary>
    Protected WithEvents lblAdmin As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl2-Steuerelement.
    '''</summary>
    Protected WithEvents lbl2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblServer-Steuerelement.
    '''</summary>
    Protected WithEvents lblServer As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl3-Steuerelement.
    '''</summary>
    Protected WithEvents lbl3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblPlugin-Steuerelement.
    '''</summary>
    Protected WithEvents lblPlugin As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl4-Steuerelement.
    '''</summary>
    Protected WithEvents lbl4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAbout-Steuerelement.
    '''</summary>
    Protected WithEvents lblAbout As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10-Steuerelement.
    '''</summary>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''GVUpdates-Steuerelement.
    '''</summary>
    Protected WithEvents GVUpdates As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''btnInstall-Steuerelement.
    '''</summary>
    Protected WithEvents btnInstall As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblError-Steuerelement.
    '''</summary>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Holds the update rows; its columns are only added in the LoadComplete handler, so createrow
    ''' must not run before that.
    ''' </summary>
    Dim table As New DataTable

    Dim Updater As New cUpdater
    ''' <summary>
    ''' Fetched each time the page object is created. DownloadUpdates indexes it by grid row
    ''' position, so the grid must show the entries in this list's order.
    ''' </summary>
    Dim Updatefilelist As UpdateFileList = Updater.getUpdatesList("http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/updates.txt")
    ''' <summary>
    ''' Used as a prefix joined directly to file names, so it must end with a path separator.
    ''' </summary>
    Dim VMCSPath As String = Globals.getServerpath
    ''' <summary>
    ''' Shared by CheckVersions and UpdateFromFile; each version lookup overwrites it.
    ''' </summary>
    Dim FileProperties As FileVersionInfo

    '''<summary>
    '''Profile-Eigenschaft.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance-Eigenschaft.
    '''</summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Runs at LoadComplete, after postback events such as the install click and paging, so the
    ''' grid is rebound with the current state on every request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LoadComplete

        Dim DS As New DataSet("Updates")

        ' Only a missing file is caught here. CheckVersions stops at the first missing file, so
        ' the labels for the files after it stay unset.
        Try
            Me.CheckVersions()
        Catch ex As System.IO.FileNotFoundException
            lblError.Text = "Die Datei " & ex.Message & " wurde nicht gefunden. Klicken Sie auf Update um diese zu installieren."
        End Try


        Dim column As DataColumn
        column = New DataColumn("Name", System.Type.GetType("System.String"))
        table.Columns.Add(column)
        column = New DataColumn("Beschreibung", System.Type.GetType("System.String"))
        table.Columns.Add(column)
        column = New DataColumn("Version", System.Type.GetType("System.String"))
        table.Columns.Add(column)

        Try

            ' An empty update list adds no rows. The inner Try lets one faulty entry report its
            ' error while the remaining entries are still added.
            For index As Integer = 0 To Updater.getUpdatesList("http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/updates.txt").Count - 1
                Try

                    Dim curUpdateFile As UpdateFile = DirectCast(Updater.getUpdatesList("http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/updates.txt")(index), UpdateFile)
                    Call createrow(curUpdateFile.Filename, curUpdateFile.Description, curUpdateFile.Version)
                Catch ex As Exception
                    lblError.Text = ex.Message
                End Try

            Next
            DS.Tables.Add(table)
            GVUpdates.DataSource = DS.Tables(0)
            GVUpdates.DataBind()

            ' Rows counts only the rows shown on the current grid page.
            If GVUpdates.Rows.Count = 0 Then
                btnInstall.Enabled = False

            End If

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try


    End Sub

    Private Sub CheckVersions()

        FileProperties = FileVersionInfo.GetVersionInfo(VMCSPath & "VisendoMCS.exe")
        lblServer.Text = FileProperties.FileVersion.Replace(", ", ".")

        FileProperties = FileVersionInfo.GetVersionInfo(VMCSPath & "VisendoAbout.dll")
        lblAbout.Text = FileProperties.FileVersion.Replace(", ", ".")

        FileProperties = FileVersionInfo.GetVersionInfo(VMCSPath & "VisendoAntiSpamAdmin.dll")
        lblAdmin.Text = FileProperties.FileVersion.Replace(", ", ".")

        FileProperties = FileVersionInfo.GetVersionInfo(VMCSPath & "Clients\VisendoASDOX.dll")
        lblPlugin.Text = FileProperties.FileVersion.Replace(", ", ".")

        Dim dir As New DirectoryInfo(VMCSPath & "Plugins")
        Dim fil As FileInfo
        Dim fiXML() As FileInfo = dir.GetFiles("*.xml")
        Dim files() As FileInfo = dir.GetFiles("*.dll")

        For Each fil In files
            FileProperties = FileVersionInfo.GetVersionInfo(VMCSPath & "Plugins\" & fil.Name)

        Next

        For Each fil In fiXML
            FileProperties = FileVersionInfo.GetVersionInfo(VMCSPath & "Plugins\" & fil.Name)

        Next

    End Sub

    ''' <summary>
    ''' The column names must match those added in the LoadComplete handler, or the indexer throws.
    ''' </summary>
    Private Sub createrow(ByVal Name As String, ByVal Beschreibung As String, ByVal Version As String)
        Dim row As DataRow
        row = table.NewRow()
        row("Name") = Name
        row("Beschreibung") = Beschreibung
        row("Version") = Version
        table.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Click events fire before LoadComplete, so GVUpdates still holds the rows restored from the
    ''' previous response.
    ''' </summary>
    Protected Sub Install_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInstall.Click

        If GVUpdates.Rows.Count <> 0 Then
            DownloadUpdates()
        Else
            Return
        End If


    End Sub

    Private Sub DownloadUpdates()

        Try
            Dim curUpdateFile As UpdateFile

            For index As Integer = 0 To GVUpdates.Rows.Count - 1
                ' Expects a CheckBox with ID "Check" in each row's first cell. If it is not found,
                ' the null reference ends the whole loop through the outer handler.
                Dim mybox As CheckBox = CType(GVUpdates.Rows(index).Cells(0).FindControl("Check"), CheckBox)

                If mybox.Checked Then
                    curUpdateFile = CType(Updatefilelist(index), UpdateFile)

                    Try
                        ' A False result leaves no message. Only an exception switches to the zip
                        ' route.
                        If curUpdateFile.DownloadFile = True Then
                            lblError.Text = "Das Update wurde erfolgreich durchgeführt"
                        End If

                    Catch ex As Exception
                        UpdateFromFile(curUpdateFile)
                    End Try


                End If

            Next


        Catch ex As Exception
            lblError.Text = ex.Message
        End Try



    End Sub

    ''' <summary>
    ''' Works in a "Visendo" folder under the temporary path. For an update named "Core.dll", it
    ''' downloads "Core.zip" into that folder and extracts it there. A name ending in neither ".dll"
    ''' nor ".exe" takes the first branch and is requested unchanged.
    ''' </summary>
    Private Sub UpdateFromFile(ByVal Updatefile As UpdateFile)
        Dim DirInfo As New DirectoryInfo(Path.GetTempPath & "Visendo")
        Dim Files As FileInfo()
        Dim Web As New Net.WebClient

        If Not DirInfo.Exists Then
            DirInfo.Create()
        End If

        Try

            If Not Updatefile.Filename.EndsWith(".exe") Then
                Web.DownloadFile("http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/" & Updatefile.Filename.Replace(".dll", ".zip"), _
                                 Path.GetTempPath & "Visendo\" & Updatefile.Filename.Replace(".dll", ".zip"))
                Globals.ExtractFiles(Path.GetTempPath & "Visendo\" & Updatefile.Filename.Replace(".dll", ".zip"), Path.GetTempPath & "Visendo\")

            Else
                Web.DownloadFile("http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/" & Updatefile.Filename.Replace(".exe", ".zip"),
                                 Path.GetTempPath & "Visendo\" & Updatefile.Filename.Replace(".exe", ".zip"))
                Globals.ExtractFiles(Path.GetTempPath & "Visendo\" & Updatefile.Filename.Replace(".exe", ".zip"), Path.GetTempPath & "Visendo\")

            End If

            DirInfo.Refresh()
            Files = DirInfo.GetFiles
            For Each fil As FileInfo In Files
                If fil.Name.ToLower = Updatefile.Filename.ToLower Then
                    FileProperties = FileVersionInfo.GetVersionInfo(fil.FullName)
                    FileProperties.FileVersion.Replace(", ", ".")
                    If FileProperties.FileVersion.Replace(", ", ".") = Updatefile.Version.ToString Then
                        If Updatefile.GetFileFromZip Then
                            lblError.Text = "Das Update wurde erfolgreich durchgeführt"
                        End If
                    End If
                End If
            Next

        Catch ex As Exception

            lblError.Text = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Handling Sorting, even with an empty body, stops GridView from throwing for an unhandled
    ''' sort event when it is bound without a data source control.
    ''' </summary>
    Protected Sub GVUpdates_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs) Handles GVUpdates.Sorting

    End Sub

    Protected Sub GVUpdates_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) _
            Handles GVUpdates.PageIndexChanging

        ' No rebind is needed here, because the LoadComplete handler runs afterwards and binds the
        ' data at the new page index.
        GVUpdates.PageIndex = e.NewPageIndex

    End Sub


End Class
