''' <summary>
''' Shows one of three daily log files in a text box when a menu item is clicked. The click handler
''' builds today's file path from the item's value, then readFile loads the whole file into the box.
''' A missing file leaves the box empty, and a read error shows its message instead.
''' </summary>
Public Class Logfile
    Inherits System.Web.UI.Page

    Protected WithEvents txtLog As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

    Dim filepath As String = Nothing

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        End Sub


    Protected Sub MainMenu_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MainMenu.MenuItemClick

        ' Cleared first so that a missing file shows an empty box rather than the previously
        ' displayed log.
        txtLog.Text = ""
        ' Any value other than 0, 1 or 2 leaves filepath at Nothing, so File.Exists returns False
        ' and nothing is read.
        Select Case e.Item.Value
            Case 0 'Admin
                filepath = Globals.getServerpath & "Logs\" & "VisendoMCSAdmin_" & DateTime.Now.ToString("yyyy-MM-dd") & ".log"
            Case 1 'Receive
                filepath = Globals.getServerpath & "Logs\" & "VisendoMCSReceive_" & DateTime.Now.ToString("yyyy-MM-dd") & ".log"
            Case 2 'Send
                filepath = Globals.getServerpath & "Logs\" & "VisendoMCSSend_" & DateTime.Now.ToString("yyyy-MM-dd") & ".log"
        End Select
        readFile(filepath)

    End Sub

    Private Sub readFile(ByVal filepath As String)

        Try
            If IO.File.Exists(filepath) Then

                Dim fs As New IO.FileStream(filepath, IO.FileMode.Open, IO.FileAccess.Read)
                Dim sw As New IO.StreamReader(fs)
                txtLog.Text = sw.ReadToEnd
                ' Closing the reader also closes the underlying FileStream.
                sw.Close()


            End If
        Catch ex As Exception
            txtLog.Text = ex.Message
        End Try

    End Sub


  
End Class
