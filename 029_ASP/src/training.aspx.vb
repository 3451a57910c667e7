#Region "Imports"
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
#End Region

Partial Public Class training
    Inherits System.Web.UI.Page


#Region "Globale Variablen"
    ''' <summary>
    ''' FillGrid adds seven columns to Table and then one row per training item. DS only holds Table
    ''' so the grid can bind to DS.Tables(0). A new page instance is made for each request, so these
    ''' fields start empty every time.
    ''' </summary>
    Dim Table As New DataTable
    Dim DS As New Data.DataSet("Training")
    Dim reader As StreamReader
    ''' <summary>
    ''' SaveChanges uses train to remove handled entries, and btnNoSpam_Click saves it afterwards.
    ''' Open reloads Learn and SaveChanges saves it.
    ''' </summary>
    Dim train As New cTraining.Training.Traininglist
    Dim Learn As New cTraining.Learning.Learninglists
    Dim deletedItems As New ArrayList()
#End Region

#Region "Pageload"
    ''' <summary>
    ''' The grid is filled only on the first request. On postbacks, the buttons read the checked
    ''' rows from the grid as it was kept between requests, without reloading the list.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.Page.IsPostBack = False Then
            FillGrid()
        End If
    End Sub

    ''' <summary>Binds the grid's current page with the training mails.</summary>
    Private Sub FillGrid()
        ' Any failure while building or binding the table is shown in lblError instead of being
        ' thrown.
        Try
            'füllt das Whitelistarray
            Learn.GetLearningList()
            Dim traininglist As New cTraining.Training.Traininglist
            Dim TrainingItem As New cTraining.Training.TrainingItem
            Dim Spalte As Data.DataColumn
            Dim Zeile As Data.DataRow

            Spalte = New Data.DataColumn("Datei Name")
            Table.Columns.Add(Spalte)
            Spalte = New Data.DataColumn("Sender Name")
            Table.Columns.Add(Spalte)
            Spalte = New Data.DataColumn("Sender Email")
            Table.Columns.Add(Spalte)
            Spalte = New Data.DataColumn("Betreff")
            Table.Columns.Add(Spalte)
            Spalte = New Data.DataColumn("Empfangsdatum")
            Table.Columns.Add(Spalte)
            Spalte = New Data.DataColumn("Empfangszeit")
            Table.Columns.Add(Spalte)
            Spalte = New Data.DataColumn("Größe")
            Table.Columns.Add(Spalte)

            ' If loading fails, the message is shown and the loop runs over the still-empty list,
            ' so the grid binds with no rows.
            Try
                traininglist = traininglist.LoadList
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try

            ' The table order is file name, sender, mail, subject, date, time and size. In the
            ' grid, cell 0 holds the "Check" box, so these values appear in cells 1 to 7, which is
            ' what the button handlers read.
            For i As Integer = 0 To traininglist.Count - 1
                Dim Item As cTraining.Training.TrainingItem
                Item = traininglist(i)
                Zeile = Table.NewRow
                Zeile.Item(0) = Item.filename
                Zeile.Item(1) = Item.sender
                Zeile.Item(2) = Item.Mail
                Zeile.Item(3) = Item.Subject
                Zeile.Item(4) = Item.Datum
                Zeile.Item(5) = Item.Time
                Zeile.Item(6) = Item.Size
                Table.Rows.Add(Zeile)
                Item = Nothing
            Next

            ' The grid's current PageIndex picks which rows of this table are shown after
            ' DataBind.
            DS.Tables.Add(Table)
            GVTraining.DataSource = DS.Tables(0)
            GVTraining.DataBind()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

#End Region

#Region "Anzeigen"
    Protected Sub Open_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
        Dim i As Integer
        Try
            For i = 0 To GVTraining.Rows.Count - 1
                If CType(GVTraining.Rows(i).Cells(0).FindControl("Check"), CheckBox).Checked = True Then
                    ' Each ticked mail is sent to the browser as text, and the page itself is not drawn; a
                    ' missing file goes on to the next row.
                    If File.Exists(GVTraining.Rows(i).Cells(1).Text) Then
                        Response.ContentType = "text/plain"
                        Response.TransmitFile(GVTraining.Rows(i).Cells(1).Text)
                        ' Hiding the page stops its controls from rendering, so the response body
                        ' holds only the transmitted file.
                        Visible = False
                    Else
                        ' If the full path in cell 1 is not found, only the name after the last
                        ' backslash is looked up in the Training folder under the server path. For
                        ' example, "C:\old\m1.eml" becomes getServerpath & "Training\m1.eml". Text
                        ' with no backslash gives LastIndexOf = -1, so Substring(0, Length) keeps
                        ' the whole text.
                        If File.Exists(Globals.getServerpath & "Training\" & GVTraining.Rows(i).Cells(1).Text.Substring(GVTraining.Rows(i).Cells(1).Text.LastIndexOf("\") + 1, GVTraining.Rows(i).Cells(1).Text.Length - GVTraining.Rows(i).Cells(1).Text.LastIndexOf("\") - 1)) Then
                            Response.ContentType = "text/plain"
                            Response.TransmitFile(Globals.getServerpath & "Training\" & GVTraining.Rows(i).Cells(1).Text.Substring(GVTraining.Rows(i).Cells(1).Text.LastIndexOf("\") + 1, GVTraining.Rows(i).Cells(1).Text.Length - GVTraining.Rows(i).Cells(1).Text.LastIndexOf("\") - 1))
                            Visible = False
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try

    End Sub
#End Region

#Region "Verschieben"

    ''' <summary>
    ''' For each checked row, the mail file is learned as good. SaveChanges then saves the learning
    ''' data, removes the entry from the training XML and deletes the file.
    ''' </summary>
    Protected Sub btnNoSpam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNoSpam.Click
        Try
            Dim Learnitem As New cTraining.Learning.LearnItem
            For Each gvr As GridViewRow In GVTraining.Rows
                If CType(gvr.Cells(0).FindControl("Check"), CheckBox).Checked = True Then
                    With gvr
                        ' Open reloads the learning list before each row and always returns True.
                        If Open() Then
                            Learnitem.LearnAsGood(gvr.Cells(1).Text)
                            SaveChanges(gvr.Cells(1).Text)
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        ' This line sits outside the Try, so it runs even when the loop stopped early. The
        ' redirect then loads the page fresh as a non-postback, so the grid is rebuilt.
        train.SaveList()
        Response.Redirect("training.aspx")
    End Sub

    ''' <summary>
    ''' This works like btnNoSpam_Click but learns the file as bad, and the list is not saved before
    ''' the redirect.
    ''' </summary>
    Protected Sub btnSpam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpam.Click
        Try
            Dim Learnitem As New cTraining.Learning.LearnItem
            For Each gvr As GridViewRow In GVTraining.Rows
                If CType(gvr.Cells(0).FindControl("Check"), CheckBox).Checked = True Then
                    With gvr
                        If Open() Then
                            Learnitem.LearnAsBad(gvr.Cells(1).Text)
                            SaveChanges(gvr.Cells(1).Text)
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        Response.Redirect("training.aspx")
    End Sub

    Protected Sub btnWhite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWhite.Click
        Try
            ' This local list takes the whitelist entries. SaveChanges still works on the page's
            ' field train.
            Dim train As New cTraining.Training.Traininglist
            For Each gvr As GridViewRow In GVTraining.Rows
                If CType(gvr.Cells(0).FindControl("Check"), CheckBox).Checked = True Then
                    With gvr
                        If Open() Then
                            ' The item is rebuilt from grid cells 1 to 7. If CDate or CInt fails
                            ' to parse a date, time or size, control jumps to the Catch, so later
                            ' checked rows are skipped, while the redirect still runs.
                            train.InsertWhitelist(New cTraining.Training.TrainingItem(.Cells(1).Text, .Cells(2).Text, .Cells(3).Text, .Cells(4).Text, CDate(.Cells(5).Text), CDate(.Cells(6).Text), CInt(.Cells(7).Text)))
                            SaveChanges(gvr.Cells(1).Text)
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        Response.Redirect("training.aspx")
    End Sub

    ''' <summary>
    ''' This mirrors btnWhite_Click but adds each checked row to the blacklist.
    ''' </summary>
    Protected Sub btnBlack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBlack.Click

        Try
            Dim train As New cTraining.Training.Traininglist
            For Each gvr As GridViewRow In GVTraining.Rows
                If CType(gvr.Cells(0).FindControl("Check"), CheckBox).Checked Then
                    With gvr
                        If Open() Then
                            train.InsertBlacklist(New cTraining.Training.TrainingItem(.Cells(1).Text, .Cells(2).Text, .Cells(3).Text, .Cells(4).Text, CDate(.Cells(5).Text), CDate(.Cells(6).Text), CInt(.Cells(7).Text)))
                            SaveChanges(gvr.Cells(1).Text)
                        End If
                    End With
                End If

            Next
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try

        Response.Redirect("training.aspx")
    End Sub
#End Region

#Region "OtherFunctions"

    Protected Sub GVTraining_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs) Handles GVTraining.Sorting

    End Sub

    Protected Sub GVTraining_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles GVTraining.PageIndexChanging
        ' The new index must be set before FillGrid, because DataBind shows whichever page
        ' PageIndex names.
        GVTraining.PageIndex = e.NewPageIndex
        FillGrid()
    End Sub
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' The learning list is refreshed from its source before each row is handled.
    ''' </summary>
    Private Function Open() As Boolean
        Learn.GetLearningList()
        Open = True
    End Function

    ''' <summary>
    ''' An empty path does nothing. Otherwise, the learning data is saved first, then the XML entry
    ''' is removed, and the file itself is deleted last.
    ''' </summary>
    Private Sub SaveChanges(ByVal item As String)

        If Not item = "" Then
            Learn.save()
            train.DeleteLearnEntryFromXML(item.ToString)
            File.Delete(item.ToString)
        End If
    End Sub

#End Region

End Class
